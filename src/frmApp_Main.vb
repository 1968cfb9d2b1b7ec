''' <summary>
''' Runs the main window of a vehicle gate: on load it creates the log, encryption, USB key,
''' database, image, gate, sign, camera, recognition engine, COM port and LAN port objects, and on
''' first activation Form_Start opens them and starts the timers. Eight WinForms timers drive the
''' cycle: a clock, a 10 s status query that arms a 3 s one-shot alive check, a 10 min garbage
''' collection, a 700 ms startup gain routine, a 5 min luma grab and a one-shot sign restore. Device
''' replies arrive as text written into text boxes, whose TextChanged handlers wait for a frame end,
''' pass the frame to a protocol parser and clear the box. A camera SAVE result runs OCR and then
''' lf_Access_Data, which classifies the plate, records it, lets f_Access_Gate decide the barrier
''' and f_Access_Display drive the sign, and forwards the record to the hosts.
''' </summary>
Public Class frmApp_Main
    ''' <summary>
    ''' Set in Form_Load to the upper-cased form name and passed as the section to every gf_Log_keep
    ''' call in this class, so it must be assigned before the first log line.
    ''' </summary>
    Private SectionName As String = String.Empty
    ''' <summary>
    ''' Becomes True on the first Activated event, so the database open and Form_Start run once and
    ''' not each time the window regains focus.
    ''' </summary>
    Private lbShow As Boolean = False
    Private lbLoad As Boolean = False

    ''' <summary>
    ''' Started in Form_Load at 1000 ms and not stopped by Form_Stop, so the clock label keeps
    ''' running while the system is halted.
    ''' </summary>
    Public WithEvents FormTimer As System.Windows.Forms.Timer
    ''' <summary>
    ''' Every 10 s sends IOB and LED status queries and rearms AliveTimer; Alive_Timer also reads
    ''' its Enabled state to decide whether to reopen the database and camera, which Form_Stop turns
    ''' off by stopping it.
    ''' </summary>
    Public WithEvents CheckTimer As System.Windows.Forms.Timer
    ''' <summary>
    ''' One-shot: Alive_Timer stops it on entry, so it fires once, 3 s after each Check_Timer call
    ''' rearms it.
    ''' </summary>
    Public WithEvents AliveTimer As System.Windows.Forms.Timer
    ''' <summary>
    ''' Forces a garbage collection every 10 minutes once Form_Start has started it.
    ''' </summary>
    Public WithEvents GCTimer As System.Windows.Forms.Timer
    ''' <summary>
    ''' Ticks every 700 ms through the GainCount sequence in Camera_Timer and stops itself when the
    ''' count reaches 11.
    ''' </summary>
    Public WithEvents CameraTimer As System.Windows.Forms.Timer
    ''' <summary>
    ''' Created stopped; while running, each 1 s tick requests a SAVE grab through Aging_Timer.
    ''' </summary>
    Public WithEvents AgingTimer As System.Windows.Forms.Timer
    ''' <summary>
    ''' Requests a luma grab every 5 minutes; restarted after every captured vehicle in gain modes 1
    ''' and 2, so it counts from the last vehicle, and kept stopped in mode 3.
    ''' </summary>
    Public WithEvents AutoGainTimer As System.Windows.Forms.Timer
    ''' <summary>
    ''' One-shot restarted by f_Access_Display; when it fires, Display_Timer puts the sign back to
    ''' its standing content and stops it.
    ''' </summary>
    Public WithEvents DisplayTimer As System.Windows.Forms.Timer

    ''' <summary>
    ''' 폼화면을 로드합니다.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SectionName = UCase(Me.Name)

        ' Log, AES and USB-lock setup run before the Try, so an exception here is not written by
        ' this handler and leaves Form_Load; the log must exist before the first gf_Log_keep call
        ' below.
        Call gf_Log_Create()
        Call gf_Aes_Create()
        Call gf_USBLOCK_Create()
        ' Runs once at load; later, txtCamera_TextChanged refuses recognition while USB_LOCK_Use
        ' is True and USB_LOCK_Flag is False.
        Call gf_USBLOCK_Check()

        Try
            Call gf_Log_keep(SectionName, "============================================================================================")
            Call gf_Log_keep(SectionName, "시스템 로드를 실행하였습니다.")
            Call gf_Log_keep(SectionName, "============================================================================================")

            ' Only objects are created here; the database, camera and ports are opened by
            ' Form_Start after the window is first activated, and Form_Closing disposes them in
            ' this same order.
            Call gf_App_Create()

            Call gf_Code_Create()
            Call gf_Database_Create()

            Call gf_Image_Create()
            Call gf_Gate_Create()

            Call gf_Display_Create()

            Call gf_Camera_Create()

            Call gf_Engine_Create()

            ' Two COM ports: IOB receives gate, loop and status commands, and LED receives the
            ' sign's status, power and display commands.
            Call gf_ComPort_Create(XCons.enmSerialList_ComPort.IOB)
            Call gf_ComPort_Create(XCons.enmSerialList_ComPort.LED)

            ' Three LAN ports: Host1 and Host2 receive each plate record from lf_Access_Data, and
            ' the IOB link's state is drawn in Alive_Timer.
            Call gf_LanPort_Create(XCons.enmSerialList_LanPort.Host1)
            Call gf_LanPort_Create(XCons.enmSerialList_LanPort.Host2)
            Call gf_LanPort_Create(XCons.enmSerialList_LanPort.IOB)

            ' Form_Reset calls this again, so changed gate, mode or open-policy names reach the
            ' title without a restart.
            Call Form_Title()

            ' Only FormTimer starts here; the others are created stopped and Form_Start starts the
            ' ones it needs, so nothing polls a device before it is opened.
            FormTimer = New System.Windows.Forms.Timer : FormTimer.Interval = 1000 : FormTimer.Start()
            CheckTimer = New System.Windows.Forms.Timer : CheckTimer.Interval = 1000 * 10 : CheckTimer.Stop()
            AliveTimer = New System.Windows.Forms.Timer : AliveTimer.Interval = 1000 * 3 : AliveTimer.Stop()
            GCTimer = New System.Windows.Forms.Timer : GCTimer.Interval = 1000 * 60 * 10 : GCTimer.Stop()
            CameraTimer = New System.Windows.Forms.Timer : CameraTimer.Interval = 700 : CameraTimer.Stop()
            AgingTimer = New System.Windows.Forms.Timer : AgingTimer.Interval = 1000 * 1 : AgingTimer.Stop()
            AutoGainTimer = New System.Windows.Forms.Timer : AutoGainTimer.Interval = 1000 * 60 * 5 : AutoGainTimer.Stop()
            ' IIf evaluates both branches and returns an Object that is converted to the Integer
            ' Interval: a show time of 5 gives 5000 ms, while 0 or a negative value falls back to
            ' 8000 ms.
            DisplayTimer = New System.Windows.Forms.Timer : DisplayTimer.Interval = IIf(gnLEDShowTime > 0, (gnLEDShowTime * 1000), 8000) : DisplayTimer.Stop()

            Call gf_Log_keep(SectionName, "시스템 로드에 성공하였습니다.")
        Catch ex As Exception
            ' A failure anywhere in the Try skips the remaining creation steps and the timer
            ' setup, but the form still loads; the cause is only logged.
            Call gf_Log_keep(SectionName, "시스템 로드에 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
        End Try
    End Sub

    ''' <summary>
    ''' 폼화면이 닫기합니다.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            Call gf_Log_keep(SectionName, "============================================================================================")
            Call gf_Log_keep(SectionName, "시스템 닫기를 시도하였습니다.")
            Call gf_Log_keep(SectionName, "============================================================================================")

            ' The exit dialog is shown modally and centred: Left = Me.Left + Me.Width / 2 − its
            ' Width / 2, e.g. 0 + 960 − 200 = 760 for a 1920-wide main window and a 400-wide
            ' dialog; gbAppExit is read after it closes.
            With frmApp_Exit
                .Left = Me.Left + (Me.Width / 2) - (.Width / 2)
                .Top = Me.Top + (Me.Height / 2) - (.Height / 2)
                .ShowDialog()

                ' Cancelling keeps the window open and skips every dispose call below, so all
                ' devices and timers keep running.
                If gbAppExit = False Then
                    e.Cancel = True
                    Call gf_Log_keep(SectionName, "시스템 닫기를 취소하였습니다.")
                    Exit Sub
                End If
            End With

            Call gf_Log_keep(SectionName, "============================================================================================")
            Call gf_Log_keep(SectionName, "시스템 닫기를 실행하였습니다.")
            Call gf_Log_keep(SectionName, "============================================================================================")

            ' Form_Stop is not called on this path, so the camera, ports and database reach their
            ' Dispose routines in whatever state they were left; disposal follows the creation
            ' order of Form_Load.
            Call gf_Aes_Dispose()
            Call gf_USBLOCK_Dispose()
            Call gf_App_Dispose()

            Call gf_Code_Dispose()
            Call gf_Database_Dispose()

            Call gf_Image_Dispose()
            Call gf_Gate_Dispose()

            Call gf_Display_Dispose()

            Call gf_Camera_Dispose()

            Call gf_Engine_Dispose()

            Call gf_ComPort_Dispose(XCons.enmSerialList_ComPort.IOB)
            Call gf_ComPort_Dispose(XCons.enmSerialList_ComPort.LED)

            Call gf_LanPort_Dispose(XCons.enmSerialList_LanPort.Host1)
            Call gf_LanPort_Dispose(XCons.enmSerialList_LanPort.Host2)
            Call gf_LanPort_Dispose(XCons.enmSerialList_LanPort.IOB)

            ' Disposing the timers also stops them; if an earlier dispose throws, these lines are
            ' skipped, but the form still closes because e.Cancel stays False.
            FormTimer.Dispose()
            CheckTimer.Dispose()
            AliveTimer.Dispose()
            GCTimer.Dispose()
            CameraTimer.Dispose()
            AgingTimer.Dispose()
            AutoGainTimer.Dispose()
            DisplayTimer.Dispose()

            Call GC.Collect()

            Call gf_Log_keep(SectionName, "시스템 닫기에 성공하였습니다.")
        Catch ex As Exception
            Call gf_Log_keep(SectionName, "시스템 닫기에 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
        End Try
    End Sub

    ''' <summary>
    ''' 폼화면이 활성화됩니다.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Activated fires again whenever the window regains focus, for example after one of the
        ' child windows closes; the flag limits the start sequence to the first time.
        If lbShow = False Then
            lbShow = True

            Try
                Call gf_Log_keep(SectionName, "============================================================================================")
                Call gf_Log_keep(SectionName, "시스템 활성화를 실행하였습니다.")
                Call gf_Log_keep(SectionName, "============================================================================================")

                Call gf_Database_Open()
                Call gf_Log_keep(SectionName, "시스템 활성화에 성공하였습니다.")
            Catch ex As Exception
                Call gf_Log_keep(SectionName, "시스템 활성화에 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
            Finally
                ' Form_Start runs from Finally, so devices and timers start even when opening the
                ' database throws.
                Call Form_Start()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' 폼화면의 타이틀을 리셋합니다.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Form_Title()
        Try
            ' Me.Text is the description, one space and the version; labTitle appends the gate,
            ' mode and open-policy names in brackets. Any exception is ignored without a log
            ' entry.
            Me.Text = gsAppDesc & Space(1) & gsAppVers
            labTitle.Text = Me.Text & " - [" & gsGateName & "]" & Space(1) & "[" & gsGateModeName & "]" & Space(1) & "[" & gsGateOpenName & "]"
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' 폼화면의 시작합니다.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Form_Start()
        Try
            Call gf_Log_keep(SectionName, "============================================================================================")
            Call gf_Log_keep(SectionName, "시스템 시작을 실행하였습니다.")
            Call gf_Log_keep(SectionName, "============================================================================================")

            ' Device code and name are both taken from entry 1 of gsCodeDevices, through
            ' gf_Str_StrToCode and gf_Str_StrToDesc respectively.
            gsDeviceCode = gf_Str_StrToCode(gsCodeDevices(1))
            gsDeviceName = gf_Str_StrToDesc(gsCodeDevices(1))

            ' Opening the database here as well as in Form_Activated means a Form_Start called
            ' after Form_Stop, which closed it, reopens it.
            Call gf_Database_Open()

            ' Camera start order: open, begin capture, apply gain, then start the trigger last.
            ' Form_Reset and Alive_Timer repeat the same steps, so a change here should be
            ' mirrored there.
            Call CameraPort.CameraOpen()
            Call CameraPort.CameraCapture()

            ' Gain modes 1 and 2 both restart AutoGainTimer for periodic luma grabs and apply
            ' gf_Camera_ManualRaw once; mode 3 keeps the timer stopped and applies no raw gain.
            Select Case CameraPort.GainMode
                Case 1
                    AutoGainTimer.Stop() : AutoGainTimer.Start()
                Case 2
                    AutoGainTimer.Stop() : AutoGainTimer.Start()
                Case 3
                    AutoGainTimer.Stop()
            End Select

            Select Case CameraPort.GainMode
                Case 1
                    Call gf_Camera_ManualRaw()
                Case 2
                    Call gf_Camera_ManualRaw()
                Case 3
            End Select

            Call CameraPort.CameraTriggerStart()

            Call ComPort(XCons.enmSerialList_ComPort.IOB).PortOpen()
            Call ComPort(XCons.enmSerialList_ComPort.LED).PortOpen()

            Call LanPort(XCons.enmSerialList_LanPort.Host1).PortOpen()
            Call LanPort(XCons.enmSerialList_LanPort.Host2).PortOpen()
            Call LanPort(XCons.enmSerialList_LanPort.IOB).PortOpen()

            ' First status query on the IOB port; later ones come from Check_Timer every 10 s.
            Call gf_EPLSCIO_TX_Status(XCons.enmSerialList_ComPort.IOB)

            ' The LED sign gets a status query, power-on and settings in that order, then
            ' gf_Display_Keep puts up its standing content; Form_Stop sends the matching
            ' power-off.
            Call gf_EPLSLED_TX_Status(XCons.enmSerialList_ComPort.LED)
            Call gf_EPLSLED_TX_PowerOn(XCons.enmSerialList_ComPort.LED)
            Call gf_EPLSLED_TX_Setting(XCons.enmSerialList_ComPort.LED)

            Call gf_Display_Keep()

            ' CheckTimer starts polling; AliveTimer stays stopped because Check_Timer arms it
            ' after each status query.
            CheckTimer.Stop() : CheckTimer.Start()
            AliveTimer.Stop()
            GCTimer.Stop() : GCTimer.Start()

            ' The startup gain routine runs only when gbAppSet is False; the same flag suppresses
            ' the status and alive checks in Check_Timer and Alive_Timer.
            If gbAppSet = False Then
                CameraTimer.Stop()
                CameraTimer.Start()
            End If

            AgingTimer.Stop()
            ' Any GainMode other than 3, including values outside 1 to 3 that the Select blocks
            ' above ignore, restarts AutoGainTimer here.
            If CameraPort.GainMode <> 3 Then AutoGainTimer.Stop() : AutoGainTimer.Start()
            DisplayTimer.Stop()

            ' Runs the first status check now instead of waiting 10 s for the first tick; that
            ' call also arms the first alive check 3 s later.
            Call Check_Timer(Nothing, EventArgs.Empty)

        Catch ex As Exception
            ' A failure skips every later step, so the devices after it stay closed and the timers
            ' unstarted until Form_Reset or another Form_Start.
            Call gf_Log_keep(SectionName, "시스템 시작에 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
        End Try

    End Sub

    ''' <summary>
    ''' 폼화면을 중지합니다.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Form_Stop()
        Try
            Call gf_Log_keep(SectionName, "============================================================================================")
            Call gf_Log_keep(SectionName, "시스템 정지를 실행하였습니다.")
            Call gf_Log_keep(SectionName, "============================================================================================")

            ' Teardown order: database, camera with its trigger stopped before closing, sign
            ' power-off, then the ports and timers.
            Call gf_Database_Close()

            Call CameraPort.CameraTriggerStop()
            Call CameraPort.CameraClose()

            ' The power-off command is addressed to the LED port, so it goes out before that port
            ' is closed below.
            Call gf_EPLSLED_TX_PowerOff(XCons.enmSerialList_ComPort.LED)

            Call ComPort(XCons.enmSerialList_ComPort.IOB).PortClose()
            Call ComPort(XCons.enmSerialList_ComPort.LED).PortClose()

            Call LanPort(XCons.enmSerialList_LanPort.Host1).PortClose()
            Call LanPort(XCons.enmSerialList_LanPort.Host2).PortClose()
            Call LanPort(XCons.enmSerialList_LanPort.IOB).PortClose()

            CheckTimer.Stop()
            AliveTimer.Stop()
            GCTimer.Stop()
            CameraTimer.Stop()
            AgingTimer.Stop()
            AutoGainTimer.Stop()
            DisplayTimer.Stop()

            ' Runs one alive check at once so the status icons follow the closed links; with
            ' CheckTimer stopped it reopens nothing, and it does nothing while gbAppSet is True.
            ' FormTimer keeps the clock running.
            Call Alive_Timer(Nothing, EventArgs.Empty)

        Catch ex As Exception
            Call gf_Log_keep(SectionName, "시스템 정지에 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
        End Try
    End Sub

    ''' <summary>
    ''' 폼화면을 리셋합니다.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Form_Reset()
        Try
            Call gf_Log_keep(SectionName, "============================================================================================")
            Call gf_Log_keep(SectionName, "시스템 초기화를 실행하였습니다.")
            Call gf_Log_keep(SectionName, "============================================================================================")

            ' Every link is closed and reopened in turn; unlike Form_Start, no LED power-on or
            ' settings command is sent, and GCTimer and CameraTimer are left as they were.
            Call Form_Title()

            Call gf_Database_Close()
            Call gf_Database_Open()

            Call ComPort(XCons.enmSerialList_ComPort.IOB).PortClose()
            Call ComPort(XCons.enmSerialList_ComPort.LED).PortClose()

            Call ComPort(XCons.enmSerialList_ComPort.IOB).PortOpen()
            Call ComPort(XCons.enmSerialList_ComPort.LED).PortOpen()

            Call LanPort(XCons.enmSerialList_LanPort.Host1).PortClose()
            Call LanPort(XCons.enmSerialList_LanPort.Host2).PortClose()
            Call LanPort(XCons.enmSerialList_LanPort.IOB).PortClose()

            Call LanPort(XCons.enmSerialList_LanPort.Host1).PortOpen()
            Call LanPort(XCons.enmSerialList_LanPort.Host2).PortOpen()
            Call LanPort(XCons.enmSerialList_LanPort.IOB).PortOpen()

            Call gf_Display_Keep()

            Call CameraPort.CameraTriggerStop()
            Call CameraPort.CameraClose()
            Call CameraPort.CameraOpen()
            Call CameraPort.CameraCapture()

            Select Case CameraPort.GainMode
                Case 1
                    AutoGainTimer.Stop() : AutoGainTimer.Start()
                Case 2
                    AutoGainTimer.Stop() : AutoGainTimer.Start()
                Case 3
                    AutoGainTimer.Stop()
            End Select

            Select Case CameraPort.GainMode
                Case 1
                    Call gf_Camera_ManualRaw()
                Case 2
                    Call gf_Camera_ManualRaw()
                Case 3
            End Select

            Call CameraPort.CameraTriggerStart()

            ' Camera labels are refreshed from the reopened camera: luma, raw gain, raw exposure
            ' and weather description.
            labLuma.Text = "명암 : " & CameraPort.Luma.ToString
            labGainRaw.Text = "밝기 : " & CameraPort.GainRaw.ToString
            labExposureTimeRaw.Text = "셔터 : " & CameraPort.ExposureTimeRaw.ToString
            labWeather.Text = "날씨 : " & CameraPort.WeatherDesc

            ' Restarts the 10 s cycle and runs one check at once, as Form_Start does, which rearms
            ' the alive check 3 s later.
            CheckTimer.Stop()
            CheckTimer.Start()
            AliveTimer.Stop()

            Call Check_Timer(Nothing, EventArgs.Empty)

        Catch ex As Exception
            Call gf_Log_keep(SectionName, "시스템 초기화에 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
        End Try
    End Sub

    ''' <summary>
    ''' 폼화면 타이머가 작동됩니다.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form_Timer(ByVal sender As Object, ByVal e As System.EventArgs) Handles FormTimer.Tick
        Try
            ' Clock label in 24-hour year-month-day hour:minute:second form, updated every second.
            labTimer.Text = Format(Now, "yyyy-MM-dd HH:mm:ss")
        Catch ex As Exception
            Call gf_Log_keep(SectionName, "폼화면 타이머 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
        End Try
    End Sub

    ''' <summary>
    ''' 폼화면 점검합니다.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Check_Timer(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckTimer.Tick
        ' Skipped entirely while gbAppSet is True, which leaves AliveTimer unarmed, so no alive
        ' checks or reconnects happen either.
        If gbAppSet = False Then
            Try
                Call gf_Log_keep(SectionName, "폼체크 타이머 실행하였습니다.")

                ' The status requests go out first; their replies arrive through the text-box
                ' handlers, and the alive check reads the link states 3 s after this.
                Call gf_EPLSCIO_TX_Status(XCons.enmSerialList_ComPort.IOB)
                Call gf_EPLSLED_TX_Status(XCons.enmSerialList_ComPort.LED)

                AliveTimer.Stop()
                AliveTimer.Start()

                Call gf_Log_keep(SectionName, "폼체크 타이머 성공하였습니다.")
            Catch ex As Exception
                Call gf_Log_keep(SectionName, "폼체크 타이머 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' 폼화면 상태를 점검합니다.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Alive_Timer(ByVal sender As Object, ByVal e As System.EventArgs) Handles AliveTimer.Tick
        ' Stopping first makes this a single run per CheckTimer cycle; it also runs when called
        ' directly from Form_Stop.
        AliveTimer.Stop()

        If gbAppSet = False Then
            Try
                Call gf_Log_keep(SectionName, "폼상태 타이머 실행하였습니다.")

                ' picIco4 supplies the image for a working link and picIco5 the image for a failed
                ' one. A failed database check also tries to reopen the database, unless Form_Stop
                ' has stopped CheckTimer.
                If gf_Database_Check() = True Then
                    picDB.Image = picIco4.Image
                Else
                    picDB.Image = picIco5.Image
                    If CheckTimer.Enabled Then Call gf_Database_Open()
                End If

                ' Each COM port's state is drawn onto its own icon box.
                Call gf_ComPort_SetAlive(XCons.enmSerialList_ComPort.IOB, picIOB)
                Call gf_ComPort_SetAlive(XCons.enmSerialList_ComPort.LED, picLED)

                ' When the IOB LAN port check returns True, that link's state is drawn onto both
                ' picIOB and picLED, replacing what the two COM port calls just set.
                If gf_LanPort_NullCheck(XCons.enmSerialList_LanPort.IOB) = True Then
                    Call gf_LanPort_SetAlive(XCons.enmSerialList_LanPort.IOB, picIOB, True)
                    Call gf_LanPort_SetAlive(XCons.enmSerialList_LanPort.IOB, picLED, True)
                End If

                ' The host links' icons are drawn with False as the last argument, unlike the IOB
                ' pair above.
                Call gf_LanPort_SetAlive(XCons.enmSerialList_LanPort.Host1, picHost1, False)
                Call gf_LanPort_SetAlive(XCons.enmSerialList_LanPort.Host2, picHost2, False)

                ' A working camera gets the working icon; a failed one gets the failed icon, and
                ' is fully restarted with the Form_Start sequence only while CheckTimer is
                ' running, so nothing reopens after Form_Stop.
                If CameraPort.CameraStatus() = True Then
                    picCAM.Image = picIco4.Image
                ElseIf CheckTimer.Enabled = False Then
                    picCAM.Image = picIco5.Image
                Else
                    picCAM.Image = picIco5.Image

                    Call CameraPort.CameraTriggerStop()
                    Call CameraPort.CameraClose()
                    Call CameraPort.CameraOpen()
                    Call CameraPort.CameraCapture()

                    Select Case CameraPort.GainMode
                        Case 1
                            AutoGainTimer.Stop() : AutoGainTimer.Start()
                        Case 2
                            AutoGainTimer.Stop() : AutoGainTimer.Start()
                        Case 3
                            AutoGainTimer.Stop()
                    End Select

                    Select Case CameraPort.GainMode
                        Case 1
                            Call gf_Camera_ManualRaw()
                        Case 2
                            Call gf_Camera_ManualRaw()
                        Case 3
                    End Select

                    Call CameraPort.CameraTriggerStart()
                End If

                ' Camera labels are refreshed on every alive check, including right after a
                ' restart.
                labLuma.Text = "명암 : " & CameraPort.Luma.ToString
                labGainRaw.Text = "밝기 : " & CameraPort.GainRaw.ToString
                labExposureTimeRaw.Text = "셔터 : " & CameraPort.ExposureTimeRaw.ToString
                labWeather.Text = "날씨 : " & CameraPort.WeatherDesc

                Call gf_Log_keep(SectionName, "폼상태 타이머 성공하였습니다.")
            Catch ex As Exception
                Call gf_Log_keep(SectionName, "폼상태 타이머 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' 폼화면 가비지를 수집합니다.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub GCTimer_Timer(ByVal sender As Object, ByVal e As System.EventArgs) Handles GCTimer.Tick
        Try
            Call gf_Log_keep(SectionName, "가비지 타이머 실행하였습니다.")

            ' Full collection every 10 minutes; unlike the status checks it runs whatever gbAppSet
            ' is.
            Call GC.Collect()

            Call gf_Log_keep(SectionName, "가비지 타이머 성공하였습니다.")
        Catch ex As Exception
            Call gf_Log_keep(SectionName, "가비지 타이머 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
        End Try
    End Sub

    ''' <summary>
    ''' 폼화면 카메라를 작동합니다.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Camera_Timer(ByVal sender As Object, ByVal e As System.EventArgs) Handles CameraTimer.Tick
        Try
            ' GainCount is kept on CameraPort and reset only when the count reaches 11 here, so
            ' the sequence runs from whatever value it holds when the timer starts.
            CameraPort.GainCount += 1

            ' At 700 ms per tick from a count of 0: tick 1 (0.7 s) shows the camera-loading
            ' window, ticks 2 to 4 do nothing, ticks 5 to 10 (3.5 s to 7.0 s) send six luma grabs,
            ' and tick 11 (7.7 s) resets the count, stops the timer and closes the window.
            Select Case CameraPort.GainCount
                Case 1
                    ' Shown modeless and centred over this form; if already visible it is only
                    ' focused.
                    With frmCamera_Load
                        .Left = Me.Left + (Me.Width / 2) - (.Width / 2)
                        .Top = Me.Top + (Me.Height / 2) - (.Height / 2)

                        If .Visible = False Then
                            .Show(Me)
                        Else
                            .Focus()
                        End If
                    End With

                ' Reuses the button handler, which sets Grab to LUMA and sends a loop command on
                ' the IOB port.
                Case 5 To 10
                    Call cmdGainCheck_Click(Nothing, EventArgs.Empty)

                ' Counting up from 0, the range is entered at 11, which ends the routine.
                Case 11 To 20
                    CameraPort.GainCount = 0
                    CameraTimer.Stop()

                    With frmCamera_Load
                        If .Visible = True Then .Close()
                    End With
            End Select
        Catch ex As Exception
            Call gf_Log_keep(SectionName, "카메라 타이머 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
        End Try
    End Sub

    ''' <summary>
    ''' 폼화면 에이징을 수행합니다.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Aging_Timer(ByVal sender As Object, ByVal e As System.EventArgs) Handles AgingTimer.Tick
        If gbAppSet = False Then
            Try
                Call gf_Log_keep(SectionName, "에이징 타이머 실행하였습니다.")

                ' CameraPort.Grab is later passed to lf_Access_Data by the SAVE branch of
                ' txtCamera_TextChanged, and any value but SHOW there saves the record and runs
                ' the barrier, sign and host steps.
                CameraPort.Grab = "SAVE"
                Call gf_EPLSCIO_TX_Loop(XCons.enmSerialList_ComPort.IOB, 1, 0)

                Call gf_Log_keep(SectionName, "에이징 타이머 성공하였습니다.")
            Catch ex As Exception
                Call gf_Log_keep(SectionName, "에이징 타이머 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' 폼화면 자동밝기를 수행합니다.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub AutoGain_Timer(ByVal sender As Object, ByVal e As System.EventArgs) Handles AutoGainTimer.Tick
        Try
            Call gf_Log_keep(SectionName, "자동 밝기 타이머 실행하였습니다.")

            ' Same request as cmdGainCheck_Click: Grab becomes LUMA, then a loop command goes out
            ' on IOB; unlike Aging_Timer it is not gated by gbAppSet.
            CameraPort.Grab = "LUMA"
            Call gf_EPLSCIO_TX_Loop(XCons.enmSerialList_ComPort.IOB, 1, 0)

            Call gf_Log_keep(SectionName, "자동 밝기 타이머 성공하였습니다.")
        Catch ex As Exception
            Call gf_Log_keep(SectionName, "자동 밝기 타이머 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
        End Try
    End Sub

    ''' <summary>
    ''' 폼화면 전광판을 수행합니다.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Display_Timer(ByVal sender As Object, ByVal e As System.EventArgs) Handles DisplayTimer.Tick
        Try
            Call gf_Log_keep(SectionName, "전광판 타이머 실행하였습니다.")

            ' Restores the standing sign content after the vehicle message has shown for its
            ' interval, then stops, so each f_Access_Display call gives one timed message.
            Call gf_Display_Keep()
            DisplayTimer.Stop()

            Call gf_Log_keep(SectionName, "전광판 타이머 성공하였습니다.")
        Catch ex As Exception
            Call gf_Log_keep(SectionName, "전광판 타이머 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
        End Try
    End Sub

    ''' <summary>
    ''' 폼화면을 잠금을 실행합니다.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLock.Click
        ' The lock window is shown modeless and centred, without the visibility check used for the
        ' management windows.
        With frmApp_Lock
            .Left = Me.Left + (Me.Width / 2) - (.Width / 2)
            .Top = Me.Top + (Me.Height / 2) - (.Height / 2)
            .Show(Me)
        End With
    End Sub

    ''' <summary>
    ''' 폼화면을 이동시킵니다.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        cmdScreen1.Click, cmdScreen2.Click, cmdScreen3.Click, cmdScreen4.Click
        ' The last character of the button name is converted to Integer, e.g. cmdScreen3 gives 3;
        ' sender.Name is resolved by late binding, and this conversion sits outside the Try.
        Dim lnIndex As Integer = Microsoft.VisualBasic.Right(sender.Name, 1)

        Try
            ' Buttons 1 to 4 place the window on a 2×2 grid with steps of 960 across and 530 down:
            ' 1 at (0,0), 2 at (960,0), 3 at (0,530), 4 at (960,530); any other digit leaves it in
            ' place.
            Select Case lnIndex
                Case 1
                    Me.Top = 0
                    Me.Left = 0

                Case 2
                    Me.Top = 0
                    Me.Left = 960

                Case 3
                    Me.Top = 530
                    Me.Left = 0

                Case 4
                    Me.Top = 530
                    Me.Left = 960
            End Select
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' 폼화면 엔진을 작동합니다.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdEngine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEngine.Click
        Call gf_Engine_FileOpen()
    End Sub

    ''' <summary>
    ''' 폼화면 로그를 수행합니다.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdLogView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLogView.Click
        Call gf_Log_FoldView()
    End Sub

    ''' <summary>
    ''' 폼화면 마우스 영역 처리합니다.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub picCamera_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picCamera.MouseDown
        Try
            ' Records the drag start in picture coordinates and sets PlateMouseSw, so MouseUp only
            ' acts on a press that began on this picture.
            PlateMouseDw.X = e.X
            PlateMouseDw.Y = e.Y
            PlateMouseSw = True
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' 폼화면 마우스 영역 처리합니다.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub picCamera_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picCamera.MouseUp
        Try
            ' The drawn area is taken only while gbAppLock is True; otherwise the release is
            ' ignored before PlateMouseSw is cleared.
            If gbAppLock = False Then Exit Sub
            If PlateMouseSw = False Then Exit Sub
            PlateMouseSw = False

            PlateMouseUp.X = e.X
            PlateMouseUp.Y = e.Y

            ' Only a drag down and to the right of at least 50 pixels each way is accepted; e.g.
            ' down at (100,80) and up at (140,200) fails the width test because 40 < 50.
            If PlateMouseDw.X > PlateMouseUp.X Then Exit Sub
            If PlateMouseDw.Y > PlateMouseUp.Y Then Exit Sub
            If (PlateMouseUp.X - PlateMouseDw.X) < 50 Then Exit Sub
            If (PlateMouseUp.Y - PlateMouseDw.Y) < 50 Then Exit Sub

            ' A plate image path is needed; the SAVE branch of txtCamera_TextChanged sets it from
            ' the camera.
            If Len(gsPlateFilePath) < 1 Then Exit Sub

            gnPlateRange = 1

            ' Picture coordinates are scaled by 2.25: down (100,80) and up (300,200) give Left
            ' 225, Top 180, Right 675 and Bottom 450. Any exception in this handler is ignored
            ' without a log entry.
            grPlateArea.Left = PlateMouseDw.X * 2.25
            grPlateArea.Top = PlateMouseDw.Y * 2.25
            grPlateArea.Right = PlateMouseUp.X * 2.25
            grPlateArea.Bottom = PlateMouseUp.Y * 2.25

            ' The area is saved through the engine and the current plate file shown again.
            Call gf_Engine_Save()
            Call gf_Engine_FileShow()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' 폼화면 차단기를 엽니다.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdGateUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGateUp.Click
        ' Sends gate-up on the IOB port, blocks the UI thread for 300 ms, then shows the UP
        ' message on the sign.
        Call gf_EPLSCIO_TX_GateUp(XCons.enmSerialList_ComPort.IOB, 2)
        Call System.Threading.Thread.Sleep(300)
        Call gf_Display_Show("UP")
    End Sub

    ''' <summary>
    ''' 폼화면 차단기를 닫습니다.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdGateDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGateDown.Click
        ' Same as cmdGateUp_Click with the gate-down command and the DW sign message.
        Call gf_EPLSCIO_TX_GateDown(XCons.enmSerialList_ComPort.IOB, 2)
        Call System.Threading.Thread.Sleep(300)
        Call gf_Display_Show("DW")
    End Sub

    ''' <summary>
    ''' 폼화면 카메라를 작동합니다.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdLoop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLoop.Click
        ' Manual capture, the same request as an AgingTimer tick but without the gbAppSet check.
        CameraPort.Grab = "SAVE"
        Call gf_EPLSCIO_TX_Loop(XCons.enmSerialList_ComPort.IOB, 1, 0)
    End Sub

    ''' <summary>
    ''' 폼화면 카메라를 조도를 작동합니다.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdGainCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGainCheck.Click
        Try
            Call gf_Log_keep(SectionName, "자동 조도 타이머 실행하였습니다.")

            ' Also called by Camera_Timer on counts 5 to 10 of the startup gain routine.
            CameraPort.Grab = "LUMA"
            Call gf_EPLSCIO_TX_Loop(XCons.enmSerialList_ComPort.IOB, 1, 0)

            Call gf_Log_keep(SectionName, "자동 조도 타이머 성공하였습니다.")
        Catch ex As Exception
            Call gf_Log_keep(SectionName, "자동 조도 타이머 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
        End Try
    End Sub

    ''' <summary>
    ''' 폼화면 정기차를 관리합니다.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdMonthly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMonthly.Click
        ' Each management window is centred only when first shown; if already open it is just
        ' focused and keeps its current position.
        With frmSystem_Monthly
            If .Visible = False Then
                .Left = Me.Left + (Me.Width / 2) - (.Width / 2)
                .Top = Me.Top + (Me.Height / 2) - (.Height / 2)
                .Show(Me)
            Else
                .Focus()
            End If
        End With
    End Sub

    ''' <summary>
    ''' 폼화면 일반차를 관리합니다.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdRetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRetail.Click
        ' Same show-or-focus pattern as cmdMonthly_Click.
        With frmSystem_Retail
            If .Visible = False Then
                .Left = Me.Left + (Me.Width / 2) - (.Width / 2)
                .Top = Me.Top + (Me.Height / 2) - (.Height / 2)
                .Show(Me)
            Else
                .Focus()
            End If
        End With
    End Sub

    ''' <summary>
    ''' 폼화면 입출입를 관리합니다.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHistory.Click
        ' Same show-or-focus pattern as cmdMonthly_Click.
        With frmSystem_History
            If .Visible = False Then
                .Left = Me.Left + (Me.Width / 2) - (.Width / 2)
                .Top = Me.Top + (Me.Height / 2) - (.Height / 2)
                .Show(Me)
            Else
                .Focus()
            End If
        End With
    End Sub

    ''' <summary>
    ''' 폼화면 시스템을 설정합니다.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSettings.Click
        ' Same show-or-focus pattern as cmdMonthly_Click.
        With frmSystem_Settings
            If .Visible = False Then
                .Left = Me.Left + (Me.Width / 2) - (.Width / 2)
                .Top = Me.Top + (Me.Height / 2) - (.Height / 2)
                .Show(Me)
            Else
                .Focus()
            End If
        End With
    End Sub

    ''' <summary>
    ''' 폼화면 시리얼포트의 데이터를 수신합니다.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtComport1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtComport1.TextChanged
        ' Port number 1 is passed to gf_EPLSCIO_RX; text keeps building up in the box until a
        ' complete frame is present.
        Dim lnPortNumber As Integer = 1
        Dim lsRxData As String = sender.Text

        ' Clearing the box at the end raises TextChanged again with empty text, which this length
        ' test ignores.
        If lsRxData.Length >= 1 Then
            Try
                ' Mid(s, Len − 2, 2) reads the two characters before the last one, e.g. characters
                ' 8 and 9 of a 10-character text, which must be 03; otherwise the exit skips the
                ' clear and the partial frame stays in the box. With one or two characters the
                ' start is below 1, Mid throws, and the error is logged and the box cleared.
                If Mid(lsRxData, lsRxData.Length - 2, 2) <> "03" Then Exit Sub

                Call gf_EPLSCIO_RX(lnPortNumber, lsRxData)
            Catch ex As Exception
                Call gf_Log_keep(SectionName, "COM포트 1번 수신중 오류가 발생하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
            End Try

            ' Reached after a frame is passed on or after an error, so the next frame starts from
            ' an empty box.
            sender.Text = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' 폼화면 시리얼포트의 데이터를 수신합니다.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtComport2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtComport2.TextChanged
        Dim lnPortNumber As Integer = 2
        Dim lsRxData As String = sender.Text

        If lsRxData.Length >= 1 Then
            Try
                ' The LED frame end is the five characters before the last, e.g. characters 15 to
                ' 19 of a 20-character text, which must read 10 03 with its space; text of five
                ' characters or fewer makes Mid throw, which is logged and clears the box.
                If Mid(lsRxData, lsRxData.Length - 5, 5) <> "10 03" Then Exit Sub

                Call gf_EPLSLED_RX(lnPortNumber, lsRxData)
            Catch ex As Exception
                Call gf_Log_keep(SectionName, "COM포트 2번 수신중 오류가 발생하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
            End Try

            sender.Text = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' 폼화면 통신포트의 데이터를 수신합니다.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtLanport1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLanport1.TextChanged
        Dim lnPortNumber As Integer = 1
        Dim lsRxData As String = sender.Text

        If lsRxData.Length >= 1 Then
            Try
                ' RXData on LAN port 1 is emptied on every change, before the end test, so it is
                ' cleared even while the frame in the box is still incomplete.
                LanPort(lnPortNumber).RXData = String.Empty

                If Mid(lsRxData, lsRxData.Length - 2, 2) <> "03" Then Exit Sub

                ' Both host LAN ports pass complete frames to gf_EPLSLPR_RX with their own port
                ' number.
                Call gf_EPLSLPR_RX(lnPortNumber, lsRxData)
            Catch ex As Exception
                Call gf_Log_keep(SectionName, "LAN포트 1번 수신중 오류가 발생하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
            End Try

            sender.Text = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' 폼화면 통신포트의 데이터를 수신합니다.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtLanport2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLanport2.TextChanged
        Dim lnPortNumber As Integer = 2
        Dim lsRxData As String = sender.Text

        If lsRxData.Length >= 1 Then
            Try
                ' Same handling as txtLanport1_TextChanged, for LAN port 2.
                LanPort(lnPortNumber).RXData = String.Empty

                If Mid(lsRxData, lsRxData.Length - 2, 2) <> "03" Then Exit Sub

                Call gf_EPLSLPR_RX(lnPortNumber, lsRxData)
            Catch ex As Exception
                Call gf_Log_keep(SectionName, "LAN포트 2번 수신중 오류가 발생하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
            End Try

            sender.Text = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' 폼화면 통신포트의 데이터를 수신합니다.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtLanport3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLanport3.TextChanged
        Dim lnPortNumber As Integer = 3
        Dim lsRxData As String = sender.Text

        If lsRxData.Length >= 1 Then
            Try
                ' Unlike the host ports, LAN port 3 leaves RXData alone and passes complete frames
                ' to gf_EPLSLIO_RX.
                If Mid(lsRxData, lsRxData.Length - 2, 2) <> "03" Then Exit Sub

                Call gf_EPLSLIO_RX(lnPortNumber, lsRxData)
            Catch ex As Exception
                Call gf_Log_keep(SectionName, "LAN포트 3번 수신중 오류가 발생하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
            End Try

            sender.Text = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' 폼화면 카메라 데이터를 수신합니다.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtCamera_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCamera.TextChanged
        Try
            Dim lbReturn As Boolean = False
            Dim lsRxData As String = sender.Text

            ' The box is matched as a whole word; any other text, including the empty string
            ' written by the clears below, falls to Case Else and returns without refreshing the
            ' labels.
            Select Case lsRxData
                ' STOP only clears the box; the labels are still refreshed after the Select.
                Case "STOP"
                    sender.Text = String.Empty

                Case "LUMA"
                    ' Luma is updated first, then gain is adjusted by mode: 1 through
                    ' gf_Camera_AutoRaw, 2 through gf_Camera_ManualRaw, 3 through neither;
                    ' lbReturn keeps the result.
                    Call gf_Camera_LumaAuto()

                    If CameraPort.GainMode() = 1 Then lbReturn = gf_Camera_AutoRaw()
                    If CameraPort.GainMode() = 2 Then lbReturn = gf_Camera_ManualRaw()

                    sender.Text = String.Empty

                Case "SAVE"
                    ' With USB_LOCK_Use True and USB_LOCK_Flag False, recognition is refused; the
                    ' exit skips the clear, so the box still reads SAVE.
                    If (USB_LOCK_Use = True) And (USB_LOCK_Flag = False) Then
                        Call gf_Log_keep(SectionName, "지정된 키락을 꼽으세요. - (주)가나다")
                        Exit Sub
                    End If

                    ' Recognition order: luma update, engine clear, take the capture path from
                    ' CameraPort, OCR, save, show; gsPlateFilePath is set before gf_Engine_FileOCR
                    ' runs.
                    Call gf_Camera_LumaAuto()
                    Call gf_Engine_Clear()

                    gsPlateFilePath = CameraPort.FilePath

                    Call gf_Engine_FileOCR()

                    Call gf_Engine_FileSave()
                    Call gf_Engine_FileShow()

                    gsPlateDesc = ""
                    ' gsPlateDesc is rebuilt from empty for each vehicle: e.g. GainRaw 120 and
                    ' ExposureTimeAbs 3000 give (밝기: 120 / 셔터: 3000) followed by the result,
                    ' timing and size groups, each group ending in one space.
                    gsPlateDesc = gsPlateDesc & "(밝기: " & CameraPort.GainRaw & " / " & "셔터: " & CameraPort.ExposureTimeAbs & ")" & Space(1)
                    gsPlateDesc = gsPlateDesc & "(결과: " & gnPlateResult.ToString & " / " & gsPlateResult.ToString & ")" & Space(1)
                    gsPlateDesc = gsPlateDesc & "(속도: " & gnPlateTime & "ms / " & CameraPort.Watch & "ms)" & Space(1)
                    gsPlateDesc = gsPlateDesc & "(크기: " & gnPlateWidth & " / " & gnPlateHeight & " pixel)" & Space(1)

                    Call gf_Log_keep(SectionName, gsPlateDesc & "(파일: " & gsPlateFilePath & ")")

                    ' The current Grab value is passed through; only SHOW makes lf_Access_Data
                    ' skip saving, the barrier, the sign and the host messages.
                    Call lf_Access_Data(CameraPort.Grab())

                    ' After each vehicle in modes 1 and 2 the 5-minute AutoGainTimer restarts from
                    ' zero and the gain is adjusted from this capture; mode 3 leaves the timer
                    ' alone.
                    If CameraPort.GainMode() = 1 Then : AutoGainTimer.Stop() : AutoGainTimer.Start() : lbReturn = gf_Camera_AutoRaw() : End If
                    If CameraPort.GainMode() = 2 Then : AutoGainTimer.Stop() : AutoGainTimer.Start() : lbReturn = gf_Camera_ManualRaw() : End If

                    sender.Text = String.Empty

                Case Else
                    Exit Sub

            End Select

            ' A True gain result sets Grab to STOP and sends one more loop command on the IOB
            ' port.
            If lbReturn = True Then
                CameraPort.Grab = "STOP"
                Call gf_EPLSCIO_TX_Loop(XCons.enmSerialList_ComPort.IOB, 1, 0)
            End If

            labLuma.Text = "명암 : " & CameraPort.Luma.ToString
            labGainRaw.Text = "밝기 : " & CameraPort.GainRaw.ToString
            labExposureTimeRaw.Text = "셔터 : " & CameraPort.ExposureTimeRaw.ToString
            labWeather.Text = "날씨 : " & CameraPort.WeatherDesc
        Catch ex As Exception
            Call gf_Log_keep(SectionName, "카메라 수신중 오류가 발생하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
        End Try
    End Sub

#Region "입출입 기록"
    ''' <summary>
    ''' 폼화면 입출입 데이터 처리합니다.
    ''' </summary>
    ''' <param name="asArg"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function lf_Access_Data(ByVal asArg As String) As Boolean
        ' Stopping AliveTimer cancels any pending alive check, and restarting CheckTimer pushes
        ' the next status query a full 10 s past this vehicle.
        AliveTimer.Stop()
        CheckTimer.Stop()
        CheckTimer.Start()

        Try
            ' 번호판 상태 FLAG 초기화
            Dim lbPlateCar As Boolean = False
            Dim lbPlateUnread As Boolean = False
            Dim lbPlateMyCar As Boolean = False
            Dim lbPlateLimit As Boolean = False

            Call gf_DB_Un_Car_Clear()
            Call gf_DB_Fix_Car_Clear()
            Call gf_DB_Fix_Car_List_Clear()

            ' 1) 번호판 인식 여부 (0000 = 미인식)
            If gsPlateID = "0000" Then
                ' Plate ID 0000 marks an unread plate; any other ID counts as read. Both flags may
                ' be overridden below.
                lbPlateUnread = True ' 미인식
            Else
                lbPlateCar = True ' 인식 됨
            End If

            ' 2) 정기등록 차량 여부
            If gf_Fix_Car_Find(gsPlateID, gsPlateNo, gnPlateMode) = True Then
                ' A fixed-car match outranks the read or unread result.
                lbPlateMyCar = True ' 정기권
            End If

            ' Indexes 1 to 6 mark each restriction and index 0 is unused; f_Access_Gate reads the
            ' same indexes.
            Dim lbPlateCarLimit(6) As Boolean
            Dim lsPlateCarLimit As String = String.Empty

            ' CInt then ToString drops leading zeros, e.g. gate code 03 becomes 3, the form
            ' searched in DATA_GATE_SEL and sent to the hosts.
            Dim lsIDGateCode As String = CInt(gsGateCode).ToString()

            Dim lsIDWeekName As String = gf_Date_NowWeekName()

            ' 3) 정기차량 제한 (사용정지, 기간초과, 출입문제한, 요일제위반, 통행시간제한)
            If lbPlateMyCar = True Then
                ' The checks run in order 1 to 6 and each failing one overwrites lsPlateCarLimit,
                ' so the last failure names the state: a car both expired and outside its weekdays
                ' is recorded as 요일제위반. DATA_USE must be exactly F for the car to count as active.
                If T_FIX_CAR.DATA_USE <> "F" Then
                    lbPlateLimit = True
                    lbPlateCarLimit(1) = True
                    lsPlateCarLimit = "사용정지"
                End If

                If gf_Date_NowDateCheck(T_FIX_CAR.DATA_START_DAY, T_FIX_CAR.DATA_END_DAY) = False Then
                    lbPlateLimit = True
                    lbPlateCarLimit(2) = True
                    lsPlateCarLimit = "기간초과"
                End If

                If gf_Str_StrToFind(T_FIX_CAR.DATA_GATE_SEL, lsIDGateCode) = False Then
                    lbPlateLimit = True
                    lbPlateCarLimit(3) = True
                    lsPlateCarLimit = "출입문제한"
                End If

                If gf_Str_StrToFind(T_FIX_CAR.DATA_WEEK, lsIDWeekName) = False Then
                    lbPlateLimit = True
                    lbPlateCarLimit(4) = True
                    lsPlateCarLimit = "요일제위반"
                End If

                ' And and AndAlso share precedence and group left to right, so the time window is
                ' checked only when restriction 1 is enabled and the car's DATA_UHD is 4.
                If gsRestrictTime1 = "1" And T_FIX_CAR.DATA_UHD = "4" AndAlso gf_Date_NowTimeCheck(gsRestrictSTime1, gsRestrictETime1) = False Then
                    lbPlateLimit = True
                    lbPlateCarLimit(5) = True
                    lsPlateCarLimit = "통행시간제한(부제4)"
                End If

                ' Same rule for restriction 2 and DATA_UHD 5, with its own time window.
                If gsRestrictTime2 = "1" And T_FIX_CAR.DATA_UHD = "5" AndAlso gf_Date_NowTimeCheck(gsRestrictSTime2, gsRestrictETime2) = False Then
                    lbPlateLimit = True
                    lbPlateCarLimit(6) = True
                    lsPlateCarLimit = "통행시간제한(부제5)"
                End If
            End If

            ' Priority leaves exactly one flag True: a restriction beats a fixed match, which
            ' beats read or unread.
            If lbPlateMyCar = True Then
                lbPlateUnread = False
                lbPlateCar = False
            End If

            If lbPlateLimit = True Then
                lbPlateUnread = False
                lbPlateCar = False
                lbPlateMyCar = False
            End If

            ' 차량 구분 코드
            Dim lsClassID As String = String.Empty
            Dim lsClassName As String = String.Empty

            ' Class IDs: 00 read but unregistered, 01 unread, 02 fixed, 03 restricted; the same
            ' index picks the name from gsCodeClass.
            Select Case True
                Case lbPlateCar
                    lsClassID = "00"
                    lsClassName = gf_Str_StrToDesc(gsCodeClass(0))

                Case lbPlateUnread
                    lsClassID = "01"
                    lsClassName = gf_Str_StrToDesc(gsCodeClass(1))

                Case lbPlateMyCar
                    lsClassID = "02"
                    lsClassName = gf_Str_StrToDesc(gsCodeClass(2))

                Case lbPlateLimit
                    lsClassID = "03"
                    lsClassName = gf_Str_StrToDesc(gsCodeClass(3))
            End Select

            Dim lsIOType As String = String.Empty
            Select Case gsGateTypeCode
                Case "01"
                    lsIOType = "I"
                Case "02"
                    lsIOType = "O"
            End Select

            ' One timestamp is shared by both records and by the host messages.
            Dim lsDvrTime As String = Format(Now, "yyyy-MM-dd HH:mm:ss")

            ' 입출입 상태명
            Dim lsStateName As String = String.Empty

            ' The state text is unregistered, normal, unread, or the last restriction reason found
            ' above.
            Select Case True
                Case lbPlateCar ' 미등록 차량
                    lsStateName = "미등록"

                Case lbPlateMyCar ' 정기등록 차량
                    lsStateName = "정상"

                Case lbPlateUnread ' 미인식 차량
                    lsStateName = "미인식"

                Case lbPlateLimit ' 정기차량 제한
                    lsStateName = lsPlateCarLimit

            End Select

            ' T_UN_CAR is filled for every vehicle but saved only for read, unregistered cars at
            ' an entry gate with gsDBUncar set to 1.
            With T_UN_CAR
                .DATA_IN_TIME = lsDvrTime
                .DATA_CAR_NUM = gsPlateID
                .DATA_MC = gsTerminalName
                .DATA_NUM = gsPlateNo
                .DATA_KIND = "A"
                .DATA_FN = gsPlateFileName
                .DATA_F_KEY = "0"
                .DATA_CARD_NUM = "0"
            End With

            ' 테이블 저장
            With T_FIX_CAR_LIST
                ' Owner fields are copied from T_FIX_CAR whatever the class.
                .DATA_NO = T_FIX_CAR.DATA_NO
                .DATA_CAR_NUM = gsPlateID
                .DATA_COMPANY = T_FIX_CAR.DATA_COMPANY
                .DATA_GROUP = T_FIX_CAR.DATA_GROUP
                .DATA_NAME = T_FIX_CAR.DATA_NAME
                .DATA_CHK = lsIOType
                .DATA_ZONE = gsGateName
                .DATA_STATE = lsStateName
                .DATA_IO_TIME = lsDvrTime
                .DATA_FN = gsPlateFileName
            End With

            ' The grid and result panel update before the SHOW test, so a SHOW run still updates
            ' the screen without saving or moving the barrier.
            Call lf_Access_List(lsClassID)
            Call lf_Access_Show(lsClassID)

            If asArg <> "SHOW" Then
                ' A failed history save, or a failed unregistered-car save, returns False before
                ' the barrier, sign and host steps, so the barrier is not raised.
                If gf_DB_Fix_Car_List_Save() = True Then
                    Call gf_Log_keep(SectionName, "입출입 DB 저장에 성공하였습니다." & Space(1) & "(DB : FIX_CAR_LIST)")

                    ' 미등록 차량은 출입문이 진입일 경우에만 저장
                    If gsDBUncar = "1" And gsGateTypeCode = "01" And lbPlateCar = True Then
                        If gf_DB_Un_Car_Save() = True Then
                            Call gf_Log_keep(SectionName, "입출입 DB 저장에 성공하였습니다." & Space(1) & "(DB : UN CAR)")
                        Else
                            Return False
                        End If
                    End If
                Else
                    Return False
                End If

                ' 입출입-게이트
                ' Barrier and sign failures are only logged; the function still returns True.
                If f_Access_Gate(lsClassID, lbPlateCarLimit) = True Then
                    Call gf_Log_keep(SectionName, "입출입 차단기 처리를 성공하였습니다.")
                Else
                    Call gf_Log_keep(SectionName, "입출입 차단기 처리를 실패하였습니다.")
                End If

                ' 입출입-전광판
                If f_Access_Display(lsClassID) = True Then
                    Call gf_Log_keep(SectionName, "입출입 전광판 처리를 성공하였습니다.")
                Else
                    Call gf_Log_keep(SectionName, "입출입 전광판 처리를 실패하였습니다.")
                End If

                ' 입출입-LPR
                If gf_LanPort_Check(XCons.enmSerialList_LanPort.Host1) = True Then
                    Call gf_EPLSLPR_TX_Data(XCons.enmSerialList_LanPort.Host1, gsPlateID, CInt(gsGateCode).ToString(), lsDvrTime, gsPlateFileName)
                End If
                ' A 300 ms pause on the UI thread separates the two host messages; it runs even
                ' when Host1 is not connected.
                Call System.Threading.Thread.Sleep(300)

                If gf_LanPort_Check(XCons.enmSerialList_LanPort.Host2) = True Then
                    Call gf_EPLSLPR_TX_Data(XCons.enmSerialList_LanPort.Host2, gsPlateID, CInt(gsGateCode).ToString(), lsDvrTime, gsPlateFileName)
                End If
            End If
            ' True is also returned for SHOW runs and whether or not either host link was up.
            Return True
        Catch ex As Exception
            Call gf_Log_keep(SectionName, "입출입 데이터 처리중 오류가 발생하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' 폼화면 입춉입 차단기를 처리합니다.
    ''' </summary>
    ''' <param name="asClassID"></param>
    ''' <param name="abLimitFlag"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function f_Access_Gate(asClassID As String, abLimitFlag() As Boolean) As Boolean
        ' Pass rules only ever turn lbPassFlag on; any rule that sets it opens the barrier unless
        ' a jump to GateMoveSkip comes first.
        Dim lbReturn As Boolean = False
        Dim lbPassFlag As Boolean = False
        Dim lbTimeFlag As Boolean = False

        Try
            Dim lnClassID As Integer = 0
            ' CInt throws on a non-numeric class, mode or open code; the Catch logs it and returns
            ' False.
            lnClassID = CInt(asClassID)

            Dim lnGateModeCode As Integer = 0
            lnGateModeCode = CInt(gsGateModeCode)

            Dim lnGateOpenCode As Integer = 0
            lnGateOpenCode = CInt(gsGateOpenCode)

            ' Restricted cars: suspension is blocked when gsRestrictPass1 is 1; expiry, gate and
            ' weekday restrictions when gsRestrictPass2 is 1; both time bands always. An unblocked
            ' restriction falls through, e.g. an expired car with gsRestrictPass2 0 at open code 2
            ' still opens.
            If lnClassID = 3 Then
                If abLimitFlag(1) = True And gsRestrictPass1 = "1" Then : lbPassFlag = False : GoTo GateMoveSkip : End If
                If abLimitFlag(2) = True And gsRestrictPass2 = "1" Then : lbPassFlag = False : GoTo GateMoveSkip : End If
                If abLimitFlag(3) = True And gsRestrictPass2 = "1" Then : lbPassFlag = False : GoTo GateMoveSkip : End If
                If abLimitFlag(4) = True And gsRestrictPass2 = "1" Then : lbPassFlag = False : GoTo GateMoveSkip : End If
                If abLimitFlag(5) = True Then : lbPassFlag = False : GoTo GateMoveSkip : End If
                If abLimitFlag(6) = True Then : lbPassFlag = False : GoTo GateMoveSkip : End If

            End If

            ' Taxi plates pass when an enabled syllable appears in gsPlateID (InStr gives a
            ' nonzero position), emergency plates when gsPlateNo starts with 998 or 999, and the
            ' other types on their own setting alone.
            Select Case gsPlateName ' 번호판 종류에 따른 개방
                Case "택시"
                    If (gsPlatePass0101 = "1") And InStr(gsPlateID, "아") Then lbPassFlag = True
                    If (gsPlatePass0102 = "1") And InStr(gsPlateID, "바") Then lbPassFlag = True
                    If (gsPlatePass0103 = "1") And InStr(gsPlateID, "사") Then lbPassFlag = True
                    If (gsPlatePass0104 = "1") And InStr(gsPlateID, "자") Then lbPassFlag = True

                Case "용달"
                    If (gsPlatePass0201 = "1") Then lbPassFlag = True

                Case "개별"
                    If (gsPlatePass0202 = "1") Then lbPassFlag = True

                Case "특수"
                    If (gsPlatePass0203 = "1") Then lbPassFlag = True

                Case "택배"
                    If (gsPlatePass0204 = "1") Then lbPassFlag = True

                Case "긴급"
                    If (gsPlatePass0301 = "1") And Mid(gsPlateNo, 1, 3) = "998" Then lbPassFlag = True
                    If (gsPlatePass0302 = "1") And Mid(gsPlateNo, 1, 3) = "999" Then lbPassFlag = True
            End Select

            ' 출입문 작동모드에 따른 개방
            Select Case lnGateModeCode
                ' Mode 2 opens for every vehicle; mode 0 jumps to GateMoveSkip, overriding a
                ' plate-type pass already set; other modes fall through.
                Case 2
                    lbPassFlag = True

                Case 0
                    GoTo GateMoveSkip

                Case Else

            End Select

            ' 출입문 사전등록유무에 따른 개방
            Select Case lnGateOpenCode
                ' Open code 0 passes fixed and read unregistered cars, 1 fixed cars only, and 2
                ' every class, including unread and restricted cars not blocked above.
                Case 0
                    If (lnClassID = 2) Or (lnClassID = 0) Then lbPassFlag = True

                Case 1
                    If lnClassID = 2 Then lbPassFlag = True

                Case 2
                    lbPassFlag = True

            End Select

            ' 미인식차량 자동통과 시간에 따른 개방
            If (lnClassID = 1) And (gsAutoPassFailed = "1") Then
                ' Unread cars with gsAutoPassFailed set to 1 pass when either enabled time band
                ' contains the current time.
                If gsAutoPassTime1 = "1" Then
                    lbTimeFlag = gf_Date_NowTimeCheck(gsAutoPassSTime1, gsAutoPassETime1)
                    If (lbTimeFlag = True) Then lbPassFlag = True
                End If

                If (gsAutoPassTime2 = "1") Then
                    lbTimeFlag = gf_Date_NowTimeCheck(gsAutoPassSTime2, gsAutoPassETime2)
                    If (lbTimeFlag = True) Then lbPassFlag = True
                End If

            End If

            ' 미등록차량 자동통과 시간에 따른 개방
            If (lnClassID = 0) And (gsAutoPassRetail = "1") Then
                ' The same two time bands apply to read unregistered cars when gsAutoPassRetail is
                ' 1.
                If gsAutoPassTime1 = "1" Then
                    lbTimeFlag = gf_Date_NowTimeCheck(gsAutoPassSTime1, gsAutoPassETime1)
                    If (lbTimeFlag = True) Then lbPassFlag = True
                End If

                If gsAutoPassTime2 = "1" Then
                    lbTimeFlag = gf_Date_NowTimeCheck(gsAutoPassSTime2, gsAutoPassETime2)
                    If (lbTimeFlag = True) Then lbPassFlag = True
                End If

            End If

            ' The result is the gate-up command's own return value; with no pass it stays False.
            If lbPassFlag = True Then lbReturn = gf_EPLSCIO_TX_GateUp(XCons.enmSerialList_ComPort.IOB, 2)

            Return lbReturn

GateMoveSkip:
            ' The blocked and mode-0 paths return False without sending any gate command.
            Return False
        Catch ex As Exception
            Call gf_Log_keep(SectionName, "입출입 차단기 처리중 오류가 발생하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' 폼화면 입춉입 전광판을 처리합니다.
    ''' </summary>
    ''' <param name="asClassID"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function f_Access_Display(asClassID As String) As Boolean
        Dim lbReturn As Boolean = False

        Try
            Dim lnClassID As Integer = 0
            lnClassID = CInt(asClassID)

            ' 전광판 상시작동을 처리합니다.
            Dim lnDisplayOpenCode As Integer = 0
            Dim lnDisplayShowTime As Integer = 0
            ' The open code is fixed at 1 and the show time is taken from gnLEDShowTime.
            lnDisplayOpenCode = 1
            lnDisplayShowTime = gnLEDShowTime

            Dim lsText01 As String = String.Empty
            Dim lsText02 As String = String.Empty
            Dim lsColor01 As String = String.Empty
            Dim lsColor02 As String = String.Empty

            ' Class 0 uses the R settings, 1 the F, 2 the M and 3 the L settings; any other class
            ' leaves both texts and colours empty.
            Select Case lnClassID
                Case 0
                    lsText01 = gsLEDR1Str
                    lsText02 = gsLEDR2Str
                    lsColor01 = gf_Str_StrToCode(gsLEDR1Rgb)
                    lsColor02 = gf_Str_StrToCode(gsLEDR2Rgb)

                Case 1
                    lsText01 = gsLEDF1Str
                    lsText02 = gsLEDF2Str
                    lsColor01 = gf_Str_StrToCode(gsLEDF1Rgb)
                    lsColor02 = gf_Str_StrToCode(gsLEDF2Rgb)

                Case 2
                    lsText01 = gsLEDM1Str
                    lsText02 = gsLEDM2Str
                    lsColor01 = gf_Str_StrToCode(gsLEDM1Rgb)
                    lsColor02 = gf_Str_StrToCode(gsLEDM2Rgb)

                Case 3
                    lsText01 = gsLEDL1Str
                    lsText02 = gsLEDL2Str
                    lsColor01 = gf_Str_StrToCode(gsLEDL1Rgb)
                    lsColor02 = gf_Str_StrToCode(gsLEDL2Rgb)

            End Select

            ' Placeholders are replaced per line: [현재시간] becomes 시간 plus the clock, e.g. 14:05:09
            ' gives 시간14:05:09, and [차량번호] becomes the plate, or 미인식 for 0000, through
            ' gf_Str_StrToLen with R and 12. Any other text is sent unchanged.
            Select Case lsText01
                Case "[현재시간]"
                    lsText01 = "시간" & Format(Now, "HH:mm:ss")

                Case "[차량번호]"
                    If gsPlateID = "0000" Then
                        lsText01 = gf_Str_StrToLen("R", "미인식", 12)
                    Else
                        lsText01 = gf_Str_StrToLen("R", gsPlateID, 12)
                    End If
            End Select

            Select Case lsText02
                Case "[현재시간]"
                    lsText02 = "시간" & Format(Now, "HH:mm:ss")

                Case "[차량번호]"
                    If gsPlateID = "0000" Then
                        lsText02 = gf_Str_StrToLen("R", "미인식", 12)
                    Else
                        lsText02 = gf_Str_StrToLen("R", gsPlateID, 12)
                    End If
            End Select

            ' Both coloured lines go out in one command on the LED COM port.
            lbReturn = gf_EPLSLED_TX_Show(XCons.enmSerialList_ComPort.LED, lnDisplayOpenCode, lsColor01, lsText01, lsColor02, lsText02)

            ' The timer restarts even when the send fails: a show time of 3 gives 3000 ms and 0
            ' falls back to 8000 ms, after which Display_Timer restores the standing content.
            DisplayTimer.Stop()
            DisplayTimer.Interval = IIf(lnDisplayShowTime > 0, (lnDisplayShowTime * 1000), 8000)
            DisplayTimer.Start()

            Return lbReturn
        Catch ex As Exception
            Call gf_Log_keep(SectionName, "입출입 전광판 처리중 오류가 발생하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' 폼화면 입춉입 목록을 추가합니다.
    ''' </summary>
    ''' <param name="asClassID"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function lf_Access_List(asClassID As String) As Boolean
        Try
            Dim lnListRow As Integer = 0 : Dim lnListCol As Integer = 0

            With grdList
                ' The grid is capped: above 100 rows the bottom row is dropped before the insert,
                ' so once full it stays at 101 rows (101, then 100, then 101 again).
                If .Rows.Count > 100 Then
                    .Rows.RemoveAt(.Rows.Count - 1)
                End If

                ' The newest row goes on top at index 0, 25 pixels high; columns 0 to 2 hold the
                ' time with milliseconds, the plate ID, and recognition and capture times.
                .Rows.Insert(0, 1)

                lnListRow = 0 : .Rows(lnListRow).Height = 25
                lnListCol = -1 : lnListCol += 1 : .Item(lnListCol, lnListRow).Value = Format(Now, "yyyy-MM-dd HH:mm:ss.fff")
                lnListCol += 1 : .Item(lnListCol, lnListRow).Value = gsPlateID
                lnListCol += 1 : .Item(lnListCol, lnListRow).Value = Space(1) & gnPlateTime.ToString & " / " & CameraPort.Watch.ToString & " ms"

                ' Moving the current cell to row 0, column 1 selects the new plate.
                If .RowCount > 0 Then .CurrentCell = .Rows(0).Cells(1)
            End With

            Return True
        Catch ex As Exception
            Call gf_Log_keep(SectionName, "입출입 목록추가에 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' 폼화면 입춉입 결과를 표시합니다.
    ''' </summary>
    ''' <param name="asClassID"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function lf_Access_Show(asClassID As String) As Boolean
        Try
            Dim loColor As System.Drawing.Color

            ' Colour by class: 00 yellow, 02 lime, and 01, 03 or anything else red; the same
            ' colour goes on both the class and plate boxes.
            Select Case asClassID
                Case "00"
                    loColor = System.Drawing.Color.Yellow
                Case "01"
                    loColor = System.Drawing.Color.Red
                Case "02"
                    loColor = System.Drawing.Color.Lime
                Case "03"
                    loColor = System.Drawing.Color.Red
                Case Else
                    loColor = System.Drawing.Color.Red
            End Select

            ' The class text for the ID is taken from gf_Code_Class_Name.
            txtClass.Text = gf_Code_Class_Name(asClassID)
            txtClass.ForeColor = loColor ' 번호판 인식결과에 따른 색상변경

            txtName.Text = gsPlateName
            txtType.Text = gsPlateType

            txtPlateNo.Text = gsPlateID
            txtPlateNo.ForeColor = loColor ' 번호판 인식결과에 따른 색상변경
            ' Speed shows recognition time, then capture time, e.g. 85 / 40 ms.
            txtSpeed.Text = gnPlateTime & " / " & CameraPort.Watch & " ms"
            txtWidth.Text = gnPlateWidth & " pixel"
            txtHeight.Text = gnPlateHeight & " pixel"

            Return True
        Catch ex As Exception
            Call gf_Log_keep(SectionName, "입출입 표시중 오류가 발생하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
            Return False
        End Try


    End Function

#End Region

End Class
