<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSystem_Retail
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSystem_Retail))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdLoad = New System.Windows.Forms.Button()
        Me.cmdFind = New System.Windows.Forms.Button()
        Me.panFindText = New System.Windows.Forms.Panel()
        Me.txtFindText = New System.Windows.Forms.TextBox()
        Me.labFindText = New System.Windows.Forms.Label()
        Me.panFindItem = New System.Windows.Forms.Panel()
        Me.labFindItem = New System.Windows.Forms.Label()
        Me.cboFindItem = New System.Windows.Forms.ComboBox()
        Me.grdList = New System.Windows.Forms.DataGridView()
        Me.data_modify = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.data_key = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.data_num = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.data_car_num = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.data_car_type = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.data_mc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.data_in_time = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.data_file = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.panFindText.SuspendLayout()
        Me.panFindItem.SuspendLayout()
        CType(Me.grdList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdClose
        '
        Me.cmdClose.Image = CType(resources.GetObject("cmdClose.Image"), System.Drawing.Image)
        Me.cmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdClose.Location = New System.Drawing.Point(782, 564)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(90, 40)
        Me.cmdClose.TabIndex = 5
        Me.cmdClose.Text = "    닫기"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdLoad
        '
        Me.cmdLoad.Image = CType(resources.GetObject("cmdLoad.Image"), System.Drawing.Image)
        Me.cmdLoad.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdLoad.Location = New System.Drawing.Point(686, 564)
        Me.cmdLoad.Name = "cmdLoad"
        Me.cmdLoad.Size = New System.Drawing.Size(90, 40)
        Me.cmdLoad.TabIndex = 1
        Me.cmdLoad.Text = "    조회"
        Me.cmdLoad.UseVisualStyleBackColor = True
        '
        'cmdFind
        '
        Me.cmdFind.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmdFind.Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmdFind.Image = CType(resources.GetObject("cmdFind.Image"), System.Drawing.Image)
        Me.cmdFind.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdFind.Location = New System.Drawing.Point(778, 12)
        Me.cmdFind.Name = "cmdFind"
        Me.cmdFind.Size = New System.Drawing.Size(94, 33)
        Me.cmdFind.TabIndex = 118
        Me.cmdFind.Text = "    검색"
        Me.cmdFind.UseVisualStyleBackColor = False
        '
        'panFindText
        '
        Me.panFindText.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.panFindText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panFindText.Controls.Add(Me.txtFindText)
        Me.panFindText.Controls.Add(Me.labFindText)
        Me.panFindText.Location = New System.Drawing.Point(395, 12)
        Me.panFindText.Name = "panFindText"
        Me.panFindText.Size = New System.Drawing.Size(377, 33)
        Me.panFindText.TabIndex = 117
        '
        'txtFindText
        '
        Me.txtFindText.Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtFindText.Location = New System.Drawing.Point(120, 5)
        Me.txtFindText.Name = "txtFindText"
        Me.txtFindText.Size = New System.Drawing.Size(250, 22)
        Me.txtFindText.TabIndex = 267
        '
        'labFindText
        '
        Me.labFindText.AutoSize = True
        Me.labFindText.Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.labFindText.Location = New System.Drawing.Point(10, 10)
        Me.labFindText.Name = "labFindText"
        Me.labFindText.Size = New System.Drawing.Size(102, 13)
        Me.labFindText.TabIndex = 2
        Me.labFindText.Text = "데이터 검색내용"
        '
        'panFindItem
        '
        Me.panFindItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.panFindItem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panFindItem.Controls.Add(Me.labFindItem)
        Me.panFindItem.Controls.Add(Me.cboFindItem)
        Me.panFindItem.Location = New System.Drawing.Point(12, 12)
        Me.panFindItem.Name = "panFindItem"
        Me.panFindItem.Size = New System.Drawing.Size(377, 33)
        Me.panFindItem.TabIndex = 116
        '
        'labFindItem
        '
        Me.labFindItem.AutoSize = True
        Me.labFindItem.Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.labFindItem.Location = New System.Drawing.Point(10, 10)
        Me.labFindItem.Name = "labFindItem"
        Me.labFindItem.Size = New System.Drawing.Size(102, 13)
        Me.labFindItem.TabIndex = 2
        Me.labFindItem.Text = "데이터 검색항목"
        '
        'cboFindItem
        '
        Me.cboFindItem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFindItem.Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cboFindItem.FormattingEnabled = True
        Me.cboFindItem.Location = New System.Drawing.Point(120, 5)
        Me.cboFindItem.Name = "cboFindItem"
        Me.cboFindItem.Size = New System.Drawing.Size(250, 21)
        Me.cboFindItem.TabIndex = 3
        '
        'grdList
        '
        Me.grdList.AllowUserToAddRows = False
        Me.grdList.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdList.ColumnHeadersHeight = 32
        Me.grdList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.data_modify, Me.data_key, Me.data_num, Me.data_car_num, Me.data_car_type, Me.data_mc, Me.data_in_time, Me.data_file})
        Me.grdList.Location = New System.Drawing.Point(12, 51)
        Me.grdList.Name = "grdList"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdList.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdList.RowHeadersVisible = False
        Me.grdList.RowTemplate.Height = 23
        Me.grdList.Size = New System.Drawing.Size(860, 501)
        Me.grdList.TabIndex = 119
        '
        'data_modify
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.data_modify.DefaultCellStyle = DataGridViewCellStyle3
        Me.data_modify.HeaderText = "항목수정"
        Me.data_modify.Name = "data_modify"
        Me.data_modify.Visible = False
        Me.data_modify.Width = 80
        '
        'data_key
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.data_key.DefaultCellStyle = DataGridViewCellStyle4
        Me.data_key.HeaderText = "기본키값"
        Me.data_key.Name = "data_key"
        Me.data_key.ReadOnly = True
        Me.data_key.Visible = False
        '
        'data_num
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.data_num.DefaultCellStyle = DataGridViewCellStyle5
        Me.data_num.HeaderText = "주차장번호"
        Me.data_num.Name = "data_num"
        Me.data_num.ReadOnly = True
        '
        'data_car_num
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.data_car_num.DefaultCellStyle = DataGridViewCellStyle6
        Me.data_car_num.HeaderText = "차량번호"
        Me.data_car_num.Name = "data_car_num"
        Me.data_car_num.ReadOnly = True
        Me.data_car_num.Width = 120
        '
        'data_car_type
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.data_car_type.DefaultCellStyle = DataGridViewCellStyle7
        Me.data_car_type.HeaderText = "차량종류"
        Me.data_car_type.Name = "data_car_type"
        Me.data_car_type.ReadOnly = True
        '
        'data_mc
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.data_mc.DefaultCellStyle = DataGridViewCellStyle8
        Me.data_mc.HeaderText = "입차기기"
        Me.data_mc.Name = "data_mc"
        Me.data_mc.ReadOnly = True
        '
        'data_in_time
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.Format = "d"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.data_in_time.DefaultCellStyle = DataGridViewCellStyle9
        Me.data_in_time.HeaderText = "입차시간"
        Me.data_in_time.Name = "data_in_time"
        Me.data_in_time.ReadOnly = True
        Me.data_in_time.Width = 160
        '
        'data_file
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.Format = "d"
        DataGridViewCellStyle10.NullValue = Nothing
        Me.data_file.DefaultCellStyle = DataGridViewCellStyle10
        Me.data_file.HeaderText = "사진파일"
        Me.data_file.Name = "data_file"
        Me.data_file.ReadOnly = True
        Me.data_file.Width = 260
        '
        'frmSystem_Retail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(884, 616)
        Me.ControlBox = False
        Me.Controls.Add(Me.grdList)
        Me.Controls.Add(Me.cmdFind)
        Me.Controls.Add(Me.panFindText)
        Me.Controls.Add(Me.panFindItem)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdLoad)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSystem_Retail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "일반차량 관리"
        Me.panFindText.ResumeLayout(False)
        Me.panFindText.PerformLayout()
        Me.panFindItem.ResumeLayout(False)
        Me.panFindItem.PerformLayout()
        CType(Me.grdList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdLoad As System.Windows.Forms.Button
    Friend WithEvents cmdFind As System.Windows.Forms.Button
    Friend WithEvents panFindText As System.Windows.Forms.Panel
    Friend WithEvents txtFindText As System.Windows.Forms.TextBox
    Friend WithEvents labFindText As System.Windows.Forms.Label
    Friend WithEvents panFindItem As System.Windows.Forms.Panel
    Friend WithEvents labFindItem As System.Windows.Forms.Label
    Friend WithEvents cboFindItem As System.Windows.Forms.ComboBox
    Friend WithEvents grdList As System.Windows.Forms.DataGridView
    Friend WithEvents data_modify As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents data_key As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents data_num As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents data_car_num As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents data_car_type As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents data_mc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents data_in_time As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents data_file As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
