''' <summary>
''' Keeps one clsComPort per serial channel in the shared ComPort array, and ties each entry to its
''' own settings file and to status controls on frmApp_Main. gf_ComPort_Create builds an entry,
''' attaches the channel's text box and fills its settings through gf_ComPort_Load, while
''' gf_ComPort_Save writes them back in the same five-line order that Load reads. The check
''' functions allow a port to be used only when its index is at least 1, it is open, and its name
''' and baud rate are filled in; the lamp, status and button functions show that state, and
''' gf_ComPort_SetAlive also tries to reopen ports. The remaining Set functions fill combo boxes
''' with the choices and defaults for each setting. Every function catches its own exceptions, logs
''' them under SectionName and returns False instead of throwing.
''' </summary>
Module modSetting_ComPort
    Dim SectionName As String = "SETTING_COMPORT"
    ''' <summary>
    ''' Valid indexes run from 0 to the LED value inclusive, and each slot stays Nothing until
    ''' gf_ComPort_Create runs for it, so calling any other function first raises an exception that
    ''' is caught and logged.
    ''' </summary>
    Public ComPort(XCons.enmSerialList_ComPort.LED) As clsComPort

    Public Function gf_ComPort_Create(Index As Integer) As Boolean
        Try
            ComPort(Index) = New clsComPort
            ComPort(Index).PortIndex = Index
            Select Case Index
                ' Only the IOB and LED indexes get a status text box; any other index keeps
                ' whatever TxtBox clsComPort starts with.
                Case XCons.enmSerialList_ComPort.IOB : ComPort(Index).TxtBox = frmApp_Main.txtComport1
                Case XCons.enmSerialList_ComPort.LED : ComPort(Index).TxtBox = frmApp_Main.txtComport2
            End Select
            ' The result of Load is not checked, so a missing or short settings file is logged by
            ' Load while Create still logs success and returns True.
            gf_ComPort_Load(Index)

            gf_Log_Keep(SectionName, "COM포트 " & Index & "번 생성에 성공하였습니다.")
            gf_ComPort_Create = True

        Catch ex As Exception
            gf_Log_Keep(SectionName, "COM포트 " & Index & "번 생성에 실패하였습니다.(원인: " & ex.Message & ")")
            gf_ComPort_Create = False
        End Try
    End Function

    Public Function gf_ComPort_Dispose(Index As Integer) As Boolean
        Try
            'Com포트 확인 후 연결되어 있으면 끊기
            If ComPort(Index).PortStatus = True Then ComPort(Index).PortClose()

            gf_Log_Keep(SectionName, "COM포트 " & Index & "번 소멸에 성공하였습니다.")
            gf_ComPort_Dispose = True

        Catch ex As Exception
            gf_Log_Keep(SectionName, "COM포트 " & Index & "번 소멸에 실패하였습니다.(원인: " & ex.Message & ")")
            gf_ComPort_Dispose = False
        End Try
    End Function

    Public Function gf_ComPort_Save(Index As Integer) As Boolean

        'Ini 파일 설정
        Dim sIniPathName As String = String.Empty
        Dim sIniPath As String = String.Empty, sIniName As String = String.Empty
        Dim sReadData As String = String.Empty
        Dim iCount As Integer = 0
        Dim ArList As New ArrayList

        Try
            ' The file name carries the index, so index 1 reads and writes gsAppPath &
            ' "Ini\COMPORT_1.ini".
            sIniPath = gsAppPath & "Ini\" : sIniName = "COMPORT_" & Index & ".ini"
            sIniPathName = sIniPath & sIniName

            'Ini저장
            With ComPort(Index)
                ' One setting per line, in the order PortName, BaudRate, DataBits, StopBits,
                ' Parity, which gf_ComPort_Load reads back by position; changing the order here
                ' without changing Load would put values into the wrong properties.
                ArList.Add(.PortName)
                ArList.Add(.BaudRate)
                ArList.Add(.DataBits)
                ArList.Add(.StopBits)
                ArList.Add(.Parity)
            End With

            'Ini 데이터 초기화
            ComPort(Index).RXData = String.Empty : ComPort(Index).TXData = String.Empty

            ' StreamWriter created from a path replaces any existing file, so the file always
            ' holds only the five lines written below.
            Dim objWriter As New System.IO.StreamWriter(sIniPathName)
Write_INI:
            For iCount = 0 To ArList.Count - 1
                objWriter.WriteLine(ArList(iCount))
            Next iCount
            objWriter.Close()
            objWriter = Nothing

            gf_Log_Keep(SectionName, "COM포트 " & Index & "번 저장에 성공하였습니다.")

            gf_ComPort_Save = True

        Catch e As Exception
            gf_Log_Keep(SectionName, "COM포트 " & Index & "번 저장에 실패하였습니다.(원인: " & e.Message & ")")
            gf_ComPort_Save = False
        End Try

    End Function

    Public Function gf_ComPort_Load(Index As Integer) As Boolean
        'Ini 파일 설정
        Dim sIniPathName As String = String.Empty
        Dim sIniPath As String = String.Empty, sIniName As String = String.Empty
        Dim sReadData As String = String.Empty
        Dim iCount As Integer = -1
        Dim ArList As New ArrayList

        Try
            sIniPath = gsAppPath & "Ini\" : sIniName = "COMPORT_" & Index & ".ini"
            sIniPathName = sIniPath & sIniName

            'Ini 불러오기
            Dim objReader As New System.IO.StreamReader(sIniPathName)
Read_INI:
            ' The loop runs until ReadLine returns Nothing, and that final Nothing is also added,
            ' so a file with N lines gives a list of N + 1 entries whose last entry is Nothing.
            sReadData = objReader.ReadLine()
            ArList.Add(sReadData)
            If Not sReadData Is Nothing Then GoTo Read_INI
            objReader.Close()
            objReader = Nothing

            'Com Port
            With ComPort(Index)
                ' Values are taken by position, not by key. With a three-line file the list has
                ' four entries, so StopBits gets Nothing and reading index 4 for Parity raises an
                ' out-of-range exception; the earlier properties keep their new values and the
                ' function returns False.
                iCount = -1
                iCount += 1 : .PortName = ArList(iCount)
                iCount += 1 : .BaudRate = ArList(iCount)
                iCount += 1 : .DataBits = ArList(iCount)
                iCount += 1 : .StopBits = ArList(iCount)
                iCount += 1 : .Parity = ArList(iCount)
            End With

            gf_ComPort_Load = True

        Catch ex As Exception
            gf_Log_Keep(SectionName, "COM포트 " & Index & "번 불러오기에 실패하였습니다.(원인: " & ex.Message & ")")
            gf_ComPort_Load = False
        End Try

    End Function

    Public Function gf_ComPort_Check(Index As Integer) As Boolean
        Try
            ' Index 0 is accepted by Create but always fails this check and the other index checks
            ' below.
            If Index < 1 Then gf_ComPort_Check = False : Exit Function
            ' The cheaper open-state test runs before the settings test, and the function returns
            ' True only when all three tests pass.
            If ComPort(Index).PortStatus = False Then gf_ComPort_Check = False : Exit Function
            If Not gf_ComPort_NullCheck(Index) Then gf_ComPort_Check = False : Exit Function

            gf_ComPort_Check = True

        Catch ex As Exception
            gf_Log_Keep(SectionName, "COM포트 " & Index & "번 체크에 실패하였습니다.(원인: " & ex.Message & ")")
            gf_ComPort_Check = False
        End Try
    End Function

    Public Function gf_ComPort_NullCheck(Index As Integer) As Boolean
        Try
            If Index < 1 Then gf_ComPort_NullCheck = False : Exit Function
            ' "NONE" is the first item that gf_ComPort_SetPortName puts in the port list, so a
            ' port left on that default counts as unset.
            If ComPort(Index).PortName = "NONE" Then gf_ComPort_NullCheck = False : Exit Function
            ' An empty or Nothing port name has length 0 and is also treated as unset.
            If Len(ComPort(Index).PortName) < 1 Then gf_ComPort_NullCheck = False : Exit Function
            If Len(ComPort(Index).BaudRate) < 1 Then gf_ComPort_NullCheck = False : Exit Function

            gf_ComPort_NullCheck = True

        Catch ex As Exception
            gf_Log_Keep(SectionName, "COM포트 " & Index & "번 NULL 체크에 실패하였습니다.(원인: " & ex.Message & ")")
            gf_ComPort_NullCheck = False
        End Try
    End Function

    Public Function gf_ComPort_SetStatus(Index As Integer, ByVal Obj As Object) As Boolean
        Try
            ' If Obj is not a TextBox, the cast throws, and the exception is logged and returned
            ' as False.
            Dim ObjTextBox As TextBox = Obj
            If ComPort(Index).PortStatus Then
                ObjTextBox.Text = "연결완료"
            Else
                ObjTextBox.Text = "연결끊김"
            End If
            ObjTextBox = Nothing
            Obj = Nothing
            gf_ComPort_SetStatus = True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "COM포트 " & Index & "번 연결상태 설정에 실패하였습니다.(원인: " & ex.Message & ")")
            gf_ComPort_SetStatus = False
        End Try
    End Function

    Public Function gf_ComPort_SetAlive(Index As Integer, ByVal Obj As Object) As Boolean
        ' This index test sits outside the Try block, so index 0 returns False without writing a
        ' log entry.
        If Index < 1 Then gf_ComPort_SetAlive = False : Exit Function
        Try
            Dim ObjPicBox As PictureBox = Obj
            If ComPort(Index).PortStatus Then
                ' For an open port, picIco4 means alive. Otherwise picIco5 is shown and PortOpen
                ' is called again, so each call with an open but not alive port makes another
                ' reopen attempt.
                If ComPort(Index).Alive Then
                    ObjPicBox.Image = frmApp_Main.picIco4.Image
                Else
                    ObjPicBox.Image = frmApp_Main.picIco5.Image
                    ComPort(Index).PortOpen()
                End If

            Else
                ' For a closed port, picIco1 is shown when its settings are incomplete. When the
                ' settings are complete, picIco5 is shown and an open is attempted, so a closed
                ' but configured port is retried on every call.
                If Not gf_ComPort_NullCheck(Index) Then
                    ObjPicBox.Image = frmApp_Main.picIco1.Image
                Else
                    ObjPicBox.Image = frmApp_Main.picIco5.Image
                    ComPort(Index).PortOpen()
                End If
            End If
            ObjPicBox = Nothing
            Obj = Nothing
            gf_ComPort_SetAlive = True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "COM포트 " & Index & "번 연결체크 체크에 실패하였습니다.(원인: " & ex.Message & ")")
            gf_ComPort_SetAlive = False
        End Try
    End Function

    Public Function gf_ComPort_SetLamp(Index As Integer, ByVal Obj As Object) As Boolean
        Try
            Dim ObjPicBox As PictureBox = Obj
            ' Uses the same open and closed images as gf_ComPort_SetAlive but never tries to open
            ' the port.
            If ComPort(Index).PortStatus Then
                ObjPicBox.Image = frmApp_Main.picIco4.Image
            Else
                ObjPicBox.Image = frmApp_Main.picIco1.Image
            End If
            ObjPicBox = Nothing
            Obj = Nothing
            gf_ComPort_SetLamp = True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "COM포트 " & Index & "번 연결램프 설정에 실패하였습니다.(원인: " & ex.Message & ")")
            gf_ComPort_SetLamp = False
        End Try
    End Function

    Public Function gf_ComPort_SetButton(Index As Integer, ByVal Obj1 As Object, ByVal Obj2 As Object) As Boolean
        Try
            ' The two buttons are always set opposite to each other: Obj1 is enabled only while
            ' the port is closed, and Obj2 only while it is open.
            Dim ObjButton As Button = Obj1
            If ComPort(Index).PortStatus Then
                ObjButton.Enabled = False
            Else
                ObjButton.Enabled = True
            End If
            ObjButton = Nothing
            ObjButton = Obj2
            If ComPort(Index).PortStatus Then
                ObjButton.Enabled = True
            Else
                ObjButton.Enabled = False
            End If
            ObjButton = Nothing
            Obj1 = Nothing
            Obj2 = Nothing
            gf_ComPort_SetButton = True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "COM포트 " & Index & "번 연결버튼 설정에 실패하였습니다.(원인: " & ex.Message & ")")
            gf_ComPort_SetButton = False
        End Try
    End Function

    Public Function gf_ComPort_SetPortName(ByVal Obj) As Boolean
        Try
            Dim ObjComboBox As ComboBox = Obj
            ObjComboBox.Items.Clear()
            ' "NONE" is added before the port names the system reports, so selecting index 0
            ' leaves a fresh combo on the value gf_ComPort_NullCheck rejects.
            ObjComboBox.Items.Add("NONE")
            For Each sPort As String In System.IO.Ports.SerialPort.GetPortNames()
                ObjComboBox.Items.Add(sPort)
            Next sPort
            ObjComboBox.SelectedIndex = 0
            ObjComboBox = Nothing
            Obj = Nothing
            gf_ComPort_SetPortName = True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "COM포트 포트명칭 속성 설정에 실패하였습니다.(원인: " & ex.Message & ")")
            gf_ComPort_SetPortName = False
        End Try
    End Function

    Public Function gf_ComPort_SetBaudRate(ByVal Obj) As Boolean
        Try
            Dim ObjComboBox As ComboBox = Obj
            ObjComboBox.Items.Clear()
            ' The rates are added as integers from highest to lowest, so index 1 selects 115200 as
            ' the default.
            ObjComboBox.Items.Add(128000)
            ObjComboBox.Items.Add(115200)
            ObjComboBox.Items.Add(57600)
            ObjComboBox.Items.Add(38400)
            ObjComboBox.Items.Add(19200)
            ObjComboBox.Items.Add(14400)
            ObjComboBox.Items.Add(9600)
            ObjComboBox.Items.Add(7200)
            ObjComboBox.Items.Add(4800)
            ObjComboBox.Items.Add(2400)
            ObjComboBox.Items.Add(1800)
            ObjComboBox.Items.Add(1200)
            ObjComboBox.Items.Add(600)
            ObjComboBox.Items.Add(300)
            ObjComboBox.Items.Add(150)
            ObjComboBox.Items.Add(134)
            ObjComboBox.Items.Add(110)
            ObjComboBox.Items.Add(75)
            ObjComboBox.SelectedIndex = 1
            Obj = Nothing
            gf_ComPort_SetBaudRate = True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "COM포트 전송속도 속성 설정에 실패하였습니다.(원인: " & ex.Message & ")")
            gf_ComPort_SetBaudRate = False
        End Try
    End Function

    Public Function gf_ComPort_SetDataBits(ByVal Obj) As Boolean
        Try
            Dim ObjComboBox As ComboBox = Obj
            ObjComboBox.Items.Clear()
            ' The default at index 0 is 8 data bits.
            ObjComboBox.Items.Add(8)
            ObjComboBox.Items.Add(7)
            ObjComboBox.Items.Add(6)
            ObjComboBox.Items.Add(5)
            ObjComboBox.SelectedIndex = 0
            Obj = Nothing
            gf_ComPort_SetDataBits = True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "COM포트 데이터비트 속성 설정에 실패하였습니다.(원인: " & ex.Message & ")")
            gf_ComPort_SetDataBits = False
        End Try
    End Function

    Public Function gf_ComPort_SetStopBits(ByVal Obj) As Boolean
        Try
            Dim ObjComboBox As ComboBox = Obj
            ObjComboBox.Items.Clear()
            ' Enum.GetNames lists the names in order of their values (None, One, Two,
            ' OnePointFive), so index 1 selects One, and the combo holds names rather than
            ' numbers.
            For Each sPort As String In System.Enum.GetNames(GetType(System.IO.Ports.StopBits))
                ObjComboBox.Items.Add(sPort)
            Next sPort
            ObjComboBox.SelectedIndex = 1
            ObjComboBox = Nothing
            Obj = Nothing
            gf_ComPort_SetStopBits = True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "COM포트 정지비트 속성 설정에 실패하였습니다.(원인: " & ex.Message & ")")
            gf_ComPort_SetStopBits = False
        End Try
    End Function

    Public Function gf_ComPort_SetParity(ByVal Obj) As Boolean
        Try
            Dim ObjComboBox As ComboBox = Obj
            ObjComboBox.Items.Clear()
            ' The names come in value order (None, Odd, Even, Mark, Space), so index 0 selects
            ' None.
            For Each sPort As String In System.Enum.GetNames(GetType(System.IO.Ports.Parity))
                ObjComboBox.Items.Add(sPort)
            Next sPort
            ObjComboBox.SelectedIndex = 0
            ObjComboBox = Nothing
            Obj = Nothing
            gf_ComPort_SetParity = True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "COM포트 패리트비트 속성 설정에 실패하였습니다.(원인: " & ex.Message & ")")
            gf_ComPort_SetParity = False
        End Try
    End Function

End Module
