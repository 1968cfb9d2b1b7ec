<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSystem_About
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSystem_About))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.labAppGuide2 = New System.Windows.Forms.Label()
        Me.labAppGuide1 = New System.Windows.Forms.Label()
        Me.labAppCoryright = New System.Windows.Forms.Label()
        Me.txtAppVers = New System.Windows.Forms.Label()
        Me.labAppVers = New System.Windows.Forms.Label()
        Me.txtAppType = New System.Windows.Forms.Label()
        Me.labAppType = New System.Windows.Forms.Label()
        Me.txtAppDesc = New System.Windows.Forms.Label()
        Me.labAppDesc = New System.Windows.Forms.Label()
        Me.txtAppName = New System.Windows.Forms.Label()
        Me.labAppName = New System.Windows.Forms.Label()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.labTitle = New System.Windows.Forms.Label()
        Me.picTitle = New System.Windows.Forms.PictureBox()
        Me.picTop = New System.Windows.Forms.PictureBox()
        CType(Me.picTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(27, 265)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(329, 12)
        Me.Label1.TabIndex = 83
        Me.Label1.Text = "민사 및 형사법에 의해 엄격히 규제되어 기소 사유가 됩니다."
        '
        'labAppGuide2
        '
        Me.labAppGuide2.AutoSize = True
        Me.labAppGuide2.Location = New System.Drawing.Point(27, 244)
        Me.labAppGuide2.Name = "labAppGuide2"
        Me.labAppGuide2.Size = New System.Drawing.Size(353, 12)
        Me.labAppGuide2.TabIndex = 82
        Me.labAppGuide2.Text = "이 프로그램의 전부 또는 일부를 무단으로 복제, 배표하는 행위는"
        '
        'labAppGuide1
        '
        Me.labAppGuide1.AutoSize = True
        Me.labAppGuide1.Location = New System.Drawing.Point(27, 223)
        Me.labAppGuide1.Name = "labAppGuide1"
        Me.labAppGuide1.Size = New System.Drawing.Size(349, 12)
        Me.labAppGuide1.TabIndex = 81
        Me.labAppGuide1.Text = "경고 : 본 프로그램은 제품은 저작권법 협약의 보호를 받습니다. "
        '
        'labAppCoryright
        '
        Me.labAppCoryright.AutoSize = True
        Me.labAppCoryright.Location = New System.Drawing.Point(27, 189)
        Me.labAppCoryright.Name = "labAppCoryright"
        Me.labAppCoryright.Size = New System.Drawing.Size(364, 12)
        Me.labAppCoryright.TabIndex = 80
        Me.labAppCoryright.Text = "Copyright ⓒ 2018 - 2023 Quaritia Corporation. All rights reserved."
        '
        'txtAppVers
        '
        Me.txtAppVers.AutoSize = True
        Me.txtAppVers.Location = New System.Drawing.Point(161, 153)
        Me.txtAppVers.Name = "txtAppVers"
        Me.txtAppVers.Size = New System.Drawing.Size(29, 12)
        Me.txtAppVers.TabIndex = 74
        Me.txtAppVers.Text = "내용"
        '
        'labAppVers
        '
        Me.labAppVers.AutoSize = True
        Me.labAppVers.Location = New System.Drawing.Point(27, 153)
        Me.labAppVers.Name = "labAppVers"
        Me.labAppVers.Size = New System.Drawing.Size(117, 12)
        Me.labAppVers.TabIndex = 75
        Me.labAppVers.Text = "프로그램 제품버젼 : "
        '
        'txtAppType
        '
        Me.txtAppType.AutoSize = True
        Me.txtAppType.Location = New System.Drawing.Point(161, 126)
        Me.txtAppType.Name = "txtAppType"
        Me.txtAppType.Size = New System.Drawing.Size(29, 12)
        Me.txtAppType.TabIndex = 72
        Me.txtAppType.Text = "내용"
        '
        'labAppType
        '
        Me.labAppType.AutoSize = True
        Me.labAppType.Location = New System.Drawing.Point(27, 126)
        Me.labAppType.Name = "labAppType"
        Me.labAppType.Size = New System.Drawing.Size(117, 12)
        Me.labAppType.TabIndex = 73
        Me.labAppType.Text = "프로그램 제품타입 : "
        '
        'txtAppDesc
        '
        Me.txtAppDesc.AutoSize = True
        Me.txtAppDesc.Location = New System.Drawing.Point(161, 99)
        Me.txtAppDesc.Name = "txtAppDesc"
        Me.txtAppDesc.Size = New System.Drawing.Size(29, 12)
        Me.txtAppDesc.TabIndex = 70
        Me.txtAppDesc.Text = "내용"
        '
        'labAppDesc
        '
        Me.labAppDesc.AutoSize = True
        Me.labAppDesc.Location = New System.Drawing.Point(27, 99)
        Me.labAppDesc.Name = "labAppDesc"
        Me.labAppDesc.Size = New System.Drawing.Size(117, 12)
        Me.labAppDesc.TabIndex = 71
        Me.labAppDesc.Text = "프로그램 제품설명 : "
        '
        'txtAppName
        '
        Me.txtAppName.AutoSize = True
        Me.txtAppName.Location = New System.Drawing.Point(161, 72)
        Me.txtAppName.Name = "txtAppName"
        Me.txtAppName.Size = New System.Drawing.Size(29, 12)
        Me.txtAppName.TabIndex = 69
        Me.txtAppName.Text = "내용"
        '
        'labAppName
        '
        Me.labAppName.AutoSize = True
        Me.labAppName.Location = New System.Drawing.Point(27, 72)
        Me.labAppName.Name = "labAppName"
        Me.labAppName.Size = New System.Drawing.Size(117, 12)
        Me.labAppName.TabIndex = 68
        Me.labAppName.Text = "프로그램 제품명칭 : "
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(342, 459)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(80, 40)
        Me.cmdClose.TabIndex = 84
        Me.cmdClose.Text = "닫기"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'labTitle
        '
        Me.labTitle.AutoSize = True
        Me.labTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer))
        Me.labTitle.Font = New System.Drawing.Font("굴림", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.labTitle.ForeColor = System.Drawing.Color.White
        Me.labTitle.Location = New System.Drawing.Point(60, 14)
        Me.labTitle.Name = "labTitle"
        Me.labTitle.Size = New System.Drawing.Size(98, 16)
        Me.labTitle.TabIndex = 288
        Me.labTitle.Text = "시스템 정보"
        Me.labTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picTitle
        '
        Me.picTitle.Image = CType(resources.GetObject("picTitle.Image"), System.Drawing.Image)
        Me.picTitle.Location = New System.Drawing.Point(0, 0)
        Me.picTitle.Name = "picTitle"
        Me.picTitle.Size = New System.Drawing.Size(50, 45)
        Me.picTitle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTitle.TabIndex = 290
        Me.picTitle.TabStop = False
        '
        'picTop
        '
        Me.picTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer))
        Me.picTop.Location = New System.Drawing.Point(0, 0)
        Me.picTop.Name = "picTop"
        Me.picTop.Size = New System.Drawing.Size(1920, 45)
        Me.picTop.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTop.TabIndex = 289
        Me.picTop.TabStop = False
        '
        'frmSystem_About
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(434, 511)
        Me.ControlBox = False
        Me.Controls.Add(Me.labTitle)
        Me.Controls.Add(Me.picTitle)
        Me.Controls.Add(Me.picTop)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.labAppGuide2)
        Me.Controls.Add(Me.labAppGuide1)
        Me.Controls.Add(Me.labAppCoryright)
        Me.Controls.Add(Me.txtAppVers)
        Me.Controls.Add(Me.labAppVers)
        Me.Controls.Add(Me.txtAppType)
        Me.Controls.Add(Me.labAppType)
        Me.Controls.Add(Me.txtAppDesc)
        Me.Controls.Add(Me.labAppDesc)
        Me.Controls.Add(Me.txtAppName)
        Me.Controls.Add(Me.labAppName)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSystem_About"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "시스템 정보"
        CType(Me.picTitle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents labAppGuide2 As Label
    Friend WithEvents labAppGuide1 As Label
    Friend WithEvents labAppCoryright As Label
    Friend WithEvents txtAppVers As Label
    Friend WithEvents labAppVers As Label
    Friend WithEvents txtAppType As Label
    Friend WithEvents labAppType As Label
    Friend WithEvents txtAppDesc As Label
    Friend WithEvents labAppDesc As Label
    Friend WithEvents txtAppName As Label
    Friend WithEvents labAppName As Label
    Friend WithEvents cmdClose As Button
    Friend WithEvents labTitle As Label
    Friend WithEvents picTitle As PictureBox
    Friend WithEvents picTop As PictureBox
End Class
