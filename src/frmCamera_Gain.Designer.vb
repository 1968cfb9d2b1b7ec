<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCamera_Gain
    Inherits System.Windows.Forms.Form

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdLoad = New System.Windows.Forms.Button()
        Me.panTitle1 = New System.Windows.Forms.Panel()
        Me.labTitle1 = New System.Windows.Forms.Label()
        Me.panGain1 = New System.Windows.Forms.Panel()
        Me.cboShutter1 = New System.Windows.Forms.ComboBox()
        Me.cboGain1 = New System.Windows.Forms.ComboBox()
        Me.labShutterUnit1 = New System.Windows.Forms.Label()
        Me.labGainUnit1 = New System.Windows.Forms.Label()
        Me.labGain1 = New System.Windows.Forms.Label()
        Me.panGain2 = New System.Windows.Forms.Panel()
        Me.cboShutter2 = New System.Windows.Forms.ComboBox()
        Me.cboGain2 = New System.Windows.Forms.ComboBox()
        Me.labShutterUnit2 = New System.Windows.Forms.Label()
        Me.labGainUnit2 = New System.Windows.Forms.Label()
        Me.labGain2 = New System.Windows.Forms.Label()
        Me.panGain3 = New System.Windows.Forms.Panel()
        Me.cboShutter3 = New System.Windows.Forms.ComboBox()
        Me.cboGain3 = New System.Windows.Forms.ComboBox()
        Me.labShutterUnit3 = New System.Windows.Forms.Label()
        Me.labGainUnit3 = New System.Windows.Forms.Label()
        Me.labGain3 = New System.Windows.Forms.Label()
        Me.panGain4 = New System.Windows.Forms.Panel()
        Me.labShutterUnit4 = New System.Windows.Forms.Label()
        Me.labGainUnit4 = New System.Windows.Forms.Label()
        Me.labGain4 = New System.Windows.Forms.Label()
        Me.cboShutter4 = New System.Windows.Forms.ComboBox()
        Me.cboGain4 = New System.Windows.Forms.ComboBox()
        Me.panGain5 = New System.Windows.Forms.Panel()
        Me.labShutterUnit5 = New System.Windows.Forms.Label()
        Me.labGainUnit5 = New System.Windows.Forms.Label()
        Me.labGain5 = New System.Windows.Forms.Label()
        Me.cboShutter5 = New System.Windows.Forms.ComboBox()
        Me.cboGain5 = New System.Windows.Forms.ComboBox()
        Me.panTitle2 = New System.Windows.Forms.Panel()
        Me.labTitle2 = New System.Windows.Forms.Label()
        Me.panGain6 = New System.Windows.Forms.Panel()
        Me.labShutterUnit6 = New System.Windows.Forms.Label()
        Me.labGainUnit6 = New System.Windows.Forms.Label()
        Me.labGain6 = New System.Windows.Forms.Label()
        Me.cboShutter6 = New System.Windows.Forms.ComboBox()
        Me.cboGain6 = New System.Windows.Forms.ComboBox()
        Me.panGain7 = New System.Windows.Forms.Panel()
        Me.labShutterUnit7 = New System.Windows.Forms.Label()
        Me.labGainUnit7 = New System.Windows.Forms.Label()
        Me.labGain7 = New System.Windows.Forms.Label()
        Me.cboShutter7 = New System.Windows.Forms.ComboBox()
        Me.cboGain7 = New System.Windows.Forms.ComboBox()
        Me.panGain8 = New System.Windows.Forms.Panel()
        Me.labShutterUnit8 = New System.Windows.Forms.Label()
        Me.labGainUnit8 = New System.Windows.Forms.Label()
        Me.labGain8 = New System.Windows.Forms.Label()
        Me.cboShutter8 = New System.Windows.Forms.ComboBox()
        Me.cboGain8 = New System.Windows.Forms.ComboBox()
        Me.panGain9 = New System.Windows.Forms.Panel()
        Me.labShutterUnit9 = New System.Windows.Forms.Label()
        Me.labGainUnit9 = New System.Windows.Forms.Label()
        Me.labGain9 = New System.Windows.Forms.Label()
        Me.cboShutter9 = New System.Windows.Forms.ComboBox()
        Me.cboGain9 = New System.Windows.Forms.ComboBox()
        Me.panGain10 = New System.Windows.Forms.Panel()
        Me.labShutterUnit10 = New System.Windows.Forms.Label()
        Me.labGainUnit10 = New System.Windows.Forms.Label()
        Me.labGain10 = New System.Windows.Forms.Label()
        Me.cboShutter10 = New System.Windows.Forms.ComboBox()
        Me.cboGain10 = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.panTime1 = New System.Windows.Forms.Panel()
        Me.labETimeUnit1 = New System.Windows.Forms.Label()
        Me.dtpETime1 = New System.Windows.Forms.DateTimePicker()
        Me.labSTimeUnit1 = New System.Windows.Forms.Label()
        Me.dtpSTime1 = New System.Windows.Forms.DateTimePicker()
        Me.labTime1 = New System.Windows.Forms.Label()
        Me.panTime2 = New System.Windows.Forms.Panel()
        Me.labETimeUnit2 = New System.Windows.Forms.Label()
        Me.dtpETime2 = New System.Windows.Forms.DateTimePicker()
        Me.labSTimeUnit2 = New System.Windows.Forms.Label()
        Me.dtpSTime2 = New System.Windows.Forms.DateTimePicker()
        Me.labTime2 = New System.Windows.Forms.Label()
        Me.panTime4 = New System.Windows.Forms.Panel()
        Me.labETimeUnit4 = New System.Windows.Forms.Label()
        Me.dtpETime4 = New System.Windows.Forms.DateTimePicker()
        Me.labSTimeUnit4 = New System.Windows.Forms.Label()
        Me.dtpSTime4 = New System.Windows.Forms.DateTimePicker()
        Me.labTime4 = New System.Windows.Forms.Label()
        Me.panTime5 = New System.Windows.Forms.Panel()
        Me.labETimeUnit5 = New System.Windows.Forms.Label()
        Me.dtpETime5 = New System.Windows.Forms.DateTimePicker()
        Me.labSTimeUnit5 = New System.Windows.Forms.Label()
        Me.dtpSTime5 = New System.Windows.Forms.DateTimePicker()
        Me.labTime5 = New System.Windows.Forms.Label()
        Me.panTime3 = New System.Windows.Forms.Panel()
        Me.labETimeUnit3 = New System.Windows.Forms.Label()
        Me.dtpETime3 = New System.Windows.Forms.DateTimePicker()
        Me.labSTimeUnit3 = New System.Windows.Forms.Label()
        Me.dtpSTime3 = New System.Windows.Forms.DateTimePicker()
        Me.labTime3 = New System.Windows.Forms.Label()
        Me.panTitle1.SuspendLayout()
        Me.panGain1.SuspendLayout()
        Me.panGain2.SuspendLayout()
        Me.panGain3.SuspendLayout()
        Me.panGain4.SuspendLayout()
        Me.panGain5.SuspendLayout()
        Me.panTitle2.SuspendLayout()
        Me.panGain6.SuspendLayout()
        Me.panGain7.SuspendLayout()
        Me.panGain8.SuspendLayout()
        Me.panGain9.SuspendLayout()
        Me.panGain10.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.panTime1.SuspendLayout()
        Me.panTime2.SuspendLayout()
        Me.panTime4.SuspendLayout()
        Me.panTime5.SuspendLayout()
        Me.panTime3.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(366, 624)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(80, 40)
        Me.cmdSave.TabIndex = 29
        Me.cmdSave.Text = "저장"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(452, 624)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(80, 40)
        Me.cmdClose.TabIndex = 30
        Me.cmdClose.Text = "닫기"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdLoad
        '
        Me.cmdLoad.Location = New System.Drawing.Point(280, 624)
        Me.cmdLoad.Name = "cmdLoad"
        Me.cmdLoad.Size = New System.Drawing.Size(80, 40)
        Me.cmdLoad.TabIndex = 28
        Me.cmdLoad.Text = "조회"
        Me.cmdLoad.UseVisualStyleBackColor = True
        '
        'panTitle1
        '
        Me.panTitle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.panTitle1.Controls.Add(Me.labTitle1)
        Me.panTitle1.Location = New System.Drawing.Point(12, 12)
        Me.panTitle1.Name = "panTitle1"
        Me.panTitle1.Size = New System.Drawing.Size(520, 30)
        Me.panTitle1.TabIndex = 104
        '
        'labTitle1
        '
        Me.labTitle1.AutoSize = True
        Me.labTitle1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.labTitle1.ForeColor = System.Drawing.Color.DarkTurquoise
        Me.labTitle1.Location = New System.Drawing.Point(9, 9)
        Me.labTitle1.Name = "labTitle1"
        Me.labTitle1.Size = New System.Drawing.Size(176, 12)
        Me.labTitle1.TabIndex = 100
        Me.labTitle1.Text = "시간대별 밝기 / 셔터 [맑음]"
        '
        'panGain1
        '
        Me.panGain1.BackColor = System.Drawing.Color.Gainsboro
        Me.panGain1.Controls.Add(Me.cboShutter1)
        Me.panGain1.Controls.Add(Me.cboGain1)
        Me.panGain1.Controls.Add(Me.labShutterUnit1)
        Me.panGain1.Controls.Add(Me.labGainUnit1)
        Me.panGain1.Controls.Add(Me.labGain1)
        Me.panGain1.Location = New System.Drawing.Point(12, 43)
        Me.panGain1.Name = "panGain1"
        Me.panGain1.Size = New System.Drawing.Size(520, 30)
        Me.panGain1.TabIndex = 118
        '
        'cboShutter1
        '
        Me.cboShutter1.FormattingEnabled = True
        Me.cboShutter1.Location = New System.Drawing.Point(325, 5)
        Me.cboShutter1.Name = "cboShutter1"
        Me.cboShutter1.Size = New System.Drawing.Size(152, 20)
        Me.cboShutter1.TabIndex = 1
        '
        'cboGain1
        '
        Me.cboGain1.FormattingEnabled = True
        Me.cboGain1.Location = New System.Drawing.Point(119, 5)
        Me.cboGain1.Name = "cboGain1"
        Me.cboGain1.Size = New System.Drawing.Size(151, 20)
        Me.cboGain1.TabIndex = 0
        '
        'labShutterUnit1
        '
        Me.labShutterUnit1.AutoSize = True
        Me.labShutterUnit1.Location = New System.Drawing.Point(481, 9)
        Me.labShutterUnit1.Name = "labShutterUnit1"
        Me.labShutterUnit1.Size = New System.Drawing.Size(29, 12)
        Me.labShutterUnit1.TabIndex = 100
        Me.labShutterUnit1.Text = "(us)"
        '
        'labGainUnit1
        '
        Me.labGainUnit1.AutoSize = True
        Me.labGainUnit1.Location = New System.Drawing.Point(274, 9)
        Me.labGainUnit1.Name = "labGainUnit1"
        Me.labGainUnit1.Size = New System.Drawing.Size(30, 12)
        Me.labGainUnit1.TabIndex = 100
        Me.labGainUnit1.Text = "(dB)"
        '
        'labGain1
        '
        Me.labGain1.AutoSize = True
        Me.labGain1.Location = New System.Drawing.Point(9, 9)
        Me.labGain1.Name = "labGain1"
        Me.labGain1.Size = New System.Drawing.Size(95, 12)
        Me.labGain1.TabIndex = 100
        Me.labGain1.Text = "아침 밝기 / 셔터"
        '
        'panGain2
        '
        Me.panGain2.BackColor = System.Drawing.Color.Gainsboro
        Me.panGain2.Controls.Add(Me.cboShutter2)
        Me.panGain2.Controls.Add(Me.cboGain2)
        Me.panGain2.Controls.Add(Me.labShutterUnit2)
        Me.panGain2.Controls.Add(Me.labGainUnit2)
        Me.panGain2.Controls.Add(Me.labGain2)
        Me.panGain2.Location = New System.Drawing.Point(12, 74)
        Me.panGain2.Name = "panGain2"
        Me.panGain2.Size = New System.Drawing.Size(520, 30)
        Me.panGain2.TabIndex = 119
        '
        'cboShutter2
        '
        Me.cboShutter2.FormattingEnabled = True
        Me.cboShutter2.Location = New System.Drawing.Point(325, 5)
        Me.cboShutter2.Name = "cboShutter2"
        Me.cboShutter2.Size = New System.Drawing.Size(152, 20)
        Me.cboShutter2.TabIndex = 3
        '
        'cboGain2
        '
        Me.cboGain2.FormattingEnabled = True
        Me.cboGain2.Location = New System.Drawing.Point(119, 5)
        Me.cboGain2.Name = "cboGain2"
        Me.cboGain2.Size = New System.Drawing.Size(151, 20)
        Me.cboGain2.TabIndex = 2
        '
        'labShutterUnit2
        '
        Me.labShutterUnit2.AutoSize = True
        Me.labShutterUnit2.Location = New System.Drawing.Point(481, 9)
        Me.labShutterUnit2.Name = "labShutterUnit2"
        Me.labShutterUnit2.Size = New System.Drawing.Size(29, 12)
        Me.labShutterUnit2.TabIndex = 100
        Me.labShutterUnit2.Text = "(us)"
        '
        'labGainUnit2
        '
        Me.labGainUnit2.AutoSize = True
        Me.labGainUnit2.Location = New System.Drawing.Point(274, 9)
        Me.labGainUnit2.Name = "labGainUnit2"
        Me.labGainUnit2.Size = New System.Drawing.Size(30, 12)
        Me.labGainUnit2.TabIndex = 100
        Me.labGainUnit2.Text = "(dB)"
        '
        'labGain2
        '
        Me.labGain2.AutoSize = True
        Me.labGain2.Location = New System.Drawing.Point(9, 9)
        Me.labGain2.Name = "labGain2"
        Me.labGain2.Size = New System.Drawing.Size(95, 12)
        Me.labGain2.TabIndex = 100
        Me.labGain2.Text = "오전 밝기 / 셔터"
        '
        'panGain3
        '
        Me.panGain3.BackColor = System.Drawing.Color.Gainsboro
        Me.panGain3.Controls.Add(Me.cboShutter3)
        Me.panGain3.Controls.Add(Me.cboGain3)
        Me.panGain3.Controls.Add(Me.labShutterUnit3)
        Me.panGain3.Controls.Add(Me.labGainUnit3)
        Me.panGain3.Controls.Add(Me.labGain3)
        Me.panGain3.Location = New System.Drawing.Point(12, 105)
        Me.panGain3.Name = "panGain3"
        Me.panGain3.Size = New System.Drawing.Size(520, 30)
        Me.panGain3.TabIndex = 120
        '
        'cboShutter3
        '
        Me.cboShutter3.FormattingEnabled = True
        Me.cboShutter3.Location = New System.Drawing.Point(325, 5)
        Me.cboShutter3.Name = "cboShutter3"
        Me.cboShutter3.Size = New System.Drawing.Size(152, 20)
        Me.cboShutter3.TabIndex = 5
        '
        'cboGain3
        '
        Me.cboGain3.FormattingEnabled = True
        Me.cboGain3.Location = New System.Drawing.Point(119, 5)
        Me.cboGain3.Name = "cboGain3"
        Me.cboGain3.Size = New System.Drawing.Size(151, 20)
        Me.cboGain3.TabIndex = 4
        '
        'labShutterUnit3
        '
        Me.labShutterUnit3.AutoSize = True
        Me.labShutterUnit3.Location = New System.Drawing.Point(481, 9)
        Me.labShutterUnit3.Name = "labShutterUnit3"
        Me.labShutterUnit3.Size = New System.Drawing.Size(29, 12)
        Me.labShutterUnit3.TabIndex = 100
        Me.labShutterUnit3.Text = "(us)"
        '
        'labGainUnit3
        '
        Me.labGainUnit3.AutoSize = True
        Me.labGainUnit3.Location = New System.Drawing.Point(274, 9)
        Me.labGainUnit3.Name = "labGainUnit3"
        Me.labGainUnit3.Size = New System.Drawing.Size(30, 12)
        Me.labGainUnit3.TabIndex = 100
        Me.labGainUnit3.Text = "(dB)"
        '
        'labGain3
        '
        Me.labGain3.AutoSize = True
        Me.labGain3.Location = New System.Drawing.Point(9, 9)
        Me.labGain3.Name = "labGain3"
        Me.labGain3.Size = New System.Drawing.Size(95, 12)
        Me.labGain3.TabIndex = 100
        Me.labGain3.Text = "정오 밝기 / 셔터"
        '
        'panGain4
        '
        Me.panGain4.BackColor = System.Drawing.Color.Gainsboro
        Me.panGain4.Controls.Add(Me.labShutterUnit4)
        Me.panGain4.Controls.Add(Me.labGainUnit4)
        Me.panGain4.Controls.Add(Me.labGain4)
        Me.panGain4.Controls.Add(Me.cboShutter4)
        Me.panGain4.Controls.Add(Me.cboGain4)
        Me.panGain4.Location = New System.Drawing.Point(12, 136)
        Me.panGain4.Name = "panGain4"
        Me.panGain4.Size = New System.Drawing.Size(520, 30)
        Me.panGain4.TabIndex = 121
        '
        'labShutterUnit4
        '
        Me.labShutterUnit4.AutoSize = True
        Me.labShutterUnit4.Location = New System.Drawing.Point(481, 9)
        Me.labShutterUnit4.Name = "labShutterUnit4"
        Me.labShutterUnit4.Size = New System.Drawing.Size(29, 12)
        Me.labShutterUnit4.TabIndex = 100
        Me.labShutterUnit4.Text = "(us)"
        '
        'labGainUnit4
        '
        Me.labGainUnit4.AutoSize = True
        Me.labGainUnit4.Location = New System.Drawing.Point(274, 9)
        Me.labGainUnit4.Name = "labGainUnit4"
        Me.labGainUnit4.Size = New System.Drawing.Size(30, 12)
        Me.labGainUnit4.TabIndex = 100
        Me.labGainUnit4.Text = "(dB)"
        '
        'labGain4
        '
        Me.labGain4.AutoSize = True
        Me.labGain4.Location = New System.Drawing.Point(9, 9)
        Me.labGain4.Name = "labGain4"
        Me.labGain4.Size = New System.Drawing.Size(95, 12)
        Me.labGain4.TabIndex = 100
        Me.labGain4.Text = "오후 밝기 / 셔터"
        '
        'cboShutter4
        '
        Me.cboShutter4.FormattingEnabled = True
        Me.cboShutter4.Location = New System.Drawing.Point(325, 5)
        Me.cboShutter4.Name = "cboShutter4"
        Me.cboShutter4.Size = New System.Drawing.Size(152, 20)
        Me.cboShutter4.TabIndex = 7
        '
        'cboGain4
        '
        Me.cboGain4.FormattingEnabled = True
        Me.cboGain4.Location = New System.Drawing.Point(119, 5)
        Me.cboGain4.Name = "cboGain4"
        Me.cboGain4.Size = New System.Drawing.Size(151, 20)
        Me.cboGain4.TabIndex = 6
        '
        'panGain5
        '
        Me.panGain5.BackColor = System.Drawing.Color.Gainsboro
        Me.panGain5.Controls.Add(Me.labShutterUnit5)
        Me.panGain5.Controls.Add(Me.labGainUnit5)
        Me.panGain5.Controls.Add(Me.labGain5)
        Me.panGain5.Controls.Add(Me.cboShutter5)
        Me.panGain5.Controls.Add(Me.cboGain5)
        Me.panGain5.Location = New System.Drawing.Point(12, 167)
        Me.panGain5.Name = "panGain5"
        Me.panGain5.Size = New System.Drawing.Size(520, 30)
        Me.panGain5.TabIndex = 122
        '
        'labShutterUnit5
        '
        Me.labShutterUnit5.AutoSize = True
        Me.labShutterUnit5.Location = New System.Drawing.Point(481, 9)
        Me.labShutterUnit5.Name = "labShutterUnit5"
        Me.labShutterUnit5.Size = New System.Drawing.Size(29, 12)
        Me.labShutterUnit5.TabIndex = 100
        Me.labShutterUnit5.Text = "(us)"
        '
        'labGainUnit5
        '
        Me.labGainUnit5.AutoSize = True
        Me.labGainUnit5.Location = New System.Drawing.Point(274, 9)
        Me.labGainUnit5.Name = "labGainUnit5"
        Me.labGainUnit5.Size = New System.Drawing.Size(30, 12)
        Me.labGainUnit5.TabIndex = 100
        Me.labGainUnit5.Text = "(dB)"
        '
        'labGain5
        '
        Me.labGain5.AutoSize = True
        Me.labGain5.Location = New System.Drawing.Point(9, 9)
        Me.labGain5.Name = "labGain5"
        Me.labGain5.Size = New System.Drawing.Size(95, 12)
        Me.labGain5.TabIndex = 100
        Me.labGain5.Text = "야간 밝기 / 셔터"
        '
        'cboShutter5
        '
        Me.cboShutter5.FormattingEnabled = True
        Me.cboShutter5.Location = New System.Drawing.Point(325, 5)
        Me.cboShutter5.Name = "cboShutter5"
        Me.cboShutter5.Size = New System.Drawing.Size(152, 20)
        Me.cboShutter5.TabIndex = 9
        '
        'cboGain5
        '
        Me.cboGain5.FormattingEnabled = True
        Me.cboGain5.Location = New System.Drawing.Point(119, 5)
        Me.cboGain5.Name = "cboGain5"
        Me.cboGain5.Size = New System.Drawing.Size(151, 20)
        Me.cboGain5.TabIndex = 8
        '
        'panTitle2
        '
        Me.panTitle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.panTitle2.Controls.Add(Me.labTitle2)
        Me.panTitle2.Location = New System.Drawing.Point(12, 203)
        Me.panTitle2.Name = "panTitle2"
        Me.panTitle2.Size = New System.Drawing.Size(520, 30)
        Me.panTitle2.TabIndex = 123
        '
        'labTitle2
        '
        Me.labTitle2.AutoSize = True
        Me.labTitle2.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.labTitle2.ForeColor = System.Drawing.Color.DarkTurquoise
        Me.labTitle2.Location = New System.Drawing.Point(9, 9)
        Me.labTitle2.Name = "labTitle2"
        Me.labTitle2.Size = New System.Drawing.Size(176, 12)
        Me.labTitle2.TabIndex = 100
        Me.labTitle2.Text = "시간대별 밝기 / 셔터 [흐림]"
        '
        'panGain6
        '
        Me.panGain6.BackColor = System.Drawing.Color.Gainsboro
        Me.panGain6.Controls.Add(Me.labShutterUnit6)
        Me.panGain6.Controls.Add(Me.labGainUnit6)
        Me.panGain6.Controls.Add(Me.labGain6)
        Me.panGain6.Controls.Add(Me.cboShutter6)
        Me.panGain6.Controls.Add(Me.cboGain6)
        Me.panGain6.Location = New System.Drawing.Point(12, 234)
        Me.panGain6.Name = "panGain6"
        Me.panGain6.Size = New System.Drawing.Size(520, 30)
        Me.panGain6.TabIndex = 124
        '
        'labShutterUnit6
        '
        Me.labShutterUnit6.AutoSize = True
        Me.labShutterUnit6.Location = New System.Drawing.Point(481, 9)
        Me.labShutterUnit6.Name = "labShutterUnit6"
        Me.labShutterUnit6.Size = New System.Drawing.Size(29, 12)
        Me.labShutterUnit6.TabIndex = 100
        Me.labShutterUnit6.Text = "(us)"
        '
        'labGainUnit6
        '
        Me.labGainUnit6.AutoSize = True
        Me.labGainUnit6.Location = New System.Drawing.Point(274, 9)
        Me.labGainUnit6.Name = "labGainUnit6"
        Me.labGainUnit6.Size = New System.Drawing.Size(30, 12)
        Me.labGainUnit6.TabIndex = 100
        Me.labGainUnit6.Text = "(dB)"
        '
        'labGain6
        '
        Me.labGain6.AutoSize = True
        Me.labGain6.Location = New System.Drawing.Point(9, 9)
        Me.labGain6.Name = "labGain6"
        Me.labGain6.Size = New System.Drawing.Size(95, 12)
        Me.labGain6.TabIndex = 100
        Me.labGain6.Text = "아침 밝기 / 셔터"
        '
        'cboShutter6
        '
        Me.cboShutter6.FormattingEnabled = True
        Me.cboShutter6.Location = New System.Drawing.Point(325, 5)
        Me.cboShutter6.Name = "cboShutter6"
        Me.cboShutter6.Size = New System.Drawing.Size(152, 20)
        Me.cboShutter6.TabIndex = 11
        '
        'cboGain6
        '
        Me.cboGain6.FormattingEnabled = True
        Me.cboGain6.Location = New System.Drawing.Point(119, 5)
        Me.cboGain6.Name = "cboGain6"
        Me.cboGain6.Size = New System.Drawing.Size(151, 20)
        Me.cboGain6.TabIndex = 10
        '
        'panGain7
        '
        Me.panGain7.BackColor = System.Drawing.Color.Gainsboro
        Me.panGain7.Controls.Add(Me.labShutterUnit7)
        Me.panGain7.Controls.Add(Me.labGainUnit7)
        Me.panGain7.Controls.Add(Me.labGain7)
        Me.panGain7.Controls.Add(Me.cboShutter7)
        Me.panGain7.Controls.Add(Me.cboGain7)
        Me.panGain7.Location = New System.Drawing.Point(12, 265)
        Me.panGain7.Name = "panGain7"
        Me.panGain7.Size = New System.Drawing.Size(520, 30)
        Me.panGain7.TabIndex = 125
        '
        'labShutterUnit7
        '
        Me.labShutterUnit7.AutoSize = True
        Me.labShutterUnit7.Location = New System.Drawing.Point(481, 9)
        Me.labShutterUnit7.Name = "labShutterUnit7"
        Me.labShutterUnit7.Size = New System.Drawing.Size(29, 12)
        Me.labShutterUnit7.TabIndex = 100
        Me.labShutterUnit7.Text = "(us)"
        '
        'labGainUnit7
        '
        Me.labGainUnit7.AutoSize = True
        Me.labGainUnit7.Location = New System.Drawing.Point(274, 9)
        Me.labGainUnit7.Name = "labGainUnit7"
        Me.labGainUnit7.Size = New System.Drawing.Size(30, 12)
        Me.labGainUnit7.TabIndex = 100
        Me.labGainUnit7.Text = "(dB)"
        '
        'labGain7
        '
        Me.labGain7.AutoSize = True
        Me.labGain7.Location = New System.Drawing.Point(9, 9)
        Me.labGain7.Name = "labGain7"
        Me.labGain7.Size = New System.Drawing.Size(95, 12)
        Me.labGain7.TabIndex = 100
        Me.labGain7.Text = "오전 밝기 / 셔터"
        '
        'cboShutter7
        '
        Me.cboShutter7.FormattingEnabled = True
        Me.cboShutter7.Location = New System.Drawing.Point(325, 5)
        Me.cboShutter7.Name = "cboShutter7"
        Me.cboShutter7.Size = New System.Drawing.Size(152, 20)
        Me.cboShutter7.TabIndex = 13
        '
        'cboGain7
        '
        Me.cboGain7.FormattingEnabled = True
        Me.cboGain7.Location = New System.Drawing.Point(119, 5)
        Me.cboGain7.Name = "cboGain7"
        Me.cboGain7.Size = New System.Drawing.Size(151, 20)
        Me.cboGain7.TabIndex = 12
        '
        'panGain8
        '
        Me.panGain8.BackColor = System.Drawing.Color.Gainsboro
        Me.panGain8.Controls.Add(Me.labShutterUnit8)
        Me.panGain8.Controls.Add(Me.labGainUnit8)
        Me.panGain8.Controls.Add(Me.labGain8)
        Me.panGain8.Controls.Add(Me.cboShutter8)
        Me.panGain8.Controls.Add(Me.cboGain8)
        Me.panGain8.Location = New System.Drawing.Point(12, 296)
        Me.panGain8.Name = "panGain8"
        Me.panGain8.Size = New System.Drawing.Size(520, 30)
        Me.panGain8.TabIndex = 126
        '
        'labShutterUnit8
        '
        Me.labShutterUnit8.AutoSize = True
        Me.labShutterUnit8.Location = New System.Drawing.Point(481, 9)
        Me.labShutterUnit8.Name = "labShutterUnit8"
        Me.labShutterUnit8.Size = New System.Drawing.Size(29, 12)
        Me.labShutterUnit8.TabIndex = 100
        Me.labShutterUnit8.Text = "(us)"
        '
        'labGainUnit8
        '
        Me.labGainUnit8.AutoSize = True
        Me.labGainUnit8.Location = New System.Drawing.Point(274, 9)
        Me.labGainUnit8.Name = "labGainUnit8"
        Me.labGainUnit8.Size = New System.Drawing.Size(30, 12)
        Me.labGainUnit8.TabIndex = 100
        Me.labGainUnit8.Text = "(dB)"
        '
        'labGain8
        '
        Me.labGain8.AutoSize = True
        Me.labGain8.Location = New System.Drawing.Point(9, 9)
        Me.labGain8.Name = "labGain8"
        Me.labGain8.Size = New System.Drawing.Size(95, 12)
        Me.labGain8.TabIndex = 100
        Me.labGain8.Text = "정오 밝기 / 셔터"
        '
        'cboShutter8
        '
        Me.cboShutter8.FormattingEnabled = True
        Me.cboShutter8.Location = New System.Drawing.Point(325, 5)
        Me.cboShutter8.Name = "cboShutter8"
        Me.cboShutter8.Size = New System.Drawing.Size(152, 20)
        Me.cboShutter8.TabIndex = 15
        '
        'cboGain8
        '
        Me.cboGain8.FormattingEnabled = True
        Me.cboGain8.Location = New System.Drawing.Point(119, 5)
        Me.cboGain8.Name = "cboGain8"
        Me.cboGain8.Size = New System.Drawing.Size(151, 20)
        Me.cboGain8.TabIndex = 14
        '
        'panGain9
        '
        Me.panGain9.BackColor = System.Drawing.Color.Gainsboro
        Me.panGain9.Controls.Add(Me.labShutterUnit9)
        Me.panGain9.Controls.Add(Me.labGainUnit9)
        Me.panGain9.Controls.Add(Me.labGain9)
        Me.panGain9.Controls.Add(Me.cboShutter9)
        Me.panGain9.Controls.Add(Me.cboGain9)
        Me.panGain9.Location = New System.Drawing.Point(12, 327)
        Me.panGain9.Name = "panGain9"
        Me.panGain9.Size = New System.Drawing.Size(520, 30)
        Me.panGain9.TabIndex = 127
        '
        'labShutterUnit9
        '
        Me.labShutterUnit9.AutoSize = True
        Me.labShutterUnit9.Location = New System.Drawing.Point(481, 9)
        Me.labShutterUnit9.Name = "labShutterUnit9"
        Me.labShutterUnit9.Size = New System.Drawing.Size(29, 12)
        Me.labShutterUnit9.TabIndex = 100
        Me.labShutterUnit9.Text = "(us)"
        '
        'labGainUnit9
        '
        Me.labGainUnit9.AutoSize = True
        Me.labGainUnit9.Location = New System.Drawing.Point(274, 9)
        Me.labGainUnit9.Name = "labGainUnit9"
        Me.labGainUnit9.Size = New System.Drawing.Size(30, 12)
        Me.labGainUnit9.TabIndex = 100
        Me.labGainUnit9.Text = "(dB)"
        '
        'labGain9
        '
        Me.labGain9.AutoSize = True
        Me.labGain9.Location = New System.Drawing.Point(9, 9)
        Me.labGain9.Name = "labGain9"
        Me.labGain9.Size = New System.Drawing.Size(95, 12)
        Me.labGain9.TabIndex = 100
        Me.labGain9.Text = "오후 밝기 / 셔터"
        '
        'cboShutter9
        '
        Me.cboShutter9.FormattingEnabled = True
        Me.cboShutter9.Location = New System.Drawing.Point(325, 5)
        Me.cboShutter9.Name = "cboShutter9"
        Me.cboShutter9.Size = New System.Drawing.Size(152, 20)
        Me.cboShutter9.TabIndex = 17
        '
        'cboGain9
        '
        Me.cboGain9.FormattingEnabled = True
        Me.cboGain9.Location = New System.Drawing.Point(119, 5)
        Me.cboGain9.Name = "cboGain9"
        Me.cboGain9.Size = New System.Drawing.Size(151, 20)
        Me.cboGain9.TabIndex = 16
        '
        'panGain10
        '
        Me.panGain10.BackColor = System.Drawing.Color.Gainsboro
        Me.panGain10.Controls.Add(Me.labShutterUnit10)
        Me.panGain10.Controls.Add(Me.labGainUnit10)
        Me.panGain10.Controls.Add(Me.labGain10)
        Me.panGain10.Controls.Add(Me.cboShutter10)
        Me.panGain10.Controls.Add(Me.cboGain10)
        Me.panGain10.Location = New System.Drawing.Point(12, 358)
        Me.panGain10.Name = "panGain10"
        Me.panGain10.Size = New System.Drawing.Size(520, 30)
        Me.panGain10.TabIndex = 128
        '
        'labShutterUnit10
        '
        Me.labShutterUnit10.AutoSize = True
        Me.labShutterUnit10.Location = New System.Drawing.Point(481, 9)
        Me.labShutterUnit10.Name = "labShutterUnit10"
        Me.labShutterUnit10.Size = New System.Drawing.Size(29, 12)
        Me.labShutterUnit10.TabIndex = 100
        Me.labShutterUnit10.Text = "(us)"
        '
        'labGainUnit10
        '
        Me.labGainUnit10.AutoSize = True
        Me.labGainUnit10.Location = New System.Drawing.Point(274, 9)
        Me.labGainUnit10.Name = "labGainUnit10"
        Me.labGainUnit10.Size = New System.Drawing.Size(30, 12)
        Me.labGainUnit10.TabIndex = 100
        Me.labGainUnit10.Text = "(dB)"
        '
        'labGain10
        '
        Me.labGain10.AutoSize = True
        Me.labGain10.Location = New System.Drawing.Point(9, 9)
        Me.labGain10.Name = "labGain10"
        Me.labGain10.Size = New System.Drawing.Size(95, 12)
        Me.labGain10.TabIndex = 100
        Me.labGain10.Text = "야간 밝기 / 셔터"
        '
        'cboShutter10
        '
        Me.cboShutter10.FormattingEnabled = True
        Me.cboShutter10.Location = New System.Drawing.Point(325, 5)
        Me.cboShutter10.Name = "cboShutter10"
        Me.cboShutter10.Size = New System.Drawing.Size(152, 20)
        Me.cboShutter10.TabIndex = 19
        '
        'cboGain10
        '
        Me.cboGain10.FormattingEnabled = True
        Me.cboGain10.Location = New System.Drawing.Point(119, 5)
        Me.cboGain10.Name = "cboGain10"
        Me.cboGain10.Size = New System.Drawing.Size(151, 20)
        Me.cboGain10.TabIndex = 18
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(12, 394)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(520, 30)
        Me.Panel1.TabIndex = 129
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DarkTurquoise
        Me.Label1.Location = New System.Drawing.Point(9, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(176, 12)
        Me.Label1.TabIndex = 100
        Me.Label1.Text = "시간대별 시작 / 종료 [시간]"
        '
        'panTime1
        '
        Me.panTime1.BackColor = System.Drawing.Color.Gainsboro
        Me.panTime1.Controls.Add(Me.labETimeUnit1)
        Me.panTime1.Controls.Add(Me.dtpETime1)
        Me.panTime1.Controls.Add(Me.labSTimeUnit1)
        Me.panTime1.Controls.Add(Me.dtpSTime1)
        Me.panTime1.Controls.Add(Me.labTime1)
        Me.panTime1.Location = New System.Drawing.Point(12, 425)
        Me.panTime1.Name = "panTime1"
        Me.panTime1.Size = New System.Drawing.Size(520, 30)
        Me.panTime1.TabIndex = 130
        '
        'labETimeUnit1
        '
        Me.labETimeUnit1.AutoSize = True
        Me.labETimeUnit1.Location = New System.Drawing.Point(481, 9)
        Me.labETimeUnit1.Name = "labETimeUnit1"
        Me.labETimeUnit1.Size = New System.Drawing.Size(29, 12)
        Me.labETimeUnit1.TabIndex = 100
        Me.labETimeUnit1.Text = "까지"
        '
        'dtpETime1
        '
        Me.dtpETime1.CustomFormat = ""
        Me.dtpETime1.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpETime1.Location = New System.Drawing.Point(326, 4)
        Me.dtpETime1.Name = "dtpETime1"
        Me.dtpETime1.ShowUpDown = True
        Me.dtpETime1.Size = New System.Drawing.Size(151, 21)
        Me.dtpETime1.TabIndex = 21
        '
        'labSTimeUnit1
        '
        Me.labSTimeUnit1.AutoSize = True
        Me.labSTimeUnit1.Location = New System.Drawing.Point(274, 9)
        Me.labSTimeUnit1.Name = "labSTimeUnit1"
        Me.labSTimeUnit1.Size = New System.Drawing.Size(29, 12)
        Me.labSTimeUnit1.TabIndex = 100
        Me.labSTimeUnit1.Text = "부터"
        '
        'dtpSTime1
        '
        Me.dtpSTime1.CustomFormat = ""
        Me.dtpSTime1.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpSTime1.Location = New System.Drawing.Point(119, 4)
        Me.dtpSTime1.Name = "dtpSTime1"
        Me.dtpSTime1.ShowUpDown = True
        Me.dtpSTime1.Size = New System.Drawing.Size(151, 21)
        Me.dtpSTime1.TabIndex = 20
        '
        'labTime1
        '
        Me.labTime1.AutoSize = True
        Me.labTime1.Location = New System.Drawing.Point(9, 9)
        Me.labTime1.Name = "labTime1"
        Me.labTime1.Size = New System.Drawing.Size(95, 12)
        Me.labTime1.TabIndex = 100
        Me.labTime1.Text = "아침 시작 / 종료"
        '
        'panTime2
        '
        Me.panTime2.BackColor = System.Drawing.Color.Gainsboro
        Me.panTime2.Controls.Add(Me.labETimeUnit2)
        Me.panTime2.Controls.Add(Me.dtpETime2)
        Me.panTime2.Controls.Add(Me.labSTimeUnit2)
        Me.panTime2.Controls.Add(Me.dtpSTime2)
        Me.panTime2.Controls.Add(Me.labTime2)
        Me.panTime2.Location = New System.Drawing.Point(12, 456)
        Me.panTime2.Name = "panTime2"
        Me.panTime2.Size = New System.Drawing.Size(520, 30)
        Me.panTime2.TabIndex = 131
        '
        'labETimeUnit2
        '
        Me.labETimeUnit2.AutoSize = True
        Me.labETimeUnit2.Location = New System.Drawing.Point(481, 9)
        Me.labETimeUnit2.Name = "labETimeUnit2"
        Me.labETimeUnit2.Size = New System.Drawing.Size(29, 12)
        Me.labETimeUnit2.TabIndex = 100
        Me.labETimeUnit2.Text = "까지"
        '
        'dtpETime2
        '
        Me.dtpETime2.CustomFormat = ""
        Me.dtpETime2.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpETime2.Location = New System.Drawing.Point(326, 4)
        Me.dtpETime2.Name = "dtpETime2"
        Me.dtpETime2.ShowUpDown = True
        Me.dtpETime2.Size = New System.Drawing.Size(151, 21)
        Me.dtpETime2.TabIndex = 23
        '
        'labSTimeUnit2
        '
        Me.labSTimeUnit2.AutoSize = True
        Me.labSTimeUnit2.Location = New System.Drawing.Point(274, 9)
        Me.labSTimeUnit2.Name = "labSTimeUnit2"
        Me.labSTimeUnit2.Size = New System.Drawing.Size(29, 12)
        Me.labSTimeUnit2.TabIndex = 100
        Me.labSTimeUnit2.Text = "부터"
        '
        'dtpSTime2
        '
        Me.dtpSTime2.CustomFormat = ""
        Me.dtpSTime2.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpSTime2.Location = New System.Drawing.Point(119, 4)
        Me.dtpSTime2.Name = "dtpSTime2"
        Me.dtpSTime2.ShowUpDown = True
        Me.dtpSTime2.Size = New System.Drawing.Size(151, 21)
        Me.dtpSTime2.TabIndex = 22
        '
        'labTime2
        '
        Me.labTime2.AutoSize = True
        Me.labTime2.Location = New System.Drawing.Point(9, 9)
        Me.labTime2.Name = "labTime2"
        Me.labTime2.Size = New System.Drawing.Size(95, 12)
        Me.labTime2.TabIndex = 100
        Me.labTime2.Text = "오전 시작 / 종료"
        '
        'panTime4
        '
        Me.panTime4.BackColor = System.Drawing.Color.Gainsboro
        Me.panTime4.Controls.Add(Me.labETimeUnit4)
        Me.panTime4.Controls.Add(Me.dtpETime4)
        Me.panTime4.Controls.Add(Me.labSTimeUnit4)
        Me.panTime4.Controls.Add(Me.dtpSTime4)
        Me.panTime4.Controls.Add(Me.labTime4)
        Me.panTime4.Location = New System.Drawing.Point(12, 518)
        Me.panTime4.Name = "panTime4"
        Me.panTime4.Size = New System.Drawing.Size(520, 30)
        Me.panTime4.TabIndex = 132
        '
        'labETimeUnit4
        '
        Me.labETimeUnit4.AutoSize = True
        Me.labETimeUnit4.Location = New System.Drawing.Point(481, 9)
        Me.labETimeUnit4.Name = "labETimeUnit4"
        Me.labETimeUnit4.Size = New System.Drawing.Size(29, 12)
        Me.labETimeUnit4.TabIndex = 100
        Me.labETimeUnit4.Text = "까지"
        '
        'dtpETime4
        '
        Me.dtpETime4.CustomFormat = ""
        Me.dtpETime4.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpETime4.Location = New System.Drawing.Point(326, 4)
        Me.dtpETime4.Name = "dtpETime4"
        Me.dtpETime4.ShowUpDown = True
        Me.dtpETime4.Size = New System.Drawing.Size(151, 21)
        Me.dtpETime4.TabIndex = 25
        '
        'labSTimeUnit4
        '
        Me.labSTimeUnit4.AutoSize = True
        Me.labSTimeUnit4.Location = New System.Drawing.Point(274, 9)
        Me.labSTimeUnit4.Name = "labSTimeUnit4"
        Me.labSTimeUnit4.Size = New System.Drawing.Size(29, 12)
        Me.labSTimeUnit4.TabIndex = 100
        Me.labSTimeUnit4.Text = "부터"
        '
        'dtpSTime4
        '
        Me.dtpSTime4.CustomFormat = ""
        Me.dtpSTime4.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpSTime4.Location = New System.Drawing.Point(119, 4)
        Me.dtpSTime4.Name = "dtpSTime4"
        Me.dtpSTime4.ShowUpDown = True
        Me.dtpSTime4.Size = New System.Drawing.Size(151, 21)
        Me.dtpSTime4.TabIndex = 24
        '
        'labTime4
        '
        Me.labTime4.AutoSize = True
        Me.labTime4.Location = New System.Drawing.Point(9, 9)
        Me.labTime4.Name = "labTime4"
        Me.labTime4.Size = New System.Drawing.Size(95, 12)
        Me.labTime4.TabIndex = 100
        Me.labTime4.Text = "오후 시작 / 종료"
        '
        'panTime5
        '
        Me.panTime5.BackColor = System.Drawing.Color.Gainsboro
        Me.panTime5.Controls.Add(Me.labETimeUnit5)
        Me.panTime5.Controls.Add(Me.dtpETime5)
        Me.panTime5.Controls.Add(Me.labSTimeUnit5)
        Me.panTime5.Controls.Add(Me.dtpSTime5)
        Me.panTime5.Controls.Add(Me.labTime5)
        Me.panTime5.Location = New System.Drawing.Point(12, 549)
        Me.panTime5.Name = "panTime5"
        Me.panTime5.Size = New System.Drawing.Size(520, 30)
        Me.panTime5.TabIndex = 133
        '
        'labETimeUnit5
        '
        Me.labETimeUnit5.AutoSize = True
        Me.labETimeUnit5.Location = New System.Drawing.Point(481, 9)
        Me.labETimeUnit5.Name = "labETimeUnit5"
        Me.labETimeUnit5.Size = New System.Drawing.Size(29, 12)
        Me.labETimeUnit5.TabIndex = 100
        Me.labETimeUnit5.Text = "까지"
        '
        'dtpETime5
        '
        Me.dtpETime5.CustomFormat = ""
        Me.dtpETime5.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpETime5.Location = New System.Drawing.Point(326, 4)
        Me.dtpETime5.Name = "dtpETime5"
        Me.dtpETime5.ShowUpDown = True
        Me.dtpETime5.Size = New System.Drawing.Size(151, 21)
        Me.dtpETime5.TabIndex = 27
        '
        'labSTimeUnit5
        '
        Me.labSTimeUnit5.AutoSize = True
        Me.labSTimeUnit5.Location = New System.Drawing.Point(274, 9)
        Me.labSTimeUnit5.Name = "labSTimeUnit5"
        Me.labSTimeUnit5.Size = New System.Drawing.Size(29, 12)
        Me.labSTimeUnit5.TabIndex = 100
        Me.labSTimeUnit5.Text = "부터"
        '
        'dtpSTime5
        '
        Me.dtpSTime5.CustomFormat = ""
        Me.dtpSTime5.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpSTime5.Location = New System.Drawing.Point(119, 4)
        Me.dtpSTime5.Name = "dtpSTime5"
        Me.dtpSTime5.ShowUpDown = True
        Me.dtpSTime5.Size = New System.Drawing.Size(151, 21)
        Me.dtpSTime5.TabIndex = 26
        '
        'labTime5
        '
        Me.labTime5.AutoSize = True
        Me.labTime5.Location = New System.Drawing.Point(9, 9)
        Me.labTime5.Name = "labTime5"
        Me.labTime5.Size = New System.Drawing.Size(95, 12)
        Me.labTime5.TabIndex = 100
        Me.labTime5.Text = "야간 시작 / 종료"
        '
        'panTime3
        '
        Me.panTime3.BackColor = System.Drawing.Color.Gainsboro
        Me.panTime3.Controls.Add(Me.labETimeUnit3)
        Me.panTime3.Controls.Add(Me.dtpETime3)
        Me.panTime3.Controls.Add(Me.labSTimeUnit3)
        Me.panTime3.Controls.Add(Me.dtpSTime3)
        Me.panTime3.Controls.Add(Me.labTime3)
        Me.panTime3.Location = New System.Drawing.Point(12, 487)
        Me.panTime3.Name = "panTime3"
        Me.panTime3.Size = New System.Drawing.Size(520, 30)
        Me.panTime3.TabIndex = 134
        '
        'labETimeUnit3
        '
        Me.labETimeUnit3.AutoSize = True
        Me.labETimeUnit3.Location = New System.Drawing.Point(481, 9)
        Me.labETimeUnit3.Name = "labETimeUnit3"
        Me.labETimeUnit3.Size = New System.Drawing.Size(29, 12)
        Me.labETimeUnit3.TabIndex = 100
        Me.labETimeUnit3.Text = "까지"
        '
        'dtpETime3
        '
        Me.dtpETime3.CustomFormat = ""
        Me.dtpETime3.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpETime3.Location = New System.Drawing.Point(326, 4)
        Me.dtpETime3.Name = "dtpETime3"
        Me.dtpETime3.ShowUpDown = True
        Me.dtpETime3.Size = New System.Drawing.Size(151, 21)
        Me.dtpETime3.TabIndex = 23
        '
        'labSTimeUnit3
        '
        Me.labSTimeUnit3.AutoSize = True
        Me.labSTimeUnit3.Location = New System.Drawing.Point(274, 9)
        Me.labSTimeUnit3.Name = "labSTimeUnit3"
        Me.labSTimeUnit3.Size = New System.Drawing.Size(29, 12)
        Me.labSTimeUnit3.TabIndex = 100
        Me.labSTimeUnit3.Text = "부터"
        '
        'dtpSTime3
        '
        Me.dtpSTime3.CustomFormat = ""
        Me.dtpSTime3.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpSTime3.Location = New System.Drawing.Point(119, 4)
        Me.dtpSTime3.Name = "dtpSTime3"
        Me.dtpSTime3.ShowUpDown = True
        Me.dtpSTime3.Size = New System.Drawing.Size(151, 21)
        Me.dtpSTime3.TabIndex = 22
        '
        'labTime3
        '
        Me.labTime3.AutoSize = True
        Me.labTime3.Location = New System.Drawing.Point(9, 9)
        Me.labTime3.Name = "labTime3"
        Me.labTime3.Size = New System.Drawing.Size(95, 12)
        Me.labTime3.TabIndex = 100
        Me.labTime3.Text = "정오 시작 / 종료"
        '
        'frmCamera_Gain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(544, 676)
        Me.ControlBox = False
        Me.Controls.Add(Me.panTime3)
        Me.Controls.Add(Me.panTime5)
        Me.Controls.Add(Me.panTime4)
        Me.Controls.Add(Me.panTime2)
        Me.Controls.Add(Me.panTime1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.panGain10)
        Me.Controls.Add(Me.panGain9)
        Me.Controls.Add(Me.panGain8)
        Me.Controls.Add(Me.panGain7)
        Me.Controls.Add(Me.panGain6)
        Me.Controls.Add(Me.panTitle2)
        Me.Controls.Add(Me.panGain5)
        Me.Controls.Add(Me.panGain4)
        Me.Controls.Add(Me.panGain3)
        Me.Controls.Add(Me.panGain2)
        Me.Controls.Add(Me.panGain1)
        Me.Controls.Add(Me.panTitle1)
        Me.Controls.Add(Me.cmdLoad)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdClose)
        Me.Name = "frmCamera_Gain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "카메라 밝기"
        Me.panTitle1.ResumeLayout(False)
        Me.panTitle1.PerformLayout()
        Me.panGain1.ResumeLayout(False)
        Me.panGain1.PerformLayout()
        Me.panGain2.ResumeLayout(False)
        Me.panGain2.PerformLayout()
        Me.panGain3.ResumeLayout(False)
        Me.panGain3.PerformLayout()
        Me.panGain4.ResumeLayout(False)
        Me.panGain4.PerformLayout()
        Me.panGain5.ResumeLayout(False)
        Me.panGain5.PerformLayout()
        Me.panTitle2.ResumeLayout(False)
        Me.panTitle2.PerformLayout()
        Me.panGain6.ResumeLayout(False)
        Me.panGain6.PerformLayout()
        Me.panGain7.ResumeLayout(False)
        Me.panGain7.PerformLayout()
        Me.panGain8.ResumeLayout(False)
        Me.panGain8.PerformLayout()
        Me.panGain9.ResumeLayout(False)
        Me.panGain9.PerformLayout()
        Me.panGain10.ResumeLayout(False)
        Me.panGain10.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.panTime1.ResumeLayout(False)
        Me.panTime1.PerformLayout()
        Me.panTime2.ResumeLayout(False)
        Me.panTime2.PerformLayout()
        Me.panTime4.ResumeLayout(False)
        Me.panTime4.PerformLayout()
        Me.panTime5.ResumeLayout(False)
        Me.panTime5.PerformLayout()
        Me.panTime3.ResumeLayout(False)
        Me.panTime3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdSave As Button
    Friend WithEvents cmdClose As Button
    Friend WithEvents cmdLoad As Button
    Friend WithEvents panTitle1 As Panel
    Friend WithEvents labTitle1 As Label
    Friend WithEvents panGain1 As Panel
    Friend WithEvents cboShutter1 As ComboBox
    Friend WithEvents cboGain1 As ComboBox
    Friend WithEvents labShutterUnit1 As Label
    Friend WithEvents labGainUnit1 As Label
    Friend WithEvents labGain1 As Label
    Friend WithEvents panGain2 As Panel
    Friend WithEvents cboShutter2 As ComboBox
    Friend WithEvents cboGain2 As ComboBox
    Friend WithEvents labShutterUnit2 As Label
    Friend WithEvents labGainUnit2 As Label
    Friend WithEvents labGain2 As Label
    Friend WithEvents panGain3 As Panel
    Friend WithEvents cboShutter3 As ComboBox
    Friend WithEvents cboGain3 As ComboBox
    Friend WithEvents labShutterUnit3 As Label
    Friend WithEvents labGainUnit3 As Label
    Friend WithEvents labGain3 As Label
    Friend WithEvents panGain4 As Panel
    Friend WithEvents labShutterUnit4 As Label
    Friend WithEvents labGainUnit4 As Label
    Friend WithEvents labGain4 As Label
    Friend WithEvents cboShutter4 As ComboBox
    Friend WithEvents cboGain4 As ComboBox
    Friend WithEvents panGain5 As Panel
    Friend WithEvents labShutterUnit5 As Label
    Friend WithEvents labGainUnit5 As Label
    Friend WithEvents labGain5 As Label
    Friend WithEvents cboShutter5 As ComboBox
    Friend WithEvents cboGain5 As ComboBox
    Friend WithEvents panTitle2 As Panel
    Friend WithEvents labTitle2 As Label
    Friend WithEvents panGain6 As Panel
    Friend WithEvents labShutterUnit6 As Label
    Friend WithEvents labGainUnit6 As Label
    Friend WithEvents labGain6 As Label
    Friend WithEvents cboShutter6 As ComboBox
    Friend WithEvents cboGain6 As ComboBox
    Friend WithEvents panGain7 As Panel
    Friend WithEvents labShutterUnit7 As Label
    Friend WithEvents labGainUnit7 As Label
    Friend WithEvents labGain7 As Label
    Friend WithEvents cboShutter7 As ComboBox
    Friend WithEvents cboGain7 As ComboBox
    Friend WithEvents panGain8 As Panel
    Friend WithEvents labShutterUnit8 As Label
    Friend WithEvents labGainUnit8 As Label
    Friend WithEvents labGain8 As Label
    Friend WithEvents cboShutter8 As ComboBox
    Friend WithEvents cboGain8 As ComboBox
    Friend WithEvents panGain9 As Panel
    Friend WithEvents labShutterUnit9 As Label
    Friend WithEvents labGainUnit9 As Label
    Friend WithEvents labGain9 As Label
    Friend WithEvents cboShutter9 As ComboBox
    Friend WithEvents cboGain9 As ComboBox
    Friend WithEvents panGain10 As Panel
    Friend WithEvents labShutterUnit10 As Label
    Friend WithEvents labGainUnit10 As Label
    Friend WithEvents labGain10 As Label
    Friend WithEvents cboShutter10 As ComboBox
    Friend WithEvents cboGain10 As ComboBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents panTime1 As Panel
    Friend WithEvents labETimeUnit1 As Label
    Friend WithEvents dtpETime1 As DateTimePicker
    Friend WithEvents labSTimeUnit1 As Label
    Friend WithEvents dtpSTime1 As DateTimePicker
    Friend WithEvents labTime1 As Label
    Friend WithEvents panTime2 As Panel
    Friend WithEvents labETimeUnit2 As Label
    Friend WithEvents dtpETime2 As DateTimePicker
    Friend WithEvents labSTimeUnit2 As Label
    Friend WithEvents dtpSTime2 As DateTimePicker
    Friend WithEvents labTime2 As Label
    Friend WithEvents panTime4 As Panel
    Friend WithEvents labETimeUnit4 As Label
    Friend WithEvents dtpETime4 As DateTimePicker
    Friend WithEvents labSTimeUnit4 As Label
    Friend WithEvents dtpSTime4 As DateTimePicker
    Friend WithEvents labTime4 As Label
    Friend WithEvents panTime5 As Panel
    Friend WithEvents labETimeUnit5 As Label
    Friend WithEvents dtpETime5 As DateTimePicker
    Friend WithEvents labSTimeUnit5 As Label
    Friend WithEvents dtpSTime5 As DateTimePicker
    Friend WithEvents labTime5 As Label
    Friend WithEvents panTime3 As Panel
    Friend WithEvents labETimeUnit3 As Label
    Friend WithEvents dtpETime3 As DateTimePicker
    Friend WithEvents labSTimeUnit3 As Label
    Friend WithEvents dtpSTime3 As DateTimePicker
    Friend WithEvents labTime3 As Label
End Class
