Partial Public Class frmSystem_Settings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stops the main form's AgingTimer but leaves its interval as it is. cmdAgingStart_Click stops
    ''' the timer and sets a new interval before starting it again, so the next start always uses
    ''' the current cboAgingTime value.
    ''' </summary>
    Private Sub cmdAgingStop_Click(sender As Object, e As EventArgs) Handles cmdAgingStop.Click
        Try
            ' A failure here is reported but not rethrown. Every handler on this screen catches
            ' its own exceptions, so none escape the click event.
            frmApp_Main.AgingTimer.Stop()
        Catch ex As Exception
            MessageBox.Show("카메라 자동 촬영 정지에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Open decides which links to reconnect with the NullCheck helpers, while cmdIOBClose_Click
    ''' uses the Check helpers. As a result, open can act on a configured link that is not
    ''' connected, but close skips it.
    ''' </summary>
    Private Sub cmdIOBOpen_Click(sender As Object, e As EventArgs) Handles cmdIOBOpen.Click
        Try
            ' COM and LAN are checked separately. If both are configured, the board is reopened on
            ' both links and two result messages appear. An exception on the COM side skips the
            ' LAN side.
            If gf_ComPort_NullCheck(XCons.enmSerialList_ComPort.IOB) = True Then
                ' Closing first makes Open work as a reconnect when the port is already open.
                ComPort(XCons.enmSerialList_ComPort.IOB).PortClose()
                Dim returnValue As Boolean
                returnValue = ComPort(XCons.enmSerialList_ComPort.IOB).PortOpen()
                ' Button state is refreshed before the message, whether the open succeeded or
                ' failed.
                gf_ComPort_SetButton(XCons.enmSerialList_ComPort.IOB, cmdIOBOpen, cmdIOBClose)
                If returnValue Then
                    MessageBox.Show("입출력 COM포트 연결에 성공하였습니다.", "정보", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show("입출력 COM포트 연결에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If

            ' The LAN side uses LanPort slot IOB, which is 3 in XCons, while the COM side uses
            ' ComPort slot IOB, which is 1. The shared name stands for different indexes in the
            ' two arrays.
            If gf_LanPort_NullCheck(XCons.enmSerialList_LanPort.IOB) = True Then
                LanPort(XCons.enmSerialList_LanPort.IOB).PortClose()
                Dim returnValue As Boolean
                ' The LAN link is opened with PortDirectOpen, the same call the host buttons use,
                ' whereas the COM link above uses PortOpen.
                returnValue = LanPort(XCons.enmSerialList_LanPort.IOB).PortDirectOpen()
                ' This runs after the COM refresh and writes to the same cmdIOBOpen/cmdIOBClose
                ' pair. When both links are configured, the buttons end up showing the LAN result.
                gf_LanPort_SetButton(XCons.enmSerialList_LanPort.IOB, cmdIOBOpen, cmdIOBClose)
                If returnValue Then
                    MessageBox.Show("입출력 LAN포트 연결에 성공하였습니다.", "정보", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show("입출력 LAN포트 연결에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If

        Catch ex As Exception
            ' This message does not name the link that failed. Any success or failure message
            ' already shown for the COM link stays as the user saw it.
            MessageBox.Show("입출력 연결에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Each link is closed only when its Check helper returns True. If neither link passes, the
    ''' click does nothing and shows no message.
    ''' </summary>
    Private Sub cmdIOBClose_Click(sender As Object, e As EventArgs) Handles cmdIOBClose.Click
        Try
            ' Close also tries both links separately, and does not stop at the first one that
            ' succeeds.
            If gf_ComPort_Check(XCons.enmSerialList_ComPort.IOB) = True Then
                Dim returnValue As Boolean
                ' Here the Boolean from PortClose chooses the message. The host close handlers
                ' ignore that value and always report success.
                returnValue = ComPort(XCons.enmSerialList_ComPort.IOB).PortClose()
                gf_ComPort_SetButton(XCons.enmSerialList_ComPort.IOB, cmdIOBOpen, cmdIOBClose)
                If returnValue Then
                    MessageBox.Show("입출력 COM포트 끊기에 성공하였습니다.", "정보", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show("입출력 COM포트 끊기에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If

            If gf_LanPort_Check(XCons.enmSerialList_LanPort.IOB) = True Then
                Dim returnValue As Boolean
                returnValue = LanPort(XCons.enmSerialList_LanPort.IOB).PortClose()
                gf_LanPort_SetButton(XCons.enmSerialList_LanPort.IOB, cmdIOBOpen, cmdIOBClose)
                If returnValue Then
                    MessageBox.Show("입출력 LAN포트 끊기에 성공하였습니다.", "정보", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show("입출력 LAN포트 끊기에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If

        Catch ex As Exception
            MessageBox.Show("입출력 끊기에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' This sends the output-time setting straight from the combo index. Nothing is sent in the
    ''' LAN-specific form, because the call names only the COM slot.
    ''' </summary>
    Private Sub cmdIOBOutput_Click(sender As Object, e As EventArgs) Handles cmdIOBOutput.Click
        Try
            ' The same index is passed as both timer arguments. SelectedIndex is -1 when no item
            ' is chosen, and that value is passed through unchanged.
            gf_EPLSCIO_TX_OutputTimer(XCons.enmSerialList_ComPort.IOB, cboIOBOutput.SelectedIndex, cboIOBOutput.SelectedIndex)
        Catch ex As Exception
            MessageBox.Show("입출력 출력시간 설정에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdIOBLoop_Click(sender As Object, e As EventArgs) Handles cmdIOBLoop.Click
        Try
            ' The loop-detect signal goes out with fixed arguments 1 and 0, and the slot passed is
            ' always the COM IOB index, never the LAN one.
            gf_EPLSCIO_TX_Loop(XCons.enmSerialList_ComPort.IOB, 1, 0)
        Catch ex As Exception
            MessageBox.Show("입출력 루프검지 신호에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdIOBStrobe_Click(sender As Object, e As EventArgs) Handles cmdIOBStrobe.Click
        Try
            ' The strobe uses the same fixed arguments as the loop signal (1, 0). Only the called
            ' helper differs, so changing the values in one handler does not change the other.
            gf_EPLSCIO_TX_Strobe(XCons.enmSerialList_ComPort.IOB, 1, 0)
        Catch ex As Exception
            MessageBox.Show("입출력 스트로브 켜기에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Lock, unlock and raise all call gf_EPLSCIO_TX_GateUp and differ only in the second argument
    ''' (1, 0, 2). Keep these handlers consistent if the values change.
    ''' </summary>
    Private Sub cmdGateLock_Click(sender As Object, e As EventArgs) Handles cmdGateLock.Click
        Try
            gf_EPLSCIO_TX_GateUp(XCons.enmSerialList_ComPort.IOB, 1)
        Catch ex As Exception
            MessageBox.Show("차단기 연결하기에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdGateUnlock_Click(sender As Object, e As EventArgs) Handles cmdGateUnlock.Click
        Try
            gf_EPLSCIO_TX_GateUp(XCons.enmSerialList_ComPort.IOB, 0)
        Catch ex As Exception
            MessageBox.Show("차단기 연결끊기에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdGateUp_Click(sender As Object, e As EventArgs) Handles cmdGateUp.Click
        Try
            gf_EPLSCIO_TX_GateUp(XCons.enmSerialList_ComPort.IOB, 2)
        Catch ex As Exception
            MessageBox.Show("차단기 차단바 열림에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdGateDown_Click(sender As Object, e As EventArgs) Handles cmdGateDown.Click
        Try
            ' Lowering uses the same second argument (2) as raising, but through
            ' gf_EPLSCIO_TX_GateDown.
            gf_EPLSCIO_TX_GateDown(XCons.enmSerialList_ComPort.IOB, 2)
        Catch ex As Exception
            MessageBox.Show("차단기 차단바 닫힘에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The sign has only a COM slot, so there is no LAN branch. An exception and a False result
    ''' show the same text, so the user cannot tell them apart.
    ''' </summary>
    Private Sub cmdLEDOpen_Click(sender As Object, e As EventArgs) Handles cmdLEDOpen.Click
        Try
            Dim returnValue As Boolean
            ' Unlike the I/O board, the sign port is opened without a prior check or close.
            returnValue = ComPort(XCons.enmSerialList_ComPort.LED).PortOpen()
            ' The buttons are refreshed from the port state after the attempt, before the message
            ' box blocks. They are therefore already correct while the message is on screen.
            gf_ComPort_SetButton(XCons.enmSerialList_ComPort.LED, cmdLEDOpen, cmdLEDClose)

            If returnValue Then
                MessageBox.Show("전광판 연결에 성공하였습니다.", "정보", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("전광판 연결에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            MessageBox.Show("전광판 연결에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdLEDClose_Click(sender As Object, e As EventArgs) Handles cmdLEDClose.Click
        Try
            Dim returnValue As Boolean
            ' Close is called without a prior Check, so closing a port that is already closed
            ' still goes through PortClose. The message follows its returned value.
            returnValue = ComPort(XCons.enmSerialList_ComPort.LED).PortClose()
            gf_ComPort_SetButton(XCons.enmSerialList_ComPort.LED, cmdLEDOpen, cmdLEDClose)

            If returnValue Then
                MessageBox.Show("전광판 끊기에 성공하였습니다.", "정보", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("전광판 끊기에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            MessageBox.Show("전광판 끊기에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdLEDOn_Click(sender As Object, e As EventArgs) Handles cmdLEDOn.Click
        Try
            ' Power on and power off show nothing when they succeed. Only an exception produces
            ' feedback, so a silent click does not confirm that the sign reacted.
            gf_EPLSLED_TX_PowerOn(XCons.enmSerialList_ComPort.LED)
        Catch ex As Exception
            MessageBox.Show("전광판 전원켜기에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdLEDOff_Click(sender As Object, e As EventArgs) Handles cmdLEDOff.Click
        Try
            ' This passes the same LED COM slot as power on, so both power commands always target
            ' one port.
            gf_EPLSLED_TX_PowerOff(XCons.enmSerialList_ComPort.LED)
        Catch ex As Exception
            MessageBox.Show("전광판 전원끄기에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdLEDShow_Click(sender As Object, e As EventArgs) Handles cmdLEDShow.Click
        Try
            ' Unlike the power calls, gf_Display_Keep is called with no slot argument. A
            ' successful display is silent, and only an exception reaches the error message.
            gf_Display_Keep()
        Catch ex As Exception
            MessageBox.Show("전광판 문구출력에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
