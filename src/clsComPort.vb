Option Explicit On

Imports System.Net.Sockets
Imports System.Text

''' <summary>
''' Wraps one SerialPort. Settings are kept as strings and parsed only in PortOpen. Received bytes
''' are kept as hex text in RXData, and each complete frame is shown in TxtBox, which must be set
''' before data arrives.
''' </summary>
Public Class clsComPort

    Private SectionName As String = "CLASS_COMPORT"

    Private ComPort As IO.Ports.SerialPort      'COM 포트

    Private lbPortOpen As Boolean = False
    Private lbPortAlive As Boolean = False
    Private lnPortIndex As Integer = 0           'COM 포트 번호
    Private lsPortName As String = String.Empty     'COM 포트 이름
    Private lsBaudRate As String = String.Empty     'COM 보레이트 속도
    Private lsDataBits As String = String.Empty     'COM 포트 데이터비트
    Private lsStopBits As String = String.Empty     'COM 포트 스탑비트
    Private lsParity As String = String.Empty     'COM 포트 패러티
    Private lsRXData As String = String.Empty     'COM 포트 수신데이터
    Private lsTXData As String = String.Empty     'COM 포트 송신데이터

    Private loTxtBox As System.Windows.Forms.TextBox
    Public Delegate Sub DataReceiveDelegate(ByVal asStr As String)          '데이터를 Read 할 때마다 메세지 박스에 출력 후 수신한 데이터 표출 (메시지 전송을 감지하는 Event 메서드를 대리자에 전달하여 처리)

    ''' <summary>
    ''' Nothing in this class sets Alive to True; PortOpen and PortClose only reset it to False.
    ''' </summary>
    Public Property Alive() As Boolean
        Get
            If ComPort Is Nothing Then
                Alive = False
            Else
                Alive = lbPortAlive
            End If
        End Get
        Set(ByVal value As Boolean)
            lbPortAlive = value
        End Set
    End Property

    '--------------------------------------------------
    ' LIS 포트번호 지정.
    '--------------------------------------------------
    Public Property PortIndex() As Integer
        Get
            Return lnPortIndex
        End Get
        Set(ByVal value As Integer)
            lnPortIndex = value
        End Set
    End Property

    '--------------------------------------------------
    ' COM포트 이름.
    '--------------------------------------------------
    Public Property PortName() As String
        Get
            Return lsPortName
        End Get
        Set(ByVal value As String)
            lsPortName = value
        End Set
    End Property

    '--------------------------------------------------
    ' COM포트 속도.
    '--------------------------------------------------
    Public Property BaudRate() As String
        Get
            Return lsBaudRate
        End Get
        Set(ByVal value As String)
            lsBaudRate = value
        End Set
    End Property

    '--------------------------------------------------
    ' COM포트 데이터비트.
    '--------------------------------------------------
    Public Property DataBits() As String
        Get
            Return lsDataBits
        End Get
        Set(ByVal value As String)
            lsDataBits = value
        End Set
    End Property

    '--------------------------------------------------
    ' COM포트 스탑비트.
    '--------------------------------------------------
    Public Property StopBits() As String
        Get
            Return lsStopBits
        End Get
        Set(ByVal value As String)
            lsStopBits = value
        End Set
    End Property

    '--------------------------------------------------
    ' COM포트 패러티.
    '--------------------------------------------------
    Public Property Parity() As String
        Get
            Return lsParity
        End Get
        Set(ByVal value As String)
            lsParity = value
        End Set
    End Property


    '--------------------------------------------------
    ' COM포트 수신데이터.
    '--------------------------------------------------
    Public Property RXData() As String
        Get
            Return lsRXData
        End Get
        Set(ByVal value As String)
            lsRXData = value
        End Set
    End Property

    '--------------------------------------------------
    ' 수신데이터 표출 TextBox
    '--------------------------------------------------
    Public Property TxtBox() As System.Windows.Forms.TextBox
        Get
            Return loTxtBox
        End Get
        Set(ByVal value As System.Windows.Forms.TextBox)
            loTxtBox = value
        End Set
    End Property


    '--------------------------------------------------
    ' COM포트 송신데이터.
    '--------------------------------------------------
    Public Property TXData() As String
        Get
            Return lsTXData
        End Get
        Set(ByVal value As String)
            lsTXData = value
        End Set
    End Property


    '########################################################################################################################
    '######### 포트 제어 Function/Sub ##########
    '########################################################################################################################
    '--------------------------------------------------
    ' COM포트 열기.
    '--------------------------------------------------
    Public Function PortOpen() As Boolean
        Try
            ' The name must begin with "COM", e.g. "COM3"; anything else is refused without a log
            ' entry.
            If Mid(lsPortName, 1, 3) <> "COM" Then
                Return False
            End If

            If lsBaudRate.Length < 1 Then
                Return False
            End If

            ' Reopening closes and disposes the previous port first, so only one port object is
            ' live per instance.
            If lbPortOpen = True Then
                PortClose()
            End If

            lbPortOpen = False
            lbPortAlive = False

            ' COM포트 설정.
            ComPort = New System.IO.Ports.SerialPort()

            With ComPort
                .PortName = lsPortName
                ' A non-numeric BaudRate or DataBits makes Integer.Parse throw; the Catch logs it
                ' and returns False without opening the port. An empty DataBits falls back to 8.
                ' StopBits and Parity take a value or a name ("1" or "One"); empty gives 1 and None.
                .BaudRate = Integer.Parse(CStr(IIf(Len(lsBaudRate) > 0, lsBaudRate, 9600)))
                .DataBits = Integer.Parse(CStr(IIf(Len(lsDataBits) > 0, lsDataBits, 8)))
                .StopBits = [Enum].Parse(GetType(IO.Ports.StopBits), CStr(IIf(Len(lsStopBits) > 0, lsStopBits, "One")))
                .Parity = [Enum].Parse(GetType(IO.Ports.Parity), CStr(IIf(Len(lsParity) > 0, lsParity, "None")))
                .ReadBufferSize = 1024
                .WriteBufferSize = 1024
                .ReadTimeout = 500
                .WriteTimeout = 500
                .Open()
                lbPortOpen = True
                lbPortAlive = False

                ' The handler is attached only after Open succeeds, so a failed open leaves no
                ' handler behind.
                AddHandler ComPort.DataReceived, AddressOf DataReceived
                ' Mono never raises DataReceived, so there a thread polls the open port instead.
                If Type.GetType("Mono.Runtime") IsNot Nothing Then
                    Dim loPoll As New Threading.Thread(AddressOf PortPoll) : loPoll.IsBackground = True : loPoll.Start(ComPort)
                End If

                gf_Log_Keep(SectionName, "COM포트 " & lnPortIndex & "번 연결에 성공하였습니다.")

                Return True
            End With

        Catch ex As Exception
            gf_Log_Keep(SectionName, "COM포트 " & lnPortIndex & "번 연결에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try
    End Function


    '--------------------------------------------------
    ' COM포트 닫기.
    '--------------------------------------------------
    Public Function PortClose() As Boolean
        Try
            If ComPort Is Nothing Then Return False
            If lbPortOpen = True Then
                ComPort.Close()
                ComPort.Dispose()
                ComPort = Nothing
                lbPortOpen = False
                lbPortAlive = False
            End If
            gf_Log_Keep(SectionName, "COM포트 " & lnPortIndex & "번 끊기에 성공하였습니다.")
            Return True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "COM포트 " & lnPortIndex & "번 끊기에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reports the open flag kept by this class, not the state of the line or device.
    ''' </summary>
    Public Function PortStatus() As Boolean
        Try
            If ComPort Is Nothing Then Return False '소켓이 만들어진 상태가 아니면 false로...
            Return lbPortOpen
        Catch ex As Exception
            Return False
        End Try

    End Function

    '--------------------------------------------------
    ' 문자 송신.
    '--------------------------------------------------
    Public Function DataWrite(ByVal asText As String) As Boolean
        Dim abData() As Byte

        Try

            If lbPortOpen = False Then
                gf_Log_Keep(SectionName, "COM포트 " & lnPortIndex & "번 문자 송신에 실패하였습니다.")
                Return False
            End If


            ' Encoding.Default is the system ANSI code page, so a Korean character may take two
            ' bytes and the byte count can differ from the string length. The log records the
            ' text, not the bytes.
            abData = Encoding.Default.GetBytes(asText)

            If lbPortOpen = True Then
                ComPort.Write(abData, 0, abData.Count)
            End If

            gf_Log_Keep(SectionName, "COM포트 " & lnPortIndex & "번 문자 송신 : " & asText)

            Return True

        Catch ex As Exception
            gf_Log_Keep(SectionName, "COM포트 " & lnPortIndex & "번 문자 송신에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try
    End Function

    '--------------------------------------------------
    ' 문자 전송.
    '--------------------------------------------------
    Public Function DataSend(ByVal abBuf() As Byte) As Boolean
        Try
            If lbPortOpen = False Then
                gf_Log_Keep(SectionName, "COM포트 " & lnPortIndex & "번 송신에 실패하였습니다.")
                Return False
            End If


            Dim lnLop As Integer = 0
            Dim lsMsg As String = String.Empty          ' Hex 문자열.(전송로그용)
            lsTXData = String.Empty

            ' HEX 전환.
            For lnLop = 0 To UBound(abBuf)
                lsMsg = Right("00" & Hex(abBuf(lnLop)), 2) & Space(1)
                lsTXData &= lsMsg
            Next

            If lbPortOpen = True Then
                ComPort.Write(abBuf, 0, abBuf.Count)
            End If

            gf_Log_Keep(SectionName, "COM포트 " & lnPortIndex & "번 송신 : " & lsTXData)

            Return True

        Catch ex As Exception
            gf_Log_Keep(SectionName, "COM포트 " & lnPortIndex & "번 송신에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try
    End Function

    '--------------------------------------------------
    ' 문자 수신.
    '--------------------------------------------------
    Private Sub DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs)
        Dim lnByteSize As Integer
        Dim lnLop As Integer = 0
        Dim lsTmpData As String
        Try
            ' BytesToRead can be 0; the array then has no elements and the loop below does
            ' nothing.
            lnByteSize = ComPort.BytesToRead()
            Dim abBuf(lnByteSize - 1) As Byte
            lsTmpData = String.Empty

            ComPort.Read(abBuf, 0, lnByteSize)

            ' Each byte becomes two hex digits and a space, e.g. 0x0A gives "0A " and 0xFF gives
            ' "FF ", so every byte adds three characters to lsRXData.
            For lnLop = 0 To UBound(abBuf)
                lsTmpData = Right("00" & Hex(abBuf(lnLop)), 2) & Space(1)
                lsRXData &= lsTmpData

                'HS ERROR TEST 전송 프로토콜 별도 적용
                Select Case lnPortIndex
                    ' Port 1 frames open with the single byte 02 and close with 03. Any other
                    ' index only accumulates bytes and never shows anything.
                    Case XCons.enmSerialList_ComPort.IOB
                        Select Case Trim(lsTmpData)
                            '#02 문자를 수신하면 다음 데이터를 수신하러 가고, #03 문자를 수신하면 lsComData 변수에 
                            '문자열 정보를 담아준 후 메세지 박스에 수신한 데이터를 표출
                            Case "02"
                                ' A 02 byte anywhere, even inside a frame, throws away what was
                                ' gathered and starts a new frame from that byte.
                                lsRXData = String.Empty
                                lsRXData &= lsTmpData
                            ' After the end byte the buffer is not cleared; bytes before the next
                            ' 02 keep being appended to it. Example: 02 41 03 shows "02 41 03 ".
                            Case "03"           'ETX : 마지막
                                ' DataReceived runs on a thread owned by SerialPort, not the UI
                                ' thread, so the text box is updated through BeginInvoke, which
                                ' does not wait for DataEvent, so a PortClose on the UI thread
                                ' cannot deadlock with it. If TxtBox was never set, the call
                                ' throws and the Catch logs it, losing the rest of this batch of
                                ' bytes.
                                Dim handler As New DataReceiveDelegate(AddressOf DataEvent)
                                loTxtBox.BeginInvoke(handler, lsRXData)
                        End Select

                    ' Port 2 frames open with 10 02 and close with 10 03. Right(lsRXData, 6) is
                    ' the last two bytes, e.g. "10 02 ", which Trim turns into "10 02".
                    Case XCons.enmSerialList_ComPort.LED
                        Select Case Trim(Right(lsRXData, 6))
                            '10 02 문자를 수신하면 다음 데이터를 수신하러 가고, 10 03 문자를 수신하면 lsComData 변수에 
                            '문자열 정보를 담아준 후 메세지 박스에 수신한 데이터를 표출
                            Case "10 02"
                                lsRXData = String.Empty
                                ' The 10 byte came in the previous pass and was wiped by the
                                ' reset, so it is put back to start the buffer as "10 02 ".
                                lsRXData &= "10 " & lsTmpData
                            Case "10 03"           'ETX : 마지막
                                Dim handler As New DataReceiveDelegate(AddressOf DataEvent)
                                loTxtBox.BeginInvoke(handler, lsRXData)
                        End Select
                End Select
            Next


        Catch ex As Exception
            gf_Log_Keep(SectionName, "COM포트 " & lnPortIndex & "번 수신에 실패하였습니다.(원인: " & ex.Message & ")")

        End Try
    End Sub

    '--------------------------------------------------
    ' 문자 수신 확인 (Mono). 포트가 닫히면 끝난다.
    '--------------------------------------------------
    Private Sub PortPoll(ByVal aoPort As Object)
        Try
            While aoPort.IsOpen
                If aoPort.BytesToRead > 0 Then DataReceived(aoPort, Nothing) Else Threading.Thread.Sleep(20)
            End While
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the UI thread and replaces the whole text box content with the latest frame.
    ''' </summary>
    Private Sub DataEvent(ByVal asRXData As String)
        gf_Log_Keep(SectionName, "COM포트 " & lnPortIndex & "번 수신 : " & asRXData)
        With loTxtBox
            .Clear()
            .Text = asRXData
        End With
    End Sub
End Class
