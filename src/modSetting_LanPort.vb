Option Explicit On
Imports System.Net.Sockets

Module modSetting_LanPort

#Region "변수 선언부"

    ''' <summary>
    ''' Every log entry written by this module uses this value as its section name, so all LAN port
    ''' messages are grouped under it.
    ''' </summary>
    Private SectionName As String = "SETTING_LANPORT"

    ''' <summary>
    ''' The array has nine slots, 0 through 8, and every function indexes it directly with Index. An
    ''' Index outside that range, or a slot not yet filled by gf_LanPort_Create, throws an
    ''' exception. The functions catch that exception and return False.
    ''' </summary>
    Public LanPort(8) As clsLanPort

#End Region

#Region "포트 Entity 함수 영역"

    ''' <summary>
    ''' LAN포트 생성합수
    ''' </summary>
    Public Function gf_LanPort_Create(Index As Integer) As Boolean
        '---------------------------------------------------------------------------
        '   기능 : LAN 포트 클래스 객체 생성
        ' 입력값 : Index => LAN포트번호(1~5)
        '---------------------------------------------------------------------------
        Try
            ' Any object already in this slot is overwritten. Other functions assume this slot is
            ' filled before they touch it.
            LanPort(Index) = New clsLanPort
            LanPort(Index).PortIndex = Index
            ' Only the Host1, Host2 and IOB indices are given a main-form text box. Any other
            ' index leaves TxtBox unset.
            Select Case Index
                Case XCons.enmSerialList_LanPort.Host1
                    LanPort(Index).TxtBox = frmApp_Main.txtLanport1
                Case XCons.enmSerialList_LanPort.Host2
                    LanPort(Index).TxtBox = frmApp_Main.txtLanport2
                Case XCons.enmSerialList_LanPort.IOB
                    LanPort(Index).TxtBox = frmApp_Main.txtLanport3
            End Select
            ' The Boolean from gf_LanPort_Load is not checked. If the settings file is missing or
            ' short, Create still logs success and returns True, with PortIP and PortNo left as
            ' Load set them.
            Call gf_LanPort_Load(Index)
            Call gf_Log_Keep(SectionName, "LAN포트 " & Index & "번 생성에 성공하였습니다.")
            gf_LanPort_Create = True
        Catch ex As Exception
            Call gf_Log_Keep(SectionName, "LAN포트 " & Index & "번 생성에 실패하였습니다.(원인: " & ex.Message & ")")
            gf_LanPort_Create = False
        End Try

    End Function

    ''' <summary>
    ''' LAN포트 소멸함수 (EXE 종료시 자동으로 실행, 강제로 운영중 소멸시 문제발생 가능성 있음)
    ''' 입력값 : Index => LAN포트번호(1~5)
    ''' </summary>
    Public Function gf_LanPort_Dispose(Index As Integer) As Boolean
        '---------------------------------------------------------------------------
        '   기능 : LAN 포트 클래스 객체 소멸
        ' 입력값 : Index => LAN포트번호(1~5)
        '---------------------------------------------------------------------------
        Try
            ' The port is closed only if it reports being open. The object itself stays in the
            ' array afterwards.
            If LanPort(Index).PortStatus = True Then LanPort(Index).PortClose()
            Call gf_Log_Keep(SectionName, "LAN포트 " & Index & "번 소멸에 성공하였습니다.")
            gf_LanPort_Dispose = True
        Catch ex As Exception
            Call gf_Log_Keep(SectionName, "LAN포트 " & Index & "번 소멸에 실패하였습니다.(원인: " & ex.Message & ")")
            gf_LanPort_Dispose = False
        End Try

    End Function

    ''' <summary>
    ''' LAN포트 저장
    ''' 입력값 : Index => LAN포트번호(1~5)
    ''' </summary>
    Public Function gf_LanPort_Save(Index As Integer) As Boolean
        Dim sSaveStr As String = String.Empty
        Dim sPath As String = String.Empty
        Dim sFileName As String = String.Empty
        Dim sIniPath As String = String.Empty
        Dim iSeq As Integer = 0
        Dim alSave As New ArrayList

        Try
            'LAN 포트 설정파일 저장위치 확인
            sIniPath = gsAppPath & "Ini\"
            ' The file name is built from the index, so Index 2 gives gsAppPath &
            ' "Ini\LANPORT_2.ini". gf_LanPort_Load builds the same path, so the two functions must
            ' stay in step.
            sFileName = "LANPORT_" & Index & ".ini"
            sPath = sIniPath & sFileName

            '설정값 저장
            With LanPort(Index)
                ' IP is written first and port number second, one per line. gf_LanPort_Load reads
                ' them back by position in this order, so the two must change together.
                alSave.Add(.PortIP)
                alSave.Add(.PortNo)
            End With

            ' Saving also empties the receive and transmit text held on the port object.
            LanPort(Index).RXData = String.Empty
            LanPort(Index).TXData = String.Empty

            ' Opening a StreamWriter on a path creates the file or overwrites it. After this call
            ' the file holds only the lines added above.
            Dim sw As New IO.StreamWriter(sPath)
            For iSeq = 0 To alSave.Count - 1
                sw.WriteLine(alSave(iSeq))
            Next
            sw.Close()
            sw = Nothing

            Call gf_Log_Keep(SectionName, "LAN포트 " & Index & "번 저장에 성공하였습니다.")
            gf_LanPort_Save = True
        Catch ex As Exception
            Call gf_Log_Keep(SectionName, "LAN포트 " & Index & "번 저장에 실패하였습니다.(원인: " & ex.Message & ")")
            gf_LanPort_Save = False
        End Try

    End Function

    ''' <summary>
    ''' LAN포트 불러오기
    ''' 입력값 : Index => LAN포트번호(1~5)
    ''' </summary>
    Public Function gf_LanPort_Load(Index As Integer) As Boolean
        Dim sSaveStr As String = String.Empty
        Dim sPath As String = String.Empty
        Dim sFileName As String = String.Empty
        Dim sIniPath As String = String.Empty
        Dim sLoadLine As String = String.Empty
        Dim iSeq As Integer = -1
        Dim aliTemp As New ArrayList

        Try
            'LAN 포트 설정파일 저장위치 확인
            sIniPath = gsAppPath & "Ini\"
            sFileName = "LANPORT_" & Index & ".ini"
            sPath = sIniPath & sFileName

            '설정파일 읽기
            Dim sr As New IO.StreamReader(sPath)
            ' The loop adds the Nothing that ReadLine returns at end of file. A two-line file
            ' therefore yields three entries: IP, port and Nothing. If the file is missing, the
            ' StreamReader constructor throws, and the function logs the failure and returns
            ' False.
            Do
                sLoadLine = sr.ReadLine
                aliTemp.Add(sLoadLine)
            Loop Until sLoadLine Is Nothing
            sr.Close()
            sr = Nothing

            ' Only the first two entries are used. A one-line file leaves PortNo as Nothing. An
            ' empty file gives a list of only Nothing, so reading entry 1 throws, and the function
            ' returns False after PortIP has been set to Nothing.
            With LanPort(Index)
                iSeq = -1

                iSeq += 1
                .PortIP = aliTemp(iSeq)

                iSeq += 1
                .PortNo = aliTemp(iSeq)
            End With

            Call gf_Log_Keep(SectionName, "LAN포트 " & Index & "번 불러오기에 성공하였습니다.")
            gf_LanPort_Load = True
        Catch ex As Exception
            Call gf_Log_Keep(SectionName, "LAN포트 " & Index & "번 불러오기에 실패하였습니다.(원인: " & ex.Message & ")")
            gf_LanPort_Load = False
        End Try

    End Function

    ''' <summary>
    ''' LAN포트 포트체크
    ''' 입력값 : Index => LAN포트번호(1~5)
    ''' </summary>
    Public Function gf_LanPort_Check(Index As Integer) As Boolean
        Try
            '포트 상태 여부 확인
            If LanPort(Index).PortStatus = False Then gf_LanPort_Check = False : Exit Function
            If gf_LanPort_NullCheck(Index) = False Then gf_LanPort_Check = False : Exit Function

            gf_LanPort_Check = True
        Catch ex As Exception
            Call gf_Log_Keep(SectionName, "LAN포트 " & Index & "번 체크에 실패하였습니다.(원인: " & ex.Message & ")")
            gf_LanPort_Check = False
        End Try

    End Function

    ''' <summary>
    ''' LAN포트 설정확인(NULL체크)
    ''' 입력값 : Index => LAN포트번호(1~5)
    ''' </summary>
    Public Function gf_LanPort_NullCheck(Index As Integer) As Boolean
        Try
            '포트 설정상태 확인
            If LanPort(Index).PortIP = "NONE" Then gf_LanPort_NullCheck = False : Exit Function
            If LanPort(Index).PortNo = "NONE" Then gf_LanPort_NullCheck = False : Exit Function
            ' Len of Nothing is 0, so a value left as Nothing by a short settings file also fails
            ' here.
            If Len(LanPort(Index).PortIP) < 1 Then gf_LanPort_NullCheck = False : Exit Function
            If Len(LanPort(Index).PortNo) < 1 Then gf_LanPort_NullCheck = False : Exit Function

            '포트 이상없음
            gf_LanPort_NullCheck = True
        Catch ex As Exception
            Call gf_Log_Keep(SectionName, "LAN포트 " & Index & "번 NULL 체크에 실패하였습니다.(원인: " & ex.Message & ")")
            gf_LanPort_NullCheck = False
        End Try

    End Function

    ''' <summary>
    ''' LAN포트 포트연결 상태표시
    ''' 입력값 : Index => LAN포트번호(1~5)
    '''          Obj => 연결상태 표시용 텍스트박스
    ''' </summary>
    Public Function gf_LanPort_SetStatus(Index As Integer, Obj As Object) As Boolean
        Try
            ' Obj must be a TextBox, otherwise the conversion throws and the function returns
            ' False.
            Dim txtStatus As TextBox = Obj
            If LanPort(Index).PortStatus = True Then
                txtStatus.Text = "연결완료"
            Else
                txtStatus.Text = "연결끊김"
            End If

            ' Only the local references are cleared here. Obj is passed ByVal, so the caller's
            ' control is not affected.
            txtStatus = Nothing
            Obj = Nothing
            gf_LanPort_SetStatus = True
        Catch ex As Exception
            Call gf_Log_Keep(SectionName, "LAN포트 " & Index & "번 연결상태 설정에 실패하였습니다.(원인: " & ex.Message & ")")
            gf_LanPort_SetStatus = False
        End Try

    End Function

    ''' <summary>
    ''' LAN포트 포트연결 상태체크
    ''' 입력값 : Index => LAN포트번호(1~5)
    '''          Obj => 연결상태 표시용 픽처박스
    ''' </summary>
    Public Function gf_LanPort_SetAlive(Index As Integer, Obj As Object, Optional AliveCheck As Boolean = True) As Boolean

        ' Index 0 is rejected before the Try block, so no icon is changed for it.
        If Index < 1 Then gf_LanPort_SetAlive = False : Exit Function

        Try
            ' The icon is chosen in one of five cases. Open with alive check and alive gives
            ' picIco4. Open with alive check but not alive gives picIco5 plus a reconnect. Open
            ' without the alive check gives picIco4. Closed with invalid settings gives picIco1
            ' and no reconnect. Closed with valid settings gives picIco5 plus a reconnect.
            Dim picTemp As PictureBox = Obj
            If LanPort(Index).PortStatus = True Then
                If AliveCheck = True Then
                    If LanPort(Index).Alive = True Then
                        picTemp.Image = frmApp_Main.picIco4.Image
                    Else
                        picTemp.Image = frmApp_Main.picIco5.Image

                        '포트재연결 시도
                        LanPort(Index).PortClose()
                        LanPort(Index).PortOpen()
                    End If
                Else
                    picTemp.Image = frmApp_Main.picIco4.Image
                End If
            Else
                ' A port with no usable IP or port number is shown as unconfigured rather than
                ' retried, because opening it could not succeed.
                If gf_LanPort_NullCheck(Index) = False Then
                    picTemp.Image = frmApp_Main.picIco1.Image
                Else
                    picTemp.Image = frmApp_Main.picIco5.Image

                    '포트재연결 시도
                    LanPort(Index).PortClose()
                    LanPort(Index).PortOpen()
                End If
            End If

            picTemp = Nothing
            Obj = Nothing
            gf_LanPort_SetAlive = True
        Catch ex As Exception
            Call gf_Log_Keep(SectionName, "LAN포트 " & Index & "번 연결상태 체크에 실패하였습니다.(원인: " & ex.Message & ")")
            gf_LanPort_SetAlive = False
        End Try

    End Function

    ''' <summary>
    ''' LAN포트 포트연결 램프표시
    ''' 입력값 : Index => LAN포트번호(1~5)
    '''          Obj => 연결상태 표시용 픽처박스
    ''' </summary>
    Public Function gf_LanPort_SetLamp(Index As Integer, Obj As Object) As Boolean
        Try
            Dim picTemp As PictureBox = Obj
            ' The lamp uses the same icons as gf_LanPort_SetAlive for open and unconfigured ports.
            ' It never tries to reconnect and does not look at Alive.
            If LanPort(Index).PortStatus = True Then
                picTemp.Image = frmApp_Main.picIco4.Image
            Else
                picTemp.Image = frmApp_Main.picIco1.Image
            End If

            picTemp = Nothing
            Obj = Nothing
            gf_LanPort_SetLamp = True
        Catch ex As Exception
            Call gf_Log_Keep(SectionName, "LAN포트 " & Index & "번 연결램프 설정에 실패하였습니다.(원인: " & ex.Message & ")")
            gf_LanPort_SetLamp = False
        End Try

    End Function

    ''' <summary>
    ''' LAN포트 포트연결 또는 연결해제 버튼 활성화 여부
    ''' 입력값 : Index => LAN포트번호(1~5)
    '''          Obj1 => 연결 버튼
    '''          Obj2 => 연결해제 버튼
    ''' </summary>
    Public Function gf_LanPort_SetButton(Index As Integer, Obj1 As Object, Obj2 As Object) As Boolean
        Try
            ' The connect button is enabled only while the port is closed, and the disconnect
            ' button only while it is open. As a result, exactly one of the two is enabled after
            ' each call.
            Dim btnTemp As Button = Obj1
            If LanPort(Index).PortStatus = True Then
                btnTemp.Enabled = False
            Else
                btnTemp.Enabled = True
            End If
            btnTemp = Nothing

            btnTemp = Obj2
            If LanPort(Index).PortStatus = True Then
                btnTemp.Enabled = True
            Else
                btnTemp.Enabled = False
            End If
            btnTemp = Nothing

            Obj1 = Nothing
            Obj2 = Nothing
            gf_LanPort_SetButton = True
        Catch ex As Exception
            Call gf_Log_Keep(SectionName, "LAN포트 " & Index & "번 연결버튼 설정에 실패하였습니다.(원인: " & ex.Message & ")")
            gf_LanPort_SetButton = False
        End Try
    End Function

    ''' <summary>
    ''' PC Port Option 설정 (PC IP)
    ''' </summary>
    ''' <param name="Obj">포트설정 콤보박스</param>
    ''' <returns></returns>
    Public Function gf_LanPort_SetPortIP(Obj As Object) As Boolean
        Try
            '----------------------------------------------
            '로컬 IP설정
            '----------------------------------------------
            Dim ipAddressList As System.Net.IPHostEntry
            ' If the host lookup throws, the exception is caught before the combo box is cleared,
            ' so its old items remain.
            ipAddressList = System.Net.Dns.GetHostEntry(System.Net.Dns.GetHostName())

            Dim eachAddress As System.Net.IPAddress = Nothing
            Dim IpTemp As ComboBox = Obj
            IpTemp.Items.Clear()
            IpTemp.Items.Add("NONE")
            'IPv4 주소만 콤보박스에 추가
            For Each eachAddress In ipAddressList.AddressList
                ' Only IPv4 addresses are listed. IPv6 entries returned for the host are skipped.
                If (eachAddress.AddressFamily = AddressFamily.InterNetwork) Then
                    IpTemp.Items.Add(eachAddress.ToString())
                End If
            Next
            ' Index 0 is the "NONE" item, so the box starts with the unset value that
            ' gf_LanPort_NullCheck rejects. A caller showing a saved IP has to select it after
            ' this call.
            IpTemp.SelectedIndex = 0 'List의 첫번째값 선택
            IpTemp = Nothing
            Obj = Nothing
            gf_LanPort_SetPortIP = True
        Catch ex As Exception
            Call gf_Log_Keep(SectionName, "LAN포트 IP주소 설정에 실패하였습니다.(원인: " & ex.Message & ")")
            gf_LanPort_SetPortIP = False
        End Try

    End Function

    ''' <summary>
    ''' PC Port Option 설정 (PC Port No)
    ''' </summary>
    ''' <param name="Obj">포트설정 콤보박스</param>
    ''' <returns></returns>
    Public Function gf_LanPort_SetPortNo(Obj As Object) As Boolean
        Try
            Dim NoTemp As ComboBox = Obj
            NoTemp.Items.Clear()
            ' The port numbers are added as strings, matching the string PortNo that
            ' gf_LanPort_Save writes and gf_LanPort_NullCheck compares.
            NoTemp.Items.Add("NONE")
            NoTemp.Items.Add("1470")
            NoTemp.Items.Add("20055")
            NoTemp.Items.Add("29500")
            ' As with the IP list, "NONE" is selected by default, so the port counts as unset
            ' until another entry is chosen.
            NoTemp.SelectedIndex = 0 '기본값 선택
            Obj = Nothing
            gf_LanPort_SetPortNo = True
        Catch ex As Exception
            Call gf_Log_Keep(SectionName, "LAN포트 포트번호 설정에 실패하였습니다.(원인: " & ex.Message & ")")
            gf_LanPort_SetPortNo = False
        End Try

    End Function

#End Region

End Module
