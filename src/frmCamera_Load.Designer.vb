<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmCamera_Load
    Inherits System.Windows.Forms.Form

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCamera_Load))
        Me.grpMsg = New System.Windows.Forms.GroupBox()
        Me.labMsg = New System.Windows.Forms.Label()
        Me.grpMsg.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpMsg
        '
        Me.grpMsg.Controls.Add(Me.labMsg)
        Me.grpMsg.Location = New System.Drawing.Point(10, 2)
        Me.grpMsg.Name = "grpMsg"
        Me.grpMsg.Size = New System.Drawing.Size(429, 58)
        Me.grpMsg.TabIndex = 1
        Me.grpMsg.TabStop = False
        '
        'labMsg
        '
        Me.labMsg.BackColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.labMsg.Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.labMsg.ForeColor = System.Drawing.Color.White
        Me.labMsg.Location = New System.Drawing.Point(5, 25)
        Me.labMsg.Name = "labMsg"
        Me.labMsg.Size = New System.Drawing.Size(419, 23)
        Me.labMsg.TabIndex = 0
        Me.labMsg.Text = "카메라 준비중 입니다. 잠시만 기다려 주세요."
        Me.labMsg.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmCamera_Load
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(447, 68)
        Me.ControlBox = False
        Me.Controls.Add(Me.grpMsg)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCamera_Load"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "카메라 준비중"
        Me.TopMost = True
        Me.grpMsg.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents grpMsg As GroupBox
    Friend WithEvents labMsg As Label
End Class
