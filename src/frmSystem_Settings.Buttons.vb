' Handles the button, tab and timer events of the system settings window. It reloads and saves
' every settings group, opens, closes and checks the database, LAN, COM and camera links, and
' opens helper windows centered over itself. Load and save run every step even after one fails,
' collect failures in a local Check flag and show one message at the end. A camera mode change
' happens in two stages: a click stops the current mode and restarts LiveTimer or TriggerTimer,
' and the tick handler then closes, reopens and starts the camera in the chosen mode.
Partial Public Class frmSystem_Settings
    Inherits System.Windows.Forms.Form

#Region " Timer_Tick "

    ''' <summary>
    ''' Runs after a click on cmdLiveStart. The timer stops itself first, so the close, reopen and
    ''' live start happen once per restart. If any step throws, the error is only logged under
    ''' SectionName, and because the timer is already stopped nothing retries it.
    ''' </summary>
    Private Sub Live_Timer(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LiveTimer.Tick
        Try
            LiveTimer.Stop()

            CameraPort.CameraClose()
            CameraPort.CameraOpen()
            CameraPort.CameraLiveStart()

        Catch ex As Exception
            gf_Log_Keep(SectionName, "라이브 타이머 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same single-shot pattern as Live_Timer but ends in trigger mode. cmdTriggerStart
    ''' and cmdLiveStop both restart this timer.
    ''' </summary>
    Private Sub Trigger_Timer(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TriggerTimer.Tick
        Try
            TriggerTimer.Stop()

            CameraPort.CameraClose()
            CameraPort.CameraOpen()
            CameraPort.CameraTriggerStart()

        Catch ex As Exception
            gf_Log_Keep(SectionName, "트리거 타이머 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
        End Try
    End Sub

#End Region

#Region " Menu "

    ''' <summary>
    ''' Shows the window modeless, owned by this form and centered on it. For example, with Me.Left
    ''' 100, Me.Width 800 and a child width of 400, Left becomes 100 + 400 - 200 = 300. Placement
    ''' and Show happen only while the window is hidden, so a second click leaves an open window
    ''' where it is.
    ''' </summary>
    Private Sub cmdAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAbout.Click
        Try
            With frmSystem_About
                If .Visible = False Then
                    .Left = (Me.Left + (Me.Width / 2)) - (.Width / 2)
                    .Top = (Me.Top + (Me.Height / 2)) - (.Height / 2)
                    .Show(Me)
                End If
            End With
        Catch ex As Exception
            MessageBox.Show("시스템 정보에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Also bound to tabMenu.SelectedIndexChanged, so switching tabs reloads everything. Every step
    ''' is tried even after an earlier one fails. Check can only turn True and is read once at the
    ''' end, so one message appears however many steps fail.
    ''' </summary>
    Private Sub cmdLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLoad.Click, tabMenu.SelectedIndexChanged
        Dim Check As Boolean = False
        ' The gf_* loaders run first for the shared groups: database, image, log, application,
        ' three LAN slots, two COM slots, gate, camera, engine and display. After them,
        ' f_Data_Load is called once for each settings tab.
        Try


            '// 환경설정 정보
            If gf_Database_Load() = False Then
                Check = True
            End If

            If gf_Image_Load() = False Then
                Check = True
            End If

            If gf_Log_Load() = False Then
                Check = True
            End If

            If gf_App_Load() = False Then
                Check = True
            End If

            If gf_LanPort_Load(XCons.enmSerialList_LanPort.Host1) = False Then
                Check = True
            End If

            If gf_LanPort_Load(XCons.enmSerialList_LanPort.Host2) = False Then
                Check = True
            End If

            If gf_LanPort_Load(XCons.enmSerialList_LanPort.IOB) = False Then
                Check = True
            End If

            If gf_ComPort_Load(XCons.enmSerialList_ComPort.IOB) = False Then
                Check = True
            End If

            If gf_ComPort_Load(XCons.enmSerialList_ComPort.LED) = False Then
                Check = True
            End If

            If gf_Gate_Load() = False Then
                Check = True
            End If

            If gf_Camera_Load() = False Then
                Check = True
            End If

            If gf_Engine_Load() = False Then
                Check = True
            End If

            If gf_Display_Load() = False Then
                Check = True
            End If

            '// 시스템 오류시 나오는 에러코드 텍스트
            If f_Data_Load(XCons.enmSettings_Tab.System) = False Then
                Check = True
            End If

            If f_Data_Load(XCons.enmSettings_Tab.Host) = False Then
                Check = True
            End If

            If f_Data_Load(XCons.enmSettings_Tab.Terminal) = False Then
                Check = True
            End If

            If f_Data_Load(XCons.enmSettings_Tab.Camera) = False Then
                Check = True
            End If

            If f_Data_Load(XCons.enmSettings_Tab.Plate) = False Then
                Check = True
            End If

            If f_Data_Load(XCons.enmSettings_Tab.IOB) = False Then
                Check = True
            End If

            If f_Data_Load(XCons.enmSettings_Tab.LED1) = False Then
                Check = True
            End If

            If f_Data_Load(XCons.enmSettings_Tab.LED2) = False Then
                Check = True
            End If

            ' An exception in any step skips all remaining steps and lands in the Catch, which
            ' shows the same failure message.
            If Check = True Then
                MessageBox.Show("조회에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            MessageBox.Show("조회에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Saves in a fixed sequence, first the tab data through f_Data_Save and then each shared group
    ''' through its gf_*_Save. Failures are recorded in Check without stopping the sequence.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim Check As Boolean = False

        Try
            '// 시스템 오류시 나오는 에러코드 텍스트
            If f_Data_Save() = False Then
                Check = True
            End If

            '// 환경설정 정보
            If gf_Database_Save() = False Then
                Check = True
            End If

            ' After gf_Database_Save, the connection is closed, reopened and verified with
            ' gf_Database_Check. A failure here shows its own message but leaves Check unchanged,
            ' so the final result can still report success.
            gf_Database_Close()
            If gf_Database_Open() = False Then
                MessageBox.Show("데이터베이스 연결에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ElseIf gf_Database_Check() = False Then
                MessageBox.Show("데이터베이스 연결에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            '// 이미지 파일 정보
            If gf_Image_Save() = False Then
                Check = True
            End If

            If gf_Log_Save() = False Then
                Check = True
            End If

            If gf_App_Save() = False Then
                Check = True
            End If

            '// 통신 설정 파일
            If gf_LanPort_Save(XCons.enmSerialList_LanPort.Host1) = False Then
                Check = True
            End If

            If gf_LanPort_Save(XCons.enmSerialList_LanPort.Host2) = False Then
                Check = True
            End If

            If gf_LanPort_Save(XCons.enmSerialList_LanPort.IOB) = False Then
                Check = True
            End If

            '// 통신 설정 파일
            If gf_ComPort_Save(XCons.enmSerialList_ComPort.IOB) = False Then
                Check = True
            End If

            If gf_ComPort_Save(XCons.enmSerialList_ComPort.LED) = False Then
                Check = True
            End If

            '// 게이트 설정 파일
            If gf_Gate_Save() = False Then
                Check = True
            End If

            If gf_Camera_Save() = False Then
                Check = True
            End If

            If gf_Engine_Save() = False Then
                Check = True
            End If

            If gf_Display_Save() = False Then
                Check = True
            End If

            ' The main form is reset and the connection buttons are refreshed only when every save
            ' succeeded. After any failure the buttons keep their previous state.
            If Check = False Then
                With frmApp_Main
                    .Form_Reset()
                End With

                gf_Database_SetButton(cmdDBOpen, cmdDBClose)
                gf_LanPort_SetButton(XCons.enmSerialList_LanPort.Host1, cmdLanOpen1, cmdLanClose1)
                gf_LanPort_SetButton(XCons.enmSerialList_LanPort.Host2, cmdLanOpen2, cmdLanClose2)
                gf_Camera_SetButton(cmdCameraOpen, cmdCameraClose)
                ' The I/O board buttons are shared by its COM and LAN slots. When both pass their
                ' null check, the LAN slot is applied last, and its state is what the buttons show.
                If gf_ComPort_NullCheck(XCons.enmSerialList_ComPort.IOB) = True Then
                    gf_ComPort_SetButton(XCons.enmSerialList_ComPort.IOB, cmdIOBOpen, cmdIOBClose)
                End If
                If gf_LanPort_NullCheck(XCons.enmSerialList_LanPort.IOB) = True Then
                    gf_LanPort_SetButton(XCons.enmSerialList_LanPort.IOB, cmdIOBOpen, cmdIOBClose)
                End If
                ' LED has only a COM slot, so its buttons are set without a null check.
                gf_ComPort_SetButton(XCons.enmSerialList_ComPort.LED, cmdLEDOpen, cmdLEDClose)

                MessageBox.Show("저장에 성공하였습니다.", "정보", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("저장에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            MessageBox.Show("저장에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

#End Region

#Region " 시스템 "

#Region " 데이터베이스 연결 "
    ''' <summary>
    ''' The buttons are refreshed whatever the result, so they follow the connection state. The
    ''' message then reports the return value of gf_Database_Open.
    ''' </summary>
    Private Sub cmdDBOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDBOpen.Click
        Dim Check As Boolean = False

        Check = gf_Database_Open()
        gf_Database_SetButton(cmdDBOpen, cmdDBClose)

        If Check = True Then
            MessageBox.Show("데이터베이스 연결에 성공하였습니다.", "정보", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("데이터베이스 연결에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Mirrors cmdDBOpen_Click using gf_Database_Close. Like cmdDBOpen_Click, it has no Try, so an
    ''' exception from the helper is not caught in this handler.
    ''' </summary>
    Private Sub cmdDBClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDBClose.Click
        Dim Check As Boolean = False

        Check = gf_Database_Close()
        gf_Database_SetButton(cmdDBOpen, cmdDBClose)

        If Check = True Then
            MessageBox.Show("데이터베이스 끊기에 성공하였습니다.", "정보", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("데이터베이스 끊기에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Only reports the result of gf_Database_Check. It opens and closes nothing and leaves the
    ''' buttons unchanged.
    ''' </summary>
    Private Sub cmdDBStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDBStatus.Click
        Dim Check As Boolean = False

        Check = gf_Database_Check()
        If Check = True Then
            MessageBox.Show("데이터베이스 연결접속 상태입니다.", "정보", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("데이터베이스 연결안된 상태입니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

#End Region

#Region " 파일 찾기 "
    ''' <summary>
    ''' A new dialog is created on each click and disposed after use. It starts in the user's
    ''' Documents folder. A chosen path is written to cboImgFold with a trailing backslash, so
    ''' C:\Images becomes C:\Images\. Cancelling leaves the combo box text as it was.
    ''' </summary>
    Private Sub cmdImgFold_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImgFold.Click
        Try
            FolderBrowser = New FolderBrowserDialog
            With FolderBrowser
                .Reset()
                .Description = "선택하세요"
                .SelectedPath = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
                .ShowNewFolderButton = True
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    cboImgFold.Text = .SelectedPath & "\"
                End If
            End With

            FolderBrowser.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same flow as cmdImgFold_Click, but the chosen path is written into cboLogFold.
    ''' </summary>
    Private Sub cmdLogFold_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLogFold.Click
        Try
            FolderBrowser = New FolderBrowserDialog
            With FolderBrowser
                .Reset()
                .Description = "선택하세요"
                .SelectedPath = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
                .ShowNewFolderButton = True
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    cboLogFold.Text = .SelectedPath & "\"
                End If
            End With

            FolderBrowser.Dispose()
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region " 부팅시 자동실행 "
    ''' <summary>
    ''' The message reflects the return value of gf_App_Installing. An exception produces the same
    ''' failure message as a False return.
    ''' </summary>
    Private Sub cmdInstalling_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInstalling.Click
        Try
            If gf_App_Installing() = True Then
                MessageBox.Show("부팅시 자동실행 설정에 성공하였습니다.", "정보", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("부팅시 자동실행 설정에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            MessageBox.Show("부팅시 자동실행 설정에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Counterpart of cmdInstalling_Click using gf_App_ReInstalling, with the same handling of a
    ''' False return and of an exception.
    ''' </summary>
    Private Sub cmdReInstalling_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReInstalling.Click
        Try
            If gf_App_ReInstalling() = True Then
                MessageBox.Show("부팅시 자동실행 해지에 성공하였습니다.", "정보", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("부팅시 자동실행 해지에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            MessageBox.Show("부팅시 자동실행 해지에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region " 제어기 "
    ''' <summary>
    ''' Any exception from the open, the button refresh or the check produces the same failure
    ''' message as a failed check.
    ''' </summary>
    Private Sub cmdLanOpen1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLanOpen1.Click
        Try
            ' PortDirectOpen waits for the connection, so the buttons and the result message
            ' (gf_LanPort_Check) show the real link state.
            LanPort(XCons.enmSerialList_LanPort.Host1).PortDirectOpen()
            gf_LanPort_SetButton(XCons.enmSerialList_LanPort.Host1, cmdLanOpen1, cmdLanClose1)

            If gf_LanPort_Check(XCons.enmSerialList_LanPort.Host1) = True Then
                MessageBox.Show("통신 연결에 성공하였습니다.", "정보", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("통신 연결에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            MessageBox.Show("통신 연결에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The success message appears whenever PortClose returns without throwing. No link state is
    ''' read back before reporting.
    ''' </summary>
    Private Sub cmdLanClose1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLanClose1.Click
        Try
            LanPort(XCons.enmSerialList_LanPort.Host1).PortClose()
            gf_LanPort_SetButton(XCons.enmSerialList_LanPort.Host1, cmdLanOpen1, cmdLanClose1)

            MessageBox.Show("통신 끊기에 성공하였습니다.", "정보", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("통신 끊기에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Reads PortStatus on the Host1 port directly instead of going through gf_LanPort_Check.
    ''' Nothing is opened or closed.
    ''' </summary>
    Private Sub cmdLanStatus1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLanStatus1.Click
        Try
            If LanPort(XCons.enmSerialList_LanPort.Host1).PortStatus() = True Then
                MessageBox.Show("통신 연결 상태입니다.", "정보", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("통신 끊긴 상태입니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            MessageBox.Show("통신 상태 체크에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as cmdLanOpen1_Click, applied to the Host2 slot and its own pair of buttons.
    ''' </summary>
    Private Sub cmdLanOpen2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLanOpen2.Click
        Try
            LanPort(XCons.enmSerialList_LanPort.Host2).PortDirectOpen()
            gf_LanPort_SetButton(XCons.enmSerialList_LanPort.Host2, cmdLanOpen2, cmdLanClose2)

            If gf_LanPort_Check(XCons.enmSerialList_LanPort.Host2) = True Then
                MessageBox.Show("통신 연결에 성공하였습니다.", "정보", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("통신 연결에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            MessageBox.Show("통신 연결에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Same as cmdLanClose1_Click for Host2: success is reported whenever PortClose does not throw.
    ''' </summary>
    Private Sub cmdLanClose2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLanClose2.Click
        Try
            LanPort(XCons.enmSerialList_LanPort.Host2).PortClose()
            gf_LanPort_SetButton(XCons.enmSerialList_LanPort.Host2, cmdLanOpen2, cmdLanClose2)

            MessageBox.Show("통신 끊기에 성공하였습니다.", "정보", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("통신 끊기에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the Host2 PortStatus once and reuses that single value for both message boxes that
    ''' follow.
    ''' </summary>
    Private Sub cmdLanStatus2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLanStatus2.Click
        Try
            Dim Check As Boolean = LanPort(XCons.enmSerialList_LanPort.Host2).PortStatus()
            If Check = True Then
                MessageBox.Show("호스트 2 연결체크에 성공하였습니다.", "정보", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("호스트 2 연결체크에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            If Check = True Then
                MessageBox.Show("통신 연결 상태입니다.", "정보", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("통신 끊긴 상태입니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            MessageBox.Show("통신 상태 체크에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region " 카메라 "
    ''' <summary>
    ''' Check holds the result of CameraOpen. The buttons are refreshed before the message, whatever
    ''' the result.
    ''' </summary>
    Private Sub cmdCameraOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCameraOpen.Click
        Try
            Dim Check As Boolean = CameraPort.CameraOpen()
            gf_Camera_SetButton(cmdCameraOpen, cmdCameraClose)

            If Check = True Then
                MessageBox.Show("카메라 연결에 성공하였습니다.", "정보", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("카메라 연결에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            MessageBox.Show("카메라 연결에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors cmdCameraOpen_Click: Check holds the result of CameraClose, and the buttons are
    ''' refreshed before the message.
    ''' </summary>
    Private Sub cmdCameraClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCameraClose.Click
        Try
            Dim Check As Boolean = CameraPort.CameraClose()
            gf_Camera_SetButton(cmdCameraOpen, cmdCameraClose)

            If Check = True Then
                MessageBox.Show("카메라 끊기에 성공하였습니다.", "정보", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("카메라 끊기에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            MessageBox.Show("카메라 끊기에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Form_Start is called on every click, even when the window is already showing. In that case
    ''' only the positioning and Show are skipped.
    ''' </summary>
    Private Sub cmdCameraInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCameraInfo.Click
        Try
            With frmCamera_Info
                If .Visible = False Then
                    .Left = (Me.Left + (Me.Width / 2)) - (.Width / 2)
                    .Top = (Me.Top + (Me.Height / 2)) - (.Height / 2)
                    .Show(Me)
                End If
                .Form_Start()
            End With
        Catch ex As Exception
            MessageBox.Show("카메라 정보에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as cmdCameraInfo_Click, using frmCamera_Find, with Form_Start called on every
    ''' click.
    ''' </summary>
    Private Sub cmdCameraFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCameraFind.Click
        Try
            With frmCamera_Find
                If .Visible = False Then
                    .Left = (Me.Left + (Me.Width / 2)) - (.Width / 2)
                    .Top = (Me.Top + (Me.Height / 2)) - (.Height / 2)
                    .Show(Me)
                End If
                .Form_Start()
            End With
        Catch ex As Exception
            MessageBox.Show("카메라 찾기에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region " 트리거 시작/정지 "
    ''' <summary>
    ''' Live mode is stopped at once, while the trigger start waits for TriggerTimer. Calling Stop
    ''' before Start restarts the interval, so several quick clicks produce one tick, counted from
    ''' the last click.
    ''' </summary>
    Private Sub cmdTriggerStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTriggerStart.Click
        Try
            '// 라이브 정지
            CameraPort.CameraLiveStop()

            TriggerTimer.Stop()
            TriggerTimer.Start()


        Catch ex As Exception
            MessageBox.Show("카메라 트리거 시작에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Stops trigger mode directly. No timer is involved, and no other mode is started afterwards.
    ''' </summary>
    Private Sub cmdTriggerStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTriggerStop.Click
        Try
            CameraPort.CameraTriggerStop()
        Catch ex As Exception
            MessageBox.Show("카메라 트리거 정지에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of cmdTriggerStart_Click: trigger mode stops at once, and live mode starts on the
    ''' next LiveTimer tick.
    ''' </summary>
    Private Sub cmdLiveStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLiveStart.Click
        Try
            CameraPort.CameraTriggerStop()

            LiveTimer.Stop()
            LiveTimer.Start()

        Catch ex As Exception
            MessageBox.Show("카메라 라이브 시작에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Stopping live mode also queues a return to trigger mode through TriggerTimer. Leaving live
    ''' view therefore leads back to trigger mode unless that tick's steps throw.
    ''' </summary>
    Private Sub cmdLiveStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLiveStop.Click
        Try
            CameraPort.CameraLiveStop()

            TriggerTimer.Stop()
            TriggerTimer.Start()
        Catch ex As Exception
            MessageBox.Show("카메라 라이브 정지에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region " 조도 설정 값 "
    Private Sub cmdCameraSeason_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCameraSeason01.Click, cmdCameraSeason02.Click, cmdCameraSeason03.Click, cmdCameraSeason04.Click, cmdCameraSeason05.Click, cmdCameraSeason06.Click, cmdCameraSeason07.Click, cmdCameraSeason08.Click, cmdCameraSeason09.Click, cmdCameraSeason10.Click, cmdCameraSeason11.Click, cmdCameraSeason12.Click
        ' One handler serves all twelve buttons, and the number comes from the last two characters
        ' of the clicked button's name. For example, cmdCameraSeason07 gives "07", which converts
        ' to 7, so the values run from 1 to 12. sender is typed Object, so Name is resolved
        ' late-bound at run time, outside the Try.
        Dim Season As Integer = Strings.Right(sender.Name, 2)

        Try
            With frmCamera_Gain
                If .Visible = False Then
                    .Left = (Me.Left + (Me.Width / 2)) - (.Width / 2)
                    .Top = (Me.Top + (Me.Height / 2)) - (.Height / 2)
                    .Show(Me)
                End If
                ' Form_Data receives the number before Form_Start on every click. This includes
                ' clicks while the window is already open, so one open window can be switched to
                ' another button's number.
                .Form_Data(Season)
                .Form_Start()
            End With

        Catch ex As Exception
            MessageBox.Show("카메라 조도 설정 값에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

#End Region

#Region " 카메라 자동 촬영 시작"

    ''' <summary>
    ''' The entry is in seconds and is converted to milliseconds: "5" gives 5 × 1000 = 5000. A
    ''' non-numeric entry makes CInt throw, and Timer.Interval rejects values below 1. Either case
    ''' ends in the error message with AgingTimer already stopped.
    ''' </summary>
    Private Sub cmdAgingStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAgingStart.Click
        Try
            With frmApp_Main
                .AgingTimer.Stop()
                .AgingTimer.Interval = CInt(cboAgingTime.Text) * 1000
                .AgingTimer.Start()
            End With
        Catch ex As Exception
            MessageBox.Show("카메라 자동 촬영 시작에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#End Region

End Class
