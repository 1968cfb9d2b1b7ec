<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmSystem_History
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSystem_History))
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
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.panDateEnd = New System.Windows.Forms.Panel()
        Me.dtpEndTime = New System.Windows.Forms.DateTimePicker()
        Me.dtpEndDate = New System.Windows.Forms.DateTimePicker()
        Me.labDateEnd = New System.Windows.Forms.Label()
        Me.panDateStart = New System.Windows.Forms.Panel()
        Me.dtpStartTime = New System.Windows.Forms.DateTimePicker()
        Me.dtpStartDate = New System.Windows.Forms.DateTimePicker()
        Me.labDateStart = New System.Windows.Forms.Label()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdLoad = New System.Windows.Forms.Button()
        Me.cmdRefresh = New System.Windows.Forms.Button()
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
        Me.data_no = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.data_car_num = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.data_chk = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.data_state = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.data_zone = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.data_end = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.data_tel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.data_company = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.data_group = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.data_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.panDateEnd.SuspendLayout()
        Me.panDateStart.SuspendLayout()
        Me.panFindText.SuspendLayout()
        Me.panFindItem.SuspendLayout()
        CType(Me.grdList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'panDateEnd
        '
        Me.panDateEnd.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.panDateEnd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panDateEnd.Controls.Add(Me.dtpEndTime)
        Me.panDateEnd.Controls.Add(Me.dtpEndDate)
        Me.panDateEnd.Controls.Add(Me.labDateEnd)
        Me.panDateEnd.Location = New System.Drawing.Point(395, 12)
        Me.panDateEnd.Name = "panDateEnd"
        Me.panDateEnd.Size = New System.Drawing.Size(377, 33)
        Me.panDateEnd.TabIndex = 61
        '
        'dtpEndTime
        '
        Me.dtpEndTime.CustomFormat = ""
        Me.dtpEndTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpEndTime.Location = New System.Drawing.Point(245, 5)
        Me.dtpEndTime.Name = "dtpEndTime"
        Me.dtpEndTime.ShowUpDown = True
        Me.dtpEndTime.Size = New System.Drawing.Size(125, 21)
        Me.dtpEndTime.TabIndex = 6
        '
        'dtpEndDate
        '
        Me.dtpEndDate.CustomFormat = ""
        Me.dtpEndDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpEndDate.Location = New System.Drawing.Point(120, 5)
        Me.dtpEndDate.Name = "dtpEndDate"
        Me.dtpEndDate.Size = New System.Drawing.Size(119, 21)
        Me.dtpEndDate.TabIndex = 5
        '
        'labDateEnd
        '
        Me.labDateEnd.AutoSize = True
        Me.labDateEnd.Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.labDateEnd.Location = New System.Drawing.Point(10, 10)
        Me.labDateEnd.Name = "labDateEnd"
        Me.labDateEnd.Size = New System.Drawing.Size(102, 13)
        Me.labDateEnd.TabIndex = 2
        Me.labDateEnd.Text = "데이터 조회종료"
        '
        'panDateStart
        '
        Me.panDateStart.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.panDateStart.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panDateStart.Controls.Add(Me.dtpStartTime)
        Me.panDateStart.Controls.Add(Me.dtpStartDate)
        Me.panDateStart.Controls.Add(Me.labDateStart)
        Me.panDateStart.Location = New System.Drawing.Point(12, 12)
        Me.panDateStart.Name = "panDateStart"
        Me.panDateStart.Size = New System.Drawing.Size(377, 33)
        Me.panDateStart.TabIndex = 60
        '
        'dtpStartTime
        '
        Me.dtpStartTime.CustomFormat = ""
        Me.dtpStartTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpStartTime.Location = New System.Drawing.Point(245, 5)
        Me.dtpStartTime.Name = "dtpStartTime"
        Me.dtpStartTime.ShowUpDown = True
        Me.dtpStartTime.Size = New System.Drawing.Size(125, 21)
        Me.dtpStartTime.TabIndex = 4
        '
        'dtpStartDate
        '
        Me.dtpStartDate.CustomFormat = ""
        Me.dtpStartDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpStartDate.Location = New System.Drawing.Point(120, 5)
        Me.dtpStartDate.Name = "dtpStartDate"
        Me.dtpStartDate.Size = New System.Drawing.Size(119, 21)
        Me.dtpStartDate.TabIndex = 3
        '
        'labDateStart
        '
        Me.labDateStart.AutoSize = True
        Me.labDateStart.Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.labDateStart.Location = New System.Drawing.Point(10, 10)
        Me.labDateStart.Name = "labDateStart"
        Me.labDateStart.Size = New System.Drawing.Size(102, 13)
        Me.labDateStart.TabIndex = 2
        Me.labDateStart.Text = "데이터 조회시작"
        '
        'cmdClose
        '
        Me.cmdClose.Image = CType(resources.GetObject("cmdClose.Image"), System.Drawing.Image)
        Me.cmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdClose.Location = New System.Drawing.Point(782, 564)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(90, 40)
        Me.cmdClose.TabIndex = 2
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
        'cmdRefresh
        '
        Me.cmdRefresh.Image = CType(resources.GetObject("cmdRefresh.Image"), System.Drawing.Image)
        Me.cmdRefresh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdRefresh.Location = New System.Drawing.Point(778, 12)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(94, 34)
        Me.cmdRefresh.TabIndex = 7
        Me.cmdRefresh.Text = "    갱신"
        Me.cmdRefresh.UseVisualStyleBackColor = True
        '
        'cmdFind
        '
        Me.cmdFind.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmdFind.Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmdFind.Image = CType(resources.GetObject("cmdFind.Image"), System.Drawing.Image)
        Me.cmdFind.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdFind.Location = New System.Drawing.Point(778, 51)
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
        Me.panFindText.Location = New System.Drawing.Point(395, 51)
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
        Me.panFindItem.Location = New System.Drawing.Point(12, 51)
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
        Me.grdList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.data_modify, Me.data_key, Me.data_no, Me.data_car_num, Me.data_chk, Me.data_state, Me.data_zone, Me.data_end, Me.data_tel, Me.data_company, Me.data_group, Me.data_name})
        Me.grdList.Location = New System.Drawing.Point(12, 90)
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
        Me.grdList.Size = New System.Drawing.Size(860, 462)
        Me.grdList.TabIndex = 119
        '
        'data_modify
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.data_modify.DefaultCellStyle = DataGridViewCellStyle3
        Me.data_modify.HeaderText = "항목수정"
        Me.data_modify.Name = "data_modify"
        Me.data_modify.Visible = False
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
        'data_no
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.data_no.DefaultCellStyle = DataGridViewCellStyle5
        Me.data_no.HeaderText = "정기번호"
        Me.data_no.Name = "data_no"
        Me.data_no.ReadOnly = True
        Me.data_no.Width = 80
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
        'data_chk
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.data_chk.DefaultCellStyle = DataGridViewCellStyle7
        Me.data_chk.HeaderText = "구분"
        Me.data_chk.Name = "data_chk"
        Me.data_chk.ReadOnly = True
        Me.data_chk.Width = 70
        '
        'data_state
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.Format = "d"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.data_state.DefaultCellStyle = DataGridViewCellStyle8
        Me.data_state.HeaderText = "상태"
        Me.data_state.Name = "data_state"
        Me.data_state.ReadOnly = True
        Me.data_state.Width = 70
        '
        'data_zone
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.data_zone.DefaultCellStyle = DataGridViewCellStyle9
        Me.data_zone.HeaderText = "입출기기"
        Me.data_zone.Name = "data_zone"
        Me.data_zone.ReadOnly = True
        Me.data_zone.Width = 80
        '
        'data_end
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.Format = "d"
        DataGridViewCellStyle10.NullValue = Nothing
        Me.data_end.DefaultCellStyle = DataGridViewCellStyle10
        Me.data_end.HeaderText = "입출시간"
        Me.data_end.Name = "data_end"
        Me.data_end.ReadOnly = True
        Me.data_end.Width = 160
        '
        'data_tel
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.data_tel.DefaultCellStyle = DataGridViewCellStyle11
        Me.data_tel.HeaderText = "사진파일"
        Me.data_tel.Name = "data_tel"
        Me.data_tel.ReadOnly = True
        Me.data_tel.Width = 260
        '
        'data_company
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.data_company.DefaultCellStyle = DataGridViewCellStyle12
        Me.data_company.HeaderText = "소속명"
        Me.data_company.Name = "data_company"
        Me.data_company.ReadOnly = True
        Me.data_company.Width = 120
        '
        'data_group
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.data_group.DefaultCellStyle = DataGridViewCellStyle13
        Me.data_group.HeaderText = "그룹명"
        Me.data_group.Name = "data_group"
        Me.data_group.ReadOnly = True
        Me.data_group.Width = 120
        '
        'data_name
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.data_name.DefaultCellStyle = DataGridViewCellStyle14
        Me.data_name.HeaderText = "사용자"
        Me.data_name.Name = "data_name"
        Me.data_name.ReadOnly = True
        Me.data_name.Width = 140
        '
        'frmSystem_History
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(884, 616)
        Me.ControlBox = False
        Me.Controls.Add(Me.grdList)
        Me.Controls.Add(Me.cmdFind)
        Me.Controls.Add(Me.panFindText)
        Me.Controls.Add(Me.panFindItem)
        Me.Controls.Add(Me.cmdRefresh)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdLoad)
        Me.Controls.Add(Me.panDateEnd)
        Me.Controls.Add(Me.panDateStart)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSystem_History"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "입출차량 관리"
        Me.panDateEnd.ResumeLayout(False)
        Me.panDateEnd.PerformLayout()
        Me.panDateStart.ResumeLayout(False)
        Me.panDateStart.PerformLayout()
        Me.panFindText.ResumeLayout(False)
        Me.panFindText.PerformLayout()
        Me.panFindItem.ResumeLayout(False)
        Me.panFindItem.PerformLayout()
        CType(Me.grdList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panDateEnd As Panel
    Friend WithEvents dtpEndDate As DateTimePicker
    Friend WithEvents labDateEnd As Label
    Friend WithEvents panDateStart As Panel
    Friend WithEvents dtpStartDate As DateTimePicker
    Friend WithEvents labDateStart As Label
    Friend WithEvents cmdClose As Button
    Friend WithEvents cmdLoad As Button
    Friend WithEvents cmdRefresh As Button
    Friend WithEvents dtpEndTime As DateTimePicker
    Friend WithEvents dtpStartTime As DateTimePicker
    Friend WithEvents cmdFind As Button
    Friend WithEvents panFindText As Panel
    Friend WithEvents txtFindText As TextBox
    Friend WithEvents labFindText As Label
    Friend WithEvents panFindItem As Panel
    Friend WithEvents labFindItem As Label
    Friend WithEvents cboFindItem As ComboBox
    Friend WithEvents grdList As DataGridView
    Friend WithEvents data_modify As DataGridViewTextBoxColumn
    Friend WithEvents data_key As DataGridViewTextBoxColumn
    Friend WithEvents data_no As DataGridViewTextBoxColumn
    Friend WithEvents data_car_num As DataGridViewTextBoxColumn
    Friend WithEvents data_chk As DataGridViewTextBoxColumn
    Friend WithEvents data_state As DataGridViewTextBoxColumn
    Friend WithEvents data_zone As DataGridViewTextBoxColumn
    Friend WithEvents data_end As DataGridViewTextBoxColumn
    Friend WithEvents data_tel As DataGridViewTextBoxColumn
    Friend WithEvents data_company As DataGridViewTextBoxColumn
    Friend WithEvents data_group As DataGridViewTextBoxColumn
    Friend WithEvents data_name As DataGridViewTextBoxColumn
End Class
