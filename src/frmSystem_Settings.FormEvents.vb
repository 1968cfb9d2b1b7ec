' Sets up the system-settings form. On load it prepares every settings combo box and the
' open/close button pairs through shared gf_ helpers, then calls cmdLoad_Click and creates two
' stopped one-second timers. gbAppSet is True from load until closing, and closing disposes the
' timers that load created. Activation sets lbShow. Failures in load or close are caught and
' logged under SectionName rather than raised.
Partial Public Class frmSystem_Settings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both timers are created in Form_Load and disposed in Form_Closing. WithEvents lets Handles
    ''' clauses attach to their events.
    ''' </summary>
    Private WithEvents LiveTimer As Timer
    Private WithEvents TriggerTimer As Timer

    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' This is the log section key for both Catch blocks. For example, a form named
        ' frmSystem_Settings logs as FRMSYSTEM_SETTINGS.
        SectionName = UCase(Me.Name)

        Try
            ' This is set first, so the flag is already True while the helpers and cmdLoad_Click
            ' run below. Form_Closing resets it.
            gbAppSet = True

            ' Each helper takes one combo box. The same helper serves paired controls (both LAN
            ' IPs, luma min and max, X and Y degree and ratio, every LED Str and Rgb box), so each
            ' pair gets identical setup.
            gf_Database_SetType(cboDBType)
            gf_Database_SetIPv4(cboDBIPv4)
            gf_Database_SetPort(cboDBPort)
            gf_Database_SetName(cboDBName)
            gf_Database_SetUser(cboDBUser)
            gf_Image_SetFold(cboImgFold)
            gf_Log_SetFold(cboLogFold)

            gf_LanPort_SetPortIP(cboLanPortIP1)
            gf_LanPort_SetPortIP(cboLanPortIP2)
            gf_LanPort_SetPortNo(cboLanPortNo1)
            gf_LanPort_SetPortNo(cboLanPortNo2)

            gf_Gate_SetLocation(cboLocationCode)
            gf_Gate_SetTerminal(cboTerminalCode)
            gf_Gate_SetLookID(cboLookCode)
            gf_Gate_SetLookName(cboLookName)
            gf_Gate_SetGate(cboGateCode)
            gf_Gate_SetGateType(cboGateType)
            gf_Gate_SetGateMode(cboGateMode)
            gf_Gate_SetGateOpen(cboGateOpen)
            gf_Gate_SetGateDown(cboGateDown)

            gf_Camera_SetGain(cboCameraGain)
            gf_Camera_SetShutter(cboCameraShutter)
            gf_Camera_SetLuma(cboCameraLumaMin)
            gf_Camera_SetLuma(cboCameraLumaMax)
            gf_Camera_SetAging(cboAgingTime)

            gf_Engine_SetRange(cboPlateRange)
            gf_Engine_SetMode(cboPlateMode)
            gf_Engine_SetDegree(cboPlateXDeg)
            gf_Engine_SetDegree(cboPlateYDeg)
            gf_Engine_SetRatio(cboPlateXRatio)
            gf_Engine_SetRatio(cboPlateYRatio)

            gf_LanPort_SetPortIP(cboIOBLanIP)
            gf_LanPort_SetPortNo(cboIOBLanPort)
            gf_ComPort_SetPortName(cboIOBPortName)
            gf_ComPort_SetBaudRate(cboIOBBaudRate)
            gf_EPLSIOB_SetOutput(cboIOBOutput)

            gf_ComPort_SetPortName(cboLEDPortName)
            gf_ComPort_SetBaudRate(cboLEDBaudRate)
            gf_Display_SetShowType(cboLEDShowType)
            gf_Display_SetShowTime(cboLEDShowTime)
            gf_Display_SetStr(cboLEDN1Str)
            gf_Display_SetStr(cboLEDN2Str)
            gf_Display_SetStr(cboLEDN3Str)
            gf_Display_SetStr(cboLEDN4Str)
            gf_Display_SetRgb(cboLEDN1Rgb)
            gf_Display_SetRgb(cboLEDN2Rgb)
            gf_Display_SetRgb(cboLEDN3Rgb)
            gf_Display_SetRgb(cboLEDN4Rgb)
            gf_Display_SetStr(cboLEDS1Str)
            gf_Display_SetStr(cboLEDS2Str)
            gf_Display_SetStr(cboLEDS3Str)
            gf_Display_SetStr(cboLEDS4Str)
            gf_Display_SetRgb(cboLEDS1Rgb)
            gf_Display_SetRgb(cboLEDS2Rgb)
            gf_Display_SetRgb(cboLEDS3Rgb)
            gf_Display_SetRgb(cboLEDS4Rgb)
            gf_Display_SetStr(cboLEDA1Str)
            gf_Display_SetStr(cboLEDA2Str)
            gf_Display_SetStr(cboLEDA3Str)
            gf_Display_SetStr(cboLEDA4Str)
            gf_Display_SetRgb(cboLEDA1Rgb)
            gf_Display_SetRgb(cboLEDA2Rgb)
            gf_Display_SetRgb(cboLEDA3Rgb)
            gf_Display_SetRgb(cboLEDA4Rgb)
            gf_Display_SetStr(cboLEDR1Str)
            gf_Display_SetStr(cboLEDR2Str)
            gf_Display_SetRgb(cboLEDR1Rgb)
            gf_Display_SetRgb(cboLEDR2Rgb)
            gf_Display_SetStr(cboLEDF1Str)
            gf_Display_SetStr(cboLEDF2Str)
            gf_Display_SetRgb(cboLEDF1Rgb)
            gf_Display_SetRgb(cboLEDF2Rgb)
            gf_Display_SetStr(cboLEDM1Str)
            gf_Display_SetStr(cboLEDM2Str)
            gf_Display_SetRgb(cboLEDM1Rgb)
            gf_Display_SetRgb(cboLEDM2Rgb)
            gf_Display_SetStr(cboLEDL1Str)
            gf_Display_SetStr(cboLEDL2Str)
            gf_Display_SetRgb(cboLEDL1Rgb)
            gf_Display_SetRgb(cboLEDL2Rgb)
            gf_Display_SetStr(cboLEDU1Str)
            gf_Display_SetStr(cboLEDU2Str)
            gf_Display_SetRgb(cboLEDU1Rgb)
            gf_Display_SetRgb(cboLEDU2Rgb)
            gf_Display_SetStr(cboLEDD1Str)
            gf_Display_SetStr(cboLEDD2Str)
            gf_Display_SetRgb(cboLEDD1Rgb)
            gf_Display_SetRgb(cboLEDD2Rgb)

            ' The button pairs are set up after all combo boxes. Each call is keyed by the
            ' connection it controls: database, LAN hosts, camera, IOB and LED.
            gf_Database_SetButton(cmdDBOpen, cmdDBClose)
            gf_LanPort_SetButton(XCons.enmSerialList_LanPort.Host1, cmdLanOpen1, cmdLanClose1)
            gf_LanPort_SetButton(XCons.enmSerialList_LanPort.Host2, cmdLanOpen2, cmdLanClose2)

            gf_Camera_SetButton(cmdCameraOpen, cmdCameraClose)

            ' The IOB button pair may be set by both the COM and the LAN branch. If both
            ' NullChecks return True, the LAN call runs last and leaves its setting in place.
            If gf_ComPort_NullCheck(XCons.enmSerialList_ComPort.IOB) = True Then
                gf_ComPort_SetButton(XCons.enmSerialList_ComPort.IOB, cmdIOBOpen, cmdIOBClose)
            End If
            If gf_LanPort_NullCheck(XCons.enmSerialList_LanPort.IOB) = True Then
                gf_LanPort_SetButton(XCons.enmSerialList_LanPort.IOB, cmdIOBOpen, cmdIOBClose)
            End If

            gf_ComPort_SetButton(XCons.enmSerialList_ComPort.LED, cmdLEDOpen, cmdLEDClose)

            ' This is called directly with a Nothing sender. It runs only after the combo boxes
            ' and buttons are prepared.
            cmdLoad_Click(Nothing, EventArgs.Empty)

            ' The interval is 1000 ms, one tick per second. Both timers stay stopped until started
            ' elsewhere.
            LiveTimer = New Timer()
            LiveTimer.Interval = 1000
            LiveTimer.Stop()
            TriggerTimer = New Timer()
            TriggerTimer.Interval = 1000
            TriggerTimer.Stop()
        Catch ex As Exception
            ' ex.ToString logs the exception type, message and stack trace. Controls set up before
            ' the failure keep their state.
            gf_Log_Keep(SectionName, "폼화면 로드에 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
        End Try
    End Sub

    Private Sub Form_Closing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' This clears the flag before disposal, so it is reset even if disposal throws.
            gbAppSet = False

            ' If Form_Load failed before creating the timers, these calls throw and the Catch
            ' below logs the failure.
            LiveTimer.Dispose()
            TriggerTimer.Dispose()
        Catch ex As Exception
            gf_Log_Keep(SectionName, "폼화면 닫기에 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
        End Try
    End Sub

    Private Sub Form_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Only the first activation changes lbShow. Later activations find it already True.
        If lbShow = False Then
            lbShow = True
        End If
    End Sub

End Class
