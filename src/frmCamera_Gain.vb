' Edits the gain, shutter and start/end time settings held in one entry of the shared T_GAIN_LIST
' array, chosen by lnIdx. Form_Load fills the ten gain and ten shutter combo boxes with their
' choices. Form_Start runs the load handler, which refreshes the entry through gf_Camera_LumaLoad
' and copies its fields into the controls. The save handler works the other way: it writes the
' control values back into the same entry and then calls gf_Camera_LumaSave. Load and save both
' depend on lnIdx, which must already point at a valid entry.
Option Explicit On

''' <summary>
''' Settings screen for one month's gain, shutter and time-period values, selected by lnIdx.
''' </summary>
Public Class frmCamera_Gain
    ' 클래스 변수
    Dim SectionName As String = String.Empty
    ''' <summary>
    ''' Set to True on the first activation; nothing else in this form reads it.
    ''' </summary>
    Dim lbShow As Boolean = False
    ''' <summary>
    ''' Index into T_GAIN_LIST that is shared by the load and save handlers, so both always read and
    ''' write the same entry.
    ''' </summary>
    Dim lnIdx As Integer = 0

    ''' <summary>
    ''' This must be called before Form_Start, because lnIdx picks the month (1 to 12) whose entry
    ''' is loaded and saved. If it is never called, entry 0 is used.
    ''' </summary>
    Public Sub Form_Data(anIdx As Integer)
        ' The index is stored without a range check. An index outside T_GAIN_LIST makes the later
        ' load or save throw, and that handler's Catch reports it as a failure.
        lnIdx = anIdx
    End Sub

    ''' <summary>
    ''' The upper-cased form name becomes the log section for every gf_Log_Keep entry this form
    ''' writes.
    ''' </summary>
    Private Sub Form_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' 섹션 이름
        SectionName = UCase(Me.Name)

        ' One Try covers all twenty list fills, so the first exception leaves the remaining combo
        ' boxes unfilled and is only logged, not shown to the user.
        Try

            ' 콤보박스 리스트 설정
            Call gf_Camera_SetGain(Me.cboGain1)
            Call gf_Camera_SetGain(Me.cboGain2)
            Call gf_Camera_SetGain(Me.cboGain3)
            Call gf_Camera_SetGain(Me.cboGain4)
            Call gf_Camera_SetGain(Me.cboGain5)
            Call gf_Camera_SetGain(Me.cboGain6)
            Call gf_Camera_SetGain(Me.cboGain7)
            Call gf_Camera_SetGain(Me.cboGain8)
            Call gf_Camera_SetGain(Me.cboGain9)
            Call gf_Camera_SetGain(Me.cboGain10)

            Call gf_Camera_SetShutter(Me.cboShutter1)
            Call gf_Camera_SetShutter(Me.cboShutter2)
            Call gf_Camera_SetShutter(Me.cboShutter3)
            Call gf_Camera_SetShutter(Me.cboShutter4)
            Call gf_Camera_SetShutter(Me.cboShutter5)
            Call gf_Camera_SetShutter(Me.cboShutter6)
            Call gf_Camera_SetShutter(Me.cboShutter7)
            Call gf_Camera_SetShutter(Me.cboShutter8)
            Call gf_Camera_SetShutter(Me.cboShutter9)
            Call gf_Camera_SetShutter(Me.cboShutter10)

        Catch ex As Exception

            ' 로그 저장
            gf_Log_Keep(SectionName, "폼화면 로드에 실패하였습니다." + Space(1) + "(원인 : " & ex.ToString & ")")

        End Try

    End Sub

    Private Sub Form_Closing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' Only the first activation changes lbShow; later activations do nothing.
    ''' </summary>
    Private Sub Form_Activated(sender As Object, e As EventArgs) Handles Me.Activated

        ' 한번 띄우면
        If (lbShow = False) Then

            ' 초기에 한번만 실행
            lbShow = True

        End If

    End Sub

    ''' <summary>
    ''' Reuses the Load button handler with a Nothing sender, so starting the form and pressing Load
    ''' behave the same way.
    ''' </summary>
    Public Sub Form_Start()

        ' cmdLoad_Click catches its own exceptions and shows a message box, so this log entry is
        ' reached only if something escapes that handler.
        Try

            ' 데이터 조회
            Call cmdLoad_Click(Nothing, System.EventArgs.Empty)

        Catch ex As Exception

            ' 로그 저장
            gf_Log_Keep(SectionName, "폼화면 시작에 실패하였습니다." + Space(1) + "(원인 : " & ex.ToString & ")")

        End Try

    End Sub

    Private Sub cmdLoad_Click(sender As Object, e As EventArgs) Handles cmdLoad.Click

        ' Records a failed gf_Camera_LumaLoad without stopping the copy below; the error is
        ' reported only after the controls are filled.
        Dim lbError As Boolean = False

        Try
            ' 가장 최근에 설정한 데이터
            If gf_Camera_LumaLoad(lnIdx) = False Then lbError = True

            ' These values come from T_GAIN_LIST(lnIdx) even when the load call returned False, so
            ' the controls show whatever the entry held before.
            Me.cboGain1.Text = T_GAIN_LIST(lnIdx).GainRaw1
            Me.cboGain2.Text = T_GAIN_LIST(lnIdx).GainRaw2
            Me.cboGain3.Text = T_GAIN_LIST(lnIdx).GainRaw3
            Me.cboGain4.Text = T_GAIN_LIST(lnIdx).GainRaw4
            Me.cboGain5.Text = T_GAIN_LIST(lnIdx).GainRaw5
            Me.cboGain6.Text = T_GAIN_LIST(lnIdx).GainRaw6
            Me.cboGain7.Text = T_GAIN_LIST(lnIdx).GainRaw7
            Me.cboGain8.Text = T_GAIN_LIST(lnIdx).GainRaw8
            Me.cboGain9.Text = T_GAIN_LIST(lnIdx).GainRaw9
            Me.cboGain10.Text = T_GAIN_LIST(lnIdx).GainRaw10

            Me.cboShutter1.Text = T_GAIN_LIST(lnIdx).ExposureTimeAbs1
            Me.cboShutter2.Text = T_GAIN_LIST(lnIdx).ExposureTimeAbs2
            Me.cboShutter3.Text = T_GAIN_LIST(lnIdx).ExposureTimeAbs3
            Me.cboShutter4.Text = T_GAIN_LIST(lnIdx).ExposureTimeAbs4
            Me.cboShutter5.Text = T_GAIN_LIST(lnIdx).ExposureTimeAbs5
            Me.cboShutter6.Text = T_GAIN_LIST(lnIdx).ExposureTimeAbs6
            Me.cboShutter7.Text = T_GAIN_LIST(lnIdx).ExposureTimeAbs7
            Me.cboShutter8.Text = T_GAIN_LIST(lnIdx).ExposureTimeAbs8
            Me.cboShutter9.Text = T_GAIN_LIST(lnIdx).ExposureTimeAbs9
            Me.cboShutter10.Text = T_GAIN_LIST(lnIdx).ExposureTimeAbs10

            ' The stored time string is prefixed with today's date so that Convert.ToDateTime can
            ' parse a full value. For example, "08:30:00" becomes today's date at 08:30:00. Only
            ' the time part matters, because save formats it back to HH:mm:ss. An empty or
            ' malformed string throws here, which leaves this and every later picker unchanged and
            ' shows the error message.
            Me.dtpSTime1.Value = Convert.ToDateTime(Format(Now(), "yyyy-MM-dd") & Space(1) & T_GAIN_LIST(lnIdx).GainSTime1)
            Me.dtpSTime2.Value = Convert.ToDateTime(Format(Now(), "yyyy-MM-dd") & Space(1) & T_GAIN_LIST(lnIdx).GainSTime2)
            Me.dtpSTime3.Value = Convert.ToDateTime(Format(Now(), "yyyy-MM-dd") & Space(1) & T_GAIN_LIST(lnIdx).GainSTime3)
            Me.dtpSTime4.Value = Convert.ToDateTime(Format(Now(), "yyyy-MM-dd") & Space(1) & T_GAIN_LIST(lnIdx).GainSTime4)
            Me.dtpSTime5.Value = Convert.ToDateTime(Format(Now(), "yyyy-MM-dd") & Space(1) & T_GAIN_LIST(lnIdx).GainSTime5)
            Me.dtpETime1.Value = Convert.ToDateTime(Format(Now(), "yyyy-MM-dd") & Space(1) & T_GAIN_LIST(lnIdx).GainETime1)
            Me.dtpETime2.Value = Convert.ToDateTime(Format(Now(), "yyyy-MM-dd") & Space(1) & T_GAIN_LIST(lnIdx).GainETime2)
            Me.dtpETime3.Value = Convert.ToDateTime(Format(Now(), "yyyy-MM-dd") & Space(1) & T_GAIN_LIST(lnIdx).GainETime3)
            Me.dtpETime4.Value = Convert.ToDateTime(Format(Now(), "yyyy-MM-dd") & Space(1) & T_GAIN_LIST(lnIdx).GainETime4)
            Me.dtpETime5.Value = Convert.ToDateTime(Format(Now(), "yyyy-MM-dd") & Space(1) & T_GAIN_LIST(lnIdx).GainETime5)

            ' A False result from the load call is reported here, after all controls have been
            ' filled.
            If (lbError = True) Then

                MessageBox.Show("조회에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If

        Catch ex As Exception

            MessageBox.Show("조회에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click

        Dim lbError As Boolean = False

        ' Each empty combo box text is stored as 0, and any other text goes through CInt. For
        ' example, "" gives 0, "12" gives 12, and "12.5" gives 12. Non-numeric text throws, so the
        ' fields assigned before it keep their new values in T_GAIN_LIST, gf_Camera_LumaSave is
        ' never called, and the failure message is shown.
        Try

            ' 가장 최근에 설정한 데이터
            T_GAIN_LIST(lnIdx).GainRaw1 = CInt(IIf(Len(Me.cboGain1.Text) < 1, 0, Me.cboGain1.Text))
            T_GAIN_LIST(lnIdx).GainRaw2 = CInt(IIf(Len(Me.cboGain2.Text) < 1, 0, Me.cboGain2.Text))
            T_GAIN_LIST(lnIdx).GainRaw3 = CInt(IIf(Len(Me.cboGain3.Text) < 1, 0, Me.cboGain3.Text))
            T_GAIN_LIST(lnIdx).GainRaw4 = CInt(IIf(Len(Me.cboGain4.Text) < 1, 0, Me.cboGain4.Text))
            T_GAIN_LIST(lnIdx).GainRaw5 = CInt(IIf(Len(Me.cboGain5.Text) < 1, 0, Me.cboGain5.Text))
            T_GAIN_LIST(lnIdx).GainRaw6 = CInt(IIf(Len(Me.cboGain6.Text) < 1, 0, Me.cboGain6.Text))
            T_GAIN_LIST(lnIdx).GainRaw7 = CInt(IIf(Len(Me.cboGain7.Text) < 1, 0, Me.cboGain7.Text))
            T_GAIN_LIST(lnIdx).GainRaw8 = CInt(IIf(Len(Me.cboGain8.Text) < 1, 0, Me.cboGain8.Text))
            T_GAIN_LIST(lnIdx).GainRaw9 = CInt(IIf(Len(Me.cboGain9.Text) < 1, 0, Me.cboGain9.Text))
            T_GAIN_LIST(lnIdx).GainRaw10 = CInt(IIf(Len(Me.cboGain10.Text) < 1, 0, Me.cboGain10.Text))

            T_GAIN_LIST(lnIdx).ExposureTimeAbs1 = CInt(IIf(Len(Me.cboShutter1.Text) < 1, 0, Me.cboShutter1.Text))
            T_GAIN_LIST(lnIdx).ExposureTimeAbs2 = CInt(IIf(Len(Me.cboShutter2.Text) < 1, 0, Me.cboShutter2.Text))
            T_GAIN_LIST(lnIdx).ExposureTimeAbs3 = CInt(IIf(Len(Me.cboShutter3.Text) < 1, 0, Me.cboShutter3.Text))
            T_GAIN_LIST(lnIdx).ExposureTimeAbs4 = CInt(IIf(Len(Me.cboShutter4.Text) < 1, 0, Me.cboShutter4.Text))
            T_GAIN_LIST(lnIdx).ExposureTimeAbs5 = CInt(IIf(Len(Me.cboShutter5.Text) < 1, 0, Me.cboShutter5.Text))
            T_GAIN_LIST(lnIdx).ExposureTimeAbs6 = CInt(IIf(Len(Me.cboShutter6.Text) < 1, 0, Me.cboShutter6.Text))
            T_GAIN_LIST(lnIdx).ExposureTimeAbs7 = CInt(IIf(Len(Me.cboShutter7.Text) < 1, 0, Me.cboShutter7.Text))
            T_GAIN_LIST(lnIdx).ExposureTimeAbs8 = CInt(IIf(Len(Me.cboShutter8.Text) < 1, 0, Me.cboShutter8.Text))
            T_GAIN_LIST(lnIdx).ExposureTimeAbs9 = CInt(IIf(Len(Me.cboShutter9.Text) < 1, 0, Me.cboShutter9.Text))
            T_GAIN_LIST(lnIdx).ExposureTimeAbs10 = CInt(IIf(Len(Me.cboShutter10.Text) < 1, 0, Me.cboShutter10.Text))

            ' Each Raw exposure value is set equal to its Abs value, so both fields always hold
            ' what the shutter box showed.
            T_GAIN_LIST(lnIdx).ExposureTimeRaw1 = T_GAIN_LIST(lnIdx).ExposureTimeAbs1
            T_GAIN_LIST(lnIdx).ExposureTimeRaw2 = T_GAIN_LIST(lnIdx).ExposureTimeAbs2
            T_GAIN_LIST(lnIdx).ExposureTimeRaw3 = T_GAIN_LIST(lnIdx).ExposureTimeAbs3
            T_GAIN_LIST(lnIdx).ExposureTimeRaw4 = T_GAIN_LIST(lnIdx).ExposureTimeAbs4
            T_GAIN_LIST(lnIdx).ExposureTimeRaw5 = T_GAIN_LIST(lnIdx).ExposureTimeAbs5
            T_GAIN_LIST(lnIdx).ExposureTimeRaw6 = T_GAIN_LIST(lnIdx).ExposureTimeAbs6
            T_GAIN_LIST(lnIdx).ExposureTimeRaw7 = T_GAIN_LIST(lnIdx).ExposureTimeAbs7
            T_GAIN_LIST(lnIdx).ExposureTimeRaw8 = T_GAIN_LIST(lnIdx).ExposureTimeAbs8
            T_GAIN_LIST(lnIdx).ExposureTimeRaw9 = T_GAIN_LIST(lnIdx).ExposureTimeAbs9
            T_GAIN_LIST(lnIdx).ExposureTimeRaw10 = T_GAIN_LIST(lnIdx).ExposureTimeAbs10

            ' Only the time of day is kept, as a 24-hour HH:mm:ss string; the picker's date is
            ' dropped. This is the same form that cmdLoad_Click parses back.
            T_GAIN_LIST(lnIdx).GainSTime1 = Format(Me.dtpSTime1.Value, "HH:mm:ss")
            T_GAIN_LIST(lnIdx).GainSTime2 = Format(Me.dtpSTime2.Value, "HH:mm:ss")
            T_GAIN_LIST(lnIdx).GainSTime3 = Format(Me.dtpSTime3.Value, "HH:mm:ss")
            T_GAIN_LIST(lnIdx).GainSTime4 = Format(Me.dtpSTime4.Value, "HH:mm:ss")
            T_GAIN_LIST(lnIdx).GainSTime5 = Format(Me.dtpSTime5.Value, "HH:mm:ss")
            T_GAIN_LIST(lnIdx).GainETime1 = Format(Me.dtpETime1.Value, "HH:mm:ss")
            T_GAIN_LIST(lnIdx).GainETime2 = Format(Me.dtpETime2.Value, "HH:mm:ss")
            T_GAIN_LIST(lnIdx).GainETime3 = Format(Me.dtpETime3.Value, "HH:mm:ss")
            T_GAIN_LIST(lnIdx).GainETime4 = Format(Me.dtpETime4.Value, "HH:mm:ss")
            T_GAIN_LIST(lnIdx).GainETime5 = Format(Me.dtpETime5.Value, "HH:mm:ss")


            ' The entry is persisted only after all thirty fields have been copied, so
            ' gf_Camera_LumaSave sees a complete entry.
            If gf_Camera_LumaSave(lnIdx) = False Then lbError = True

            ' Success is reported only when gf_Camera_LumaSave returned True and no conversion
            ' threw.
            If (lbError = False) Then

                MessageBox.Show("저장에 성공하였습니다.", "정보", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Else

                MessageBox.Show("저장에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If

        Catch ex As Exception

            ' Any exception during conversion or saving ends up here. By then, some T_GAIN_LIST
            ' fields may already hold the new values.
            MessageBox.Show("저장에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    ''' <summary>
    ''' Closing raises FormClosing, whose handler does nothing, so nothing is saved on close.
    ''' </summary>
    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click

        ' 폼 닫기
        Me.Close()

    End Sub
End Class
