' Keeps one TCP client connection to a device and shows what it receives in a text box. PortOpen
' starts PortConnect on a background thread; PortDirectOpen does the same work on the caller's
' thread. Either one waits up to 1.5 s to connect and, on success, starts the DataReceived loop on
' its own background thread. Received bytes are stored as two-digit hex text in lsRXData: a 02
' byte starts a new frame, and a 03 byte passes the frame to DataEvent on the UI thread.
' lbPortOpen controls whether DataWrite, DataSend and PortClose do anything. PortClose stops the
' threads, then closes the stream and the socket.
Option Explicit On
Option Compare Binary

Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Public Class clsLanPort
    Private SectionName As String = "CLASS_LANPORT"

    ''' <summary>
    ''' Created by PortConnect or PortDirectOpen and set to Nothing by PortClose. Alive and
    ''' SocketStatus report False while it is Nothing.
    ''' </summary>
    Private LanSocket As TcpClient              'LAN 포트
    Private LanStream As Sockets.NetworkStream 'LAN 소켓
    Private LanConnect As Thread
    ''' <summary>
    ''' Runs PortConnect. PortClose aborts it if the connect is still in progress.
    ''' </summary>
    Private LanThread As Thread                 'LAN 연결 스레드
    Private RevThread As Thread                 'LAN 수신 스레드

    ''' <summary>
    ''' Set from TcpClient.Connected after each connect attempt and cleared first thing in
    ''' PortClose. DataWrite and DataSend refuse to send while it is False.
    ''' </summary>
    Private lbPortOpen As Boolean = False
    Private lbPortAlive As Boolean = False
    Private lnPortIndex As Integer = 0           'LAN 포트 번호
    Private lsPortIP As String = String.Empty    'LAN IP 주소
    Private lsPortNo As String = String.Empty    'LAN 포트번호
    ''' <summary>
    ''' Holds hex text such as "02 41 42 03 ". The receive thread appends to it and keeps it between
    ''' reads, so one frame can span several reads.
    ''' </summary>
    Private lsRXData As String = String.Empty     'COM 포트 수신데이터
    ''' <summary>
    ''' Rebuilt by DataSend on every call, so it holds only the hex of the most recent send.
    ''' </summary>
    Private lsTXData As String = String.Empty     'COM 포트 송신데이터

    Private loTxtBox As System.Windows.Forms.TextBox
    Public Delegate Sub DataReceiveDelegate(ByVal asStr As String)          '데이터를 Read 할 때마다 메세지 박스에 출력 후 수신한 데이터 표출 (메시지 전송을 감지하는 Event 메서드를 대리자에 전달하여 처리)

    ''' <summary>
    ''' Returns False whenever LanSocket is Nothing, whatever value was last stored through Set.
    ''' </summary>
    Public Property Alive() As Boolean
        Get
            If LanSocket Is Nothing Then Return False
            Return lbPortAlive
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
    ' IP주소.
    '--------------------------------------------------
    Public Property PortIP() As String
        Get
            Return lsPortIP
        End Get
        Set(ByVal value As String)
            lsPortIP = value
        End Set
    End Property

    '--------------------------------------------------
    ' LAN 포트번호.
    '--------------------------------------------------
    Public Property PortNo() As String
        Get
            Return lsPortNo
        End Get
        Set(ByVal value As String)
            lsPortNo = value
        End Set
    End Property

    '--------------------------------------------------
    ' LAN포트 수신데이터.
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
    ' LAN포트 송신데이터.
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
    ' LAN포트 열기. (스레드 사용)
    '--------------------------------------------------
    Public Function PortOpen() As Boolean
        Try

            ' The literal "NONE" is rejected in the same way as an empty value, before any
            ' existing connection is touched.
            If lsPortIP = "NONE" Or lsPortNo = "NONE" Then
                Return False
            End If


            If Len(lsPortIP) < 1 Or Len(lsPortNo) < 1 Then
                Return False
            End If

            ' Reopening closes the current socket and threads first, so the previous receive loop
            ' does not keep reading the old stream.
            If lbPortOpen = True Then
                PortClose()
            End If

            lbPortOpen = False
            lbPortAlive = False

            ' Runs the connect on a background thread, so the caller is not blocked for up to 1.5
            ' s.
            LanThread = New Thread(AddressOf PortConnect)          ' 포트 연결을 위한 스레드.
            LanThread.IsBackground = True
            LanThread.Start()

            ' True only means the connect thread started. The result shows up later in PortStatus
            ' and in the log.
            Return True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "LAN포트 " & lnPortIndex & "번 연결에 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
            Return False
        End Try
    End Function


    '--------------------------------------------------
    ' LAN포트 열기. (스레드 사용 X)
    '--------------------------------------------------
    Public Function PortDirectOpen() As Boolean
        Try

            If lsPortIP = "NONE" Or lsPortNo = "NONE" Then
                Return False
            End If

            If Len(lsPortIP) < 1 Or Len(lsPortNo) < 1 Then
                Return False
            End If

            If lbPortOpen = True Then
                PortClose()
            End If

            lbPortOpen = False
            lbPortAlive = False

            ' Same steps as PortConnect, but the result is returned to the caller, who waits up to
            ' 1.5 s.
            LanSocket = New TcpClient

            ' IPAddress.Parse accepts only a literal address, and CInt throws on a non-numeric
            ' port. Both failures land in the Catch, which closes the socket.
            LanSocket.ConnectAsync(IPAddress.Parse(lsPortIP), CInt(lsPortNo)).Wait(1500)

            lbPortOpen = LanSocket.Connected

            If lbPortOpen = True Then
                ' A Read that waits longer than one minute throws. The receive loop swallows the
                ' exception and reads again, so an idle link does not end the thread.
                LanSocket.ReceiveTimeout = 60000  '1분
                LanSocket.SendTimeout = 6000
                LanStream = LanSocket.GetStream

                ' The thread is a background thread, so it does not keep the process alive. It
                ' stops only when PortClose aborts it.
                RevThread = New Thread(AddressOf DataReceived)          ' LanStream.Read는 Blocking 됨으로 스레드 사용.
                RevThread.IsBackground = True
                RevThread.Start()

                gf_Log_Keep(SectionName, "LAN포트 " & lnPortIndex & "번 연결에 성공하였습니다.")
                Return True

            Else
                LanSocket.Close()
                LanSocket.Dispose()

                gf_Log_Keep(SectionName, "LAN포트 " & lnPortIndex & "번 연결에 실패하였습니다.")
                Return False
            End If
        Catch ex As Exception
            LanSocket?.Close()
            gf_Log_Keep(SectionName, "LAN포트 " & lnPortIndex & "번 연결에 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Body of the PortOpen thread. It reports only through lbPortOpen, the log and the started
    ''' receive thread, never through a return value.
    ''' </summary>
    Private Sub PortConnect()

        Try
            ' LAN포트 설정.
            LanSocket = New TcpClient

            ' Waits at most 1.5 s. If the connection is still pending, Connected stays False and
            ' the socket is closed. A refusal that returns sooner makes Wait throw, and a host
            ' name or non-numeric port makes the parse throw; the Catch closes the socket and logs
            ' all of these.
            LanSocket.ConnectAsync(IPAddress.Parse(lsPortIP), CInt(lsPortNo)).Wait(1500)

            lbPortOpen = LanSocket.Connected


            If lbPortOpen = True Then
                LanSocket.ReceiveTimeout = 60000  '1분
                LanSocket.SendTimeout = 6000
                LanStream = LanSocket.GetStream

                RevThread = New Thread(AddressOf DataReceived)          ' LanStream.Read는 Blocking 됨으로 스레드 사용.
                RevThread.IsBackground = True
                RevThread.Start()

                gf_Log_Keep(SectionName, "LAN포트 " & lnPortIndex & "번 연결에 성공하였습니다.")
            Else
                LanSocket.Close()
                LanSocket.Dispose()

                gf_Log_Keep(SectionName, "LAN포트 " & lnPortIndex & "번 연결에 실패하였습니다.")
            End If

        Catch ex As Exception
            LanSocket?.Close()
            gf_Log_Keep(SectionName, "LAN포트 " & lnPortIndex & "번 연결에 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
        End Try
    End Sub


    '--------------------------------------------------
    ' LAN포트 닫기.
    '--------------------------------------------------
    Public Function PortClose() As Boolean
        Try
            ' Returns False and cleans up nothing when there is no socket or the last connect did
            ' not succeed.
            If LanSocket Is Nothing Then Return False
            If lbPortOpen = False Then
                Return False
            End If

            ' Thread관리.------------------------------------------------
            lbPortOpen = False
            lbPortAlive = False

            If RevThread IsNot Nothing Then
                ' The receive thread is aborted before the stream and socket close, so its loop
                ' stops using them. The connect thread is aborted next.
                RevThread.Abort()
                RevThread = Nothing
            End If

            If LanThread IsNot Nothing Then
                LanThread.Abort()
                LanThread = Nothing
            End If
            ' Thread관리.-------------------------------------------------

            If LanStream IsNot Nothing Then
                LanStream.Close()
                LanStream = Nothing
            End If

            If LanSocket IsNot Nothing Then
                LanSocket.Close()
                LanSocket.Dispose()
                LanSocket = Nothing
            End If

            gf_Log_Keep(SectionName, "LAN포트 " & lnPortIndex & "번 끊기에 성공하였습니다.")

            Return True

        Catch ex As Exception
            gf_Log_Keep(SectionName, "LAN포트 " & lnPortIndex & "번 끊기에 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")

            Return False
        End Try
    End Function


    ''' <summary>
    ''' Poll with SelectRead waits 1000 microseconds and returns True when data is readable or the
    ''' peer has closed. For example, after the peer closes, Poll is True and Available is 0, so the
    ''' result is False. When bytes are waiting, Available is above 0, so the result is True.
    ''' </summary>
    Private Function SocketStatus() As Boolean
        Try
            If LanSocket Is Nothing Then Return False
            If LanSocket.Connected Then
                '소켓 연결상태 확인 Connected와 Send 확인
                If LanSocket.Client.Available = 0 And LanSocket.Client.Poll(1000, SelectMode.SelectRead) Then
                    Return False
                Else
                    Return True
                End If
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Public check used by callers and on every pass of the receive loop. Any failure is reported
    ''' as False.
    ''' </summary>
    Public Function PortStatus() As Boolean
        Try
            Return SocketStatus()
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
                gf_Log_Keep(SectionName, "LAN포트 " & lnPortIndex & "번 문자 송신에 실패하였습니다.")
                Return False
            End If

            ' Text is converted with Encoding.Default, so non-ASCII characters follow the
            ' platform's default encoding.
            abData = Encoding.Default.GetBytes(asText)

            ' Write can block for up to the 6 s SendTimeout. If it times out, the exception is
            ' logged and False is returned.
            LanStream.Write(abData, 0, abData.Length)
            LanStream.Flush()

            gf_Log_Keep(SectionName, "LAN포트 " & lnPortIndex & "번 문자 송신 : " & asText)
            Return True

        Catch ex As Exception
            gf_Log_Keep(SectionName, "LAN포트 " & lnPortIndex & "번 문자 송신에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try
    End Function

    '--------------------------------------------------
    ' 문자열 전송. 
    '--------------------------------------------------
    Public Function DataSend(ByVal abBuf() As Byte) As Boolean
        Try
            If lbPortOpen = False Then
                gf_Log_Keep(SectionName, "LAN포트 " & lnPortIndex & "번 송신에 실패하였습니다.")
                Return False
            End If

            Dim lnLop As Integer = 0
            Dim lsMsg As String = String.Empty          ' Hex 문자열.(전송로그용)
            ' Example: bytes {&H2, &H41, &H3} produce "02 41 03 ", because Right("00" & Hex(2), 2)
            ' gives "02". An empty array skips the loop, since UBound is -1.
            lsTXData = String.Empty

            ' HEX 전환.
            For lnLop = 0 To UBound(abBuf)
                lsMsg = Right("00" & Hex(abBuf(lnLop)), 2) & Space(1)
                lsTXData &= lsMsg
            Next

            LanStream.Write(abBuf, 0, abBuf.Length)
            LanStream.Flush()

            gf_Log_Keep(SectionName, "LAN포트 " & lnPortIndex & "번 송신 : " & lsTXData)
            Return True


        Catch ex As Exception
            gf_Log_Keep(SectionName, "LAN포트 " & lnPortIndex & "번 송신에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try
    End Function

    '--------------------------------------------------
    ' 문자 수신.
    '--------------------------------------------------
    Private Sub DataReceived()
        ' Runs until PortClose aborts the thread. When the status check fails, a pass skips the
        ' read and starts again at once, and any exception on a pass is swallowed.
        Do
            Try
                If PortStatus() = False Then
                    Continue Do
                End If

                Dim lnLop As Integer = 0
                ' Reads at most 255 bytes per pass. Longer frames are completed over later passes
                ' through lsRXData.
                Dim abBuf(254) As Byte         ' Read Buffer.
                Dim lsTmpData As String = String.Empty

                ' Blocks until data arrives or the one-minute ReceiveTimeout passes. A return of 0
                ' means the peer closed, and the loop below then does nothing.
                Dim lnReadSize As Integer = LanStream.Read(abBuf, 0, abBuf.Length)
                LanStream.Flush()

                For lnLop = 0 To lnReadSize - 1
                    lsTmpData = Right("00" & Hex(abBuf(lnLop)), 2) & Space(1)
                    lsRXData &= lsTmpData

                    ' Trim removes the trailing space before comparing. Example: bytes 02 41 42 03
                    ' reset the buffer to "02 " and then send "02 41 42 03 " to DataEvent.
                    ' lsRXData is not cleared after a 03, so bytes that arrive before the next 02
                    ' are appended to the old frame.
                    Select Case Trim(lsTmpData)
                        '#02 문자를 수신하면 다음 데이터를 수신하러 가고, #03 문자를 수신하면 lsComData 변수에 
                        '문자열 정보를 담아준 후 메세지 박스에 수신한 데이터를 표출
                        Case "02"
                            lsRXData = String.Empty
                            lsRXData &= lsTmpData
                        Case "03"           'ETX : 마지막
                            Dim handler As New DataReceiveDelegate(AddressOf DataEvent)
                            ' Called on the receive thread, so the text box is updated through
                            ' Invoke, which waits for DataEvent to finish. Errors here, including
                            ' an unset TxtBox, are logged and the rest of the bytes are read on.
                            Try
                                loTxtBox.Invoke(handler, lsRXData)
                            Catch ex As Exception
                                gf_Log_Keep(SectionName, "LAN포트 " & lnPortIndex & "번 수신에 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
                            End Try
                    End Select
                Next

            Catch ex As Exception
            End Try
        Loop
    End Sub
    ''' <summary>
    ''' Runs on the UI thread through Invoke. It logs the frame and replaces the text box contents
    ''' with it.
    ''' </summary>
    Private Sub DataEvent(ByVal asRXData As String)
        gf_Log_Keep(SectionName, "LAN포트 " & lnPortIndex & "번 수신 : " & asRXData)
        With loTxtBox
            .Clear()
            .Text = asRXData
        End With
    End Sub
End Class
