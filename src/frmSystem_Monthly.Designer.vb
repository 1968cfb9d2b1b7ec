<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSystem_Monthly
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSystem_Monthly))
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdLoad = New System.Windows.Forms.Button()
        Me.grdList = New System.Windows.Forms.DataGridView()
        Me.data_modify = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.data_key = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.data_no = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.data_use = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.data_anti = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.data_car_num = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.data_car_type = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.data_car_model = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.data_start = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.data_end = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.data_company = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.data_group = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.data_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.data_tel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.data_phone = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.data_uhd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.data_gate_sel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.data_week = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdFind = New System.Windows.Forms.Button()
        Me.panFindText = New System.Windows.Forms.Panel()
        Me.txtFindText = New System.Windows.Forms.TextBox()
        Me.labFindText = New System.Windows.Forms.Label()
        Me.panFindItem = New System.Windows.Forms.Panel()
        Me.labFindItem = New System.Windows.Forms.Label()
        Me.cboFindItem = New System.Windows.Forms.ComboBox()
        CType(Me.grdList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panFindText.SuspendLayout()
        Me.panFindItem.SuspendLayout()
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
        'grdList
        '
        Me.grdList.AllowUserToAddRows = False
        Me.grdList.AllowUserToResizeRows = False
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.grdList.ColumnHeadersHeight = 32
        Me.grdList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.data_modify, Me.data_key, Me.data_no, Me.data_use, Me.data_anti, Me.data_car_num, Me.data_car_type, Me.data_car_model, Me.data_start, Me.data_end, Me.data_company, Me.data_group, Me.data_name, Me.data_tel, Me.data_phone, Me.data_uhd, Me.data_gate_sel, Me.data_week})
        Me.grdList.Location = New System.Drawing.Point(12, 51)
        Me.grdList.Name = "grdList"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdList.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.grdList.RowHeadersVisible = False
        Me.grdList.RowTemplate.Height = 23
        Me.grdList.Size = New System.Drawing.Size(860, 501)
        Me.grdList.TabIndex = 0
        '
        'data_modify
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.data_modify.DefaultCellStyle = DataGridViewCellStyle10
        Me.data_modify.HeaderText = "항목수정"
        Me.data_modify.Name = "data_modify"
        Me.data_modify.Visible = False
        '
        'data_key
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.data_key.DefaultCellStyle = DataGridViewCellStyle11
        Me.data_key.HeaderText = "기본키값"
        Me.data_key.Name = "data_key"
        Me.data_key.ReadOnly = True
        Me.data_key.Visible = False
        '
        'data_no
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.data_no.DefaultCellStyle = DataGridViewCellStyle12
        Me.data_no.HeaderText = "정기번호"
        Me.data_no.Name = "data_no"
        Me.data_no.ReadOnly = True
        Me.data_no.Width = 80
        '
        'data_use
        '
        Me.data_use.HeaderText = "사용"
        Me.data_use.Name = "data_use"
        Me.data_use.ReadOnly = True
        Me.data_use.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.data_use.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.data_use.Width = 40
        '
        'data_anti
        '
        Me.data_anti.HeaderText = "안티"
        Me.data_anti.Name = "data_anti"
        Me.data_anti.ReadOnly = True
        Me.data_anti.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.data_anti.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.data_anti.Width = 40
        '
        'data_car_num
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.data_car_num.DefaultCellStyle = DataGridViewCellStyle13
        Me.data_car_num.HeaderText = "차량번호"
        Me.data_car_num.Name = "data_car_num"
        Me.data_car_num.ReadOnly = True
        Me.data_car_num.Width = 120
        '
        'data_car_type
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.data_car_type.DefaultCellStyle = DataGridViewCellStyle1
        Me.data_car_type.HeaderText = "차량종류"
        Me.data_car_type.Name = "data_car_type"
        Me.data_car_type.ReadOnly = True
        Me.data_car_type.Width = 120
        '
        'data_car_model
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.data_car_model.DefaultCellStyle = DataGridViewCellStyle2
        Me.data_car_model.HeaderText = "차량모델"
        Me.data_car_model.Name = "data_car_model"
        Me.data_car_model.ReadOnly = True
        Me.data_car_model.Width = 120
        '
        'data_start
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Format = "d"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.data_start.DefaultCellStyle = DataGridViewCellStyle3
        Me.data_start.HeaderText = "시작날짜"
        Me.data_start.Name = "data_start"
        Me.data_start.ReadOnly = True
        Me.data_start.Width = 160
        '
        'data_end
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Format = "d"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.data_end.DefaultCellStyle = DataGridViewCellStyle4
        Me.data_end.HeaderText = "만료날짜"
        Me.data_end.Name = "data_end"
        Me.data_end.ReadOnly = True
        Me.data_end.Width = 160
        '
        'data_company
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.data_company.DefaultCellStyle = DataGridViewCellStyle5
        Me.data_company.HeaderText = "소속명"
        Me.data_company.Name = "data_company"
        Me.data_company.ReadOnly = True
        Me.data_company.Width = 120
        '
        'data_group
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.data_group.DefaultCellStyle = DataGridViewCellStyle6
        Me.data_group.HeaderText = "그룹명"
        Me.data_group.Name = "data_group"
        Me.data_group.ReadOnly = True
        Me.data_group.Width = 120
        '
        'data_name
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.data_name.DefaultCellStyle = DataGridViewCellStyle7
        Me.data_name.HeaderText = "사용자"
        Me.data_name.Name = "data_name"
        Me.data_name.ReadOnly = True
        Me.data_name.Width = 140
        '
        'data_tel
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.data_tel.DefaultCellStyle = DataGridViewCellStyle14
        Me.data_tel.HeaderText = "전화번호"
        Me.data_tel.Name = "data_tel"
        Me.data_tel.ReadOnly = True
        '
        'data_phone
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.data_phone.DefaultCellStyle = DataGridViewCellStyle15
        Me.data_phone.HeaderText = "휴대전화"
        Me.data_phone.Name = "data_phone"
        Me.data_phone.ReadOnly = True
        '
        'data_uhd
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.data_uhd.DefaultCellStyle = DataGridViewCellStyle16
        Me.data_uhd.HeaderText = "부제선택"
        Me.data_uhd.Name = "data_uhd"
        Me.data_uhd.ReadOnly = True
        '
        'data_gate_sel
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.data_gate_sel.DefaultCellStyle = DataGridViewCellStyle17
        Me.data_gate_sel.HeaderText = "허용게이트"
        Me.data_gate_sel.Name = "data_gate_sel"
        Me.data_gate_sel.Width = 140
        '
        'data_week
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.data_week.DefaultCellStyle = DataGridViewCellStyle18
        Me.data_week.HeaderText = "허용요일제"
        Me.data_week.Name = "data_week"
        Me.data_week.Width = 140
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
        Me.cmdFind.TabIndex = 115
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
        Me.panFindText.TabIndex = 114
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
        Me.panFindItem.TabIndex = 113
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
        'frmSystem_Monthly
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(884, 616)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdFind)
        Me.Controls.Add(Me.panFindText)
        Me.Controls.Add(Me.panFindItem)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdLoad)
        Me.Controls.Add(Me.grdList)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmSystem_Monthly"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "정기차량 관리"
        CType(Me.grdList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panFindText.ResumeLayout(False)
        Me.panFindText.PerformLayout()
        Me.panFindItem.ResumeLayout(False)
        Me.panFindItem.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdLoad As System.Windows.Forms.Button
    Friend WithEvents grdList As System.Windows.Forms.DataGridView
    Friend WithEvents cmdFind As System.Windows.Forms.Button
    Friend WithEvents panFindText As System.Windows.Forms.Panel
    Friend WithEvents txtFindText As System.Windows.Forms.TextBox
    Friend WithEvents labFindText As System.Windows.Forms.Label
    Friend WithEvents panFindItem As System.Windows.Forms.Panel
    Friend WithEvents labFindItem As System.Windows.Forms.Label
    Friend WithEvents cboFindItem As System.Windows.Forms.ComboBox
    Friend WithEvents data_modify As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents data_key As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents data_no As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents data_use As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents data_anti As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents data_car_num As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents data_car_type As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents data_car_model As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents data_start As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents data_end As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents data_company As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents data_group As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents data_name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents data_tel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents data_phone As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents data_uhd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents data_gate_sel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents data_week As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
