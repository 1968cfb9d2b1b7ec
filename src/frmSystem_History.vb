''' <summary>
''' Shows up to 1000 FIX_CAR_LIST records whose IO_TIME falls in a chosen date-time range, newest
''' first, optionally filtered on one column picked in cboFindItem. Form_Load sets the default range
''' and the filter list, and the first Activated after each show calls cmdLoad_Click. That handler,
''' the Find and Refresh buttons, and Enter in the search box all go through f_Data_Load.
''' f_Data_Load builds the query in the shared DBSQL1, reads rows through DBRS1 and passes each
''' current row to f_Data_List, which copies its fields into a new grid row.
''' </summary>
Public Class frmSystem_History

    ''' <summary>
    ''' Set from the form's Name in upper case and passed to gf_Log_Keep as the log section for
    ''' every failure logged here.
    ''' </summary>
    Private SectionName As String = String.Empty

    ' '폼화면 출력 변수
    Dim lbShow As Boolean = False

    ' '데이터 조회 여부
    Dim lbLoad As Boolean = False

    ' '데이터 검색 여부
    Dim lbFind As Boolean = False

    Private Sub Form_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

        '화면별 섹션명
        SectionName = UCase(Me.Name)

        Try

            '조회시작
            dtpStartDate.Value = DateAdd("d", -1, Now)
            ' The date picker supplies only the date part and the time picker only the time part,
            ' so both get the same value. The default range therefore spans the 24 hours up to the
            ' time the form loads.
            dtpStartTime.Value = DateAdd("d", -1, Now)

            '조회종료
            dtpEndDate.Value = Now
            dtpEndTime.Value = Now

            '데이터 검색 항목
            With cboFindItem
                .Items.Clear()

                .Items.Add("정기번호")
                .Items.Add("차량번호")
                .Items.Add("소속명")
                .Items.Add("그룹명")
                .Items.Add("사용자")
                .Items.Add("입출구분")
                .Items.Add("입출상태")
                .Items.Add("입출기기")
                .Items.Add("입출시간")
                .Items.Add("사진파일")
                ' Index 1 makes the car-number filter the default. The order of these items must
                ' match the Select Case indexes in f_Data_Load, so adding or reordering items
                ' means changing both.
                .SelectedIndex = 1
            End With

        Catch ex As Exception
            Call gf_Log_Keep(SectionName, "폼화면 로드에 실패하였습니다." + Space(1) + "(원인 : " + ex.ToString + ")")
        End Try

    End Sub

    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Clearing lbShow here lets Form_Activated run the automatic load again the next time this
        ' form is shown.
        Try

            '폼화면 출력 여부 확인
            lbShow = False

            '데이터 조회 확인
            lbLoad = False

        Catch ex As Exception
            Call gf_Log_Keep(SectionName, "폼화면 닫기에 실패하였습니다." + Space(1) + "(원인 : " + ex.ToString + ")")
        End Try
    End Sub

    Private Sub Form_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Activated

        '폼화면 활성화 이벤트

        If lbShow = False Then
            ' Set before loading so that reactivating the form, for example after a message box,
            ' does not query again until the form has been closed.
            lbShow = True
            Try
                Call cmdLoad_Click(Nothing, System.EventArgs.Empty)

            Catch ex As Exception
                Call gf_Log_Keep(SectionName, "폼화면 활성화 실패하였습니다." + Space(1) + "(원인 : " + ex.ToString + ")")
            End Try
        End If

    End Sub

    Private Sub grdList_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles grdList.DataError
        ' Handling this event keeps the grid from showing its own error dialog when a cell value
        ' cannot be displayed.
        e.Cancel = True
    End Sub

    Private Sub cboFindItem_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cboFindItem.SelectionChangeCommitted
        txtFindText.Focus()
    End Sub

    Private Sub txtFindText_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFindText.KeyPress

        Select Case e.KeyChar

            Case ChrW(Keys.Enter)
                ' Enter searches with the chosen filter. Escape only clears the text and does not
                ' reload the grid.
                lbFind = True
                Call f_Data_Load(lbFind)

            Case ChrW(Keys.Escape)
                txtFindText.Clear()

            Case Else

        End Select

    End Sub

    Private Sub cmdFind_Click(sender As Object, e As EventArgs) Handles cmdFind.Click
        lbFind = True
        Call f_Data_Load(lbFind)
    End Sub

    Private Sub cmdLoad_Click(sender As Object, e As EventArgs) Handles cmdLoad.Click, cmdRefresh.Click
        ' Both Load and Refresh query by date range alone and ignore the search text.
        lbFind = False
        Call f_Data_Load(lbFind)
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns True only when every row has been read and shown. lbLoad is True while the query
    ''' runs and is reset to False on every exit path.
    ''' </summary>
    Private Function f_Data_Load(ByVal abFind As Boolean) As Boolean

        lbLoad = True

        '데이터 초기화
        grdList.Rows.Clear()

        Try

            '데이터 조회기간
            Dim lsSDate As String = Format(dtpStartDate.Value, "yyyy-MM-dd") + Space(1) + Format(dtpStartTime.Value, "HH:mm:ss")
            ' Both bounds are sent as quoted 'yyyy-MM-dd HH:mm:ss' text, so the range is inclusive
            ' at both ends. With the defaults, the start is one day before the end at the same
            ' time of day.
            Dim lsEDate As String = Format(dtpEndDate.Value, "yyyy-MM-dd") + Space(1) + Format(dtpEndTime.Value, "HH:mm:ss")

            '============================================================
            'SQL문장 만들기
            '============================================================
            DBSQL1 = ""
            DBSQL1 = DBSQL1 + vbCrLf + "SELECT *"
            DBSQL1 = DBSQL1 + vbCrLf + "  FROM FIX_CAR_LIST"
            DBSQL1 = DBSQL1 + vbCrLf + " WHERE IO_TIME                     >= '" + lsSDate + "'"
            DBSQL1 = DBSQL1 + vbCrLf + "   AND IO_TIME                     <= '" + lsEDate + "'"

            If abFind = True Then
                '검색내용 특수문자 처리
                Dim lsFindText As String = MySql.Data.MySqlClient.MySqlHelper.EscapeString(txtFindText.Text)

                Select Case cboFindItem.SelectedIndex
                    Case 0 '정기번호
                        ' Unlike the other cases, the wildcard appears only before the text, so
                        ' this matches numbers that end with the search text.
                        DBSQL1 = DBSQL1 + vbCrLf + "   AND NO               LIKE '%" + lsFindText + "'"
                    Case 1 '차량번호
                        DBSQL1 = DBSQL1 + vbCrLf + "   AND CAR_NUM          LIKE '%" + lsFindText + "%'"
                    Case 2 '소속명
                        ' The tabs are only whitespace in the SQL text. The condition is the same
                        ' LIKE '%text%' as in the other cases.
                        DBSQL1 = DBSQL1 + vbCrLf + "   AND COMPANY" + vbTab + vbTab + vbTab + "LIKE '%" + lsFindText + "%'"
                    Case 3 '그룹명
                        DBSQL1 = DBSQL1 + vbCrLf + "   AND GRUP             LIKE '%" + lsFindText + "%'"
                    Case 4 '사용자
                        DBSQL1 = DBSQL1 + vbCrLf + "   AND NAME" + vbTab + vbTab + vbTab + "    LIKE '%" + lsFindText + "%'"
                    Case 5 '입출구분
                        DBSQL1 = DBSQL1 + vbCrLf + "   AND CHK              LIKE '%" + lsFindText + "%'"
                    Case 6 '입출상태
                        DBSQL1 = DBSQL1 + vbCrLf + "   AND STATE            LIKE '%" + lsFindText + "%'"
                    Case 7 '입출기기
                        DBSQL1 = DBSQL1 + vbCrLf + "   AND ZONE             LIKE '%" + lsFindText + "%'"
                    Case 8 '입출시간
                        ' IO_TIME is matched as text here, so a fragment such as a time of day
                        ' matches any row whose stored time contains it.
                        DBSQL1 = DBSQL1 + vbCrLf + "   AND IO_TIME" + vbTab + vbTab + vbTab + "LIKE '%" + lsFindText + "%'"
                    Case 9 '사진파일
                        DBSQL1 = DBSQL1 + vbCrLf + "   AND FN               LIKE '%" + lsFindText + "%'"
                End Select
            End If

            '출입시간별 정렬
            DBSQL1 = DBSQL1 + vbCrLf + " ORDER BY IO_TIME DESC"

            '1000건으로 제한
            DBSQL1 = DBSQL1 + vbCrLf + " LIMIT 0 , 1000"

            ' gf_Database_Reader is given the shared DBSQL1, DBRS1 and DBCmd1. The reader is
            ' closed on every path below, so the next query can reuse it.
            If gf_Database_Reader(DBSQL1, DBRS1, DBCmd1) = True Then

                While DBRS1.Read
                    ' Stops at the first row that fails to copy. Rows already added stay in the
                    ' grid, and the user is shown an error.
                    If f_Data_List() = False Then
                        DBRS1.Close()
                        lbLoad = False
                        MessageBox.Show("조회에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End If
                End While

                With grdList

                    If .RowCount > 0 Then
                        ' Column 3 is the car number in the order f_Data_List fills columns, so
                        ' the cursor lands on the newest record's car number.
                        .CurrentCell = .Rows(0).Cells(3)
                        .Focus()
                    End If

                End With

                DBRS1.Close()
                lbLoad = False

                Return True

            Else
                DBRS1.Close()
                lbLoad = False
                MessageBox.Show("조회에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False

            End If

        Catch ex As Exception
            Call gf_Log_Keep(SectionName, "조회에 실패하였습니다." + Space(1) + "(원인 : " + ex.ToString + ")")
            lbLoad = False
            MessageBox.Show("조회에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Reads the current DBRS1 row, so it must only be called after a successful DBRS1.Read. Any
    ''' exception returns False instead of propagating.
    ''' </summary>
    Private Function f_Data_List() As Boolean
        Try

            Dim liNewRow As Integer = 0
            Dim liColumnIndex As Integer = 0

            With grdList

                '기존 데이터에 추가
                .Rows.Add()

                '추가된 마지막 라인 계산
                liNewRow = .Rows.Count() - 1

                '행 높이 설정
                .Rows(liNewRow).Height = 24

                ' Starting at -1 and incrementing before each write fills grid columns 0 to 11 in
                ' order. The column order written below must match the grid's column layout.
                liColumnIndex = -1

                With grdList

                    liColumnIndex = liColumnIndex + 1
                    ' Column 0 always receives the fixed text "LOAD". Column 1 gets the record's
                    ' INDEX value.
                    .Item(liColumnIndex, liNewRow).Value = "LOAD"

                    liColumnIndex = liColumnIndex + 1
                    .Item(liColumnIndex, liNewRow).Value = DBRS1("INDEX").ToString                                                  '인덱스

                    liColumnIndex = liColumnIndex + 1
                    .Item(liColumnIndex, liNewRow).Value = DBRS1("NO").ToString                                                     '정기번호

                    liColumnIndex = liColumnIndex + 1
                    .Item(liColumnIndex, liNewRow).Value = DBRS1("CAR_NUM").ToString                                                '차량번호

                    liColumnIndex = liColumnIndex + 1
                    .Item(liColumnIndex, liNewRow).Value = DBRS1("CHK").ToString                                                    '입출구분

                    liColumnIndex = liColumnIndex + 1
                    .Item(liColumnIndex, liNewRow).Value = DBRS1("STATE").ToString                                                  '입출상태

                    liColumnIndex = liColumnIndex + 1
                    .Item(liColumnIndex, liNewRow).Value = DBRS1("ZONE").ToString                                                   '입출기기

                    liColumnIndex = liColumnIndex + 1
                    .Item(liColumnIndex, liNewRow).Value = DBRS1("IO_TIME").ToString                                                '입출시간

                    liColumnIndex = liColumnIndex + 1
                    .Item(liColumnIndex, liNewRow).Value = DBRS1("FN").ToString                                                     '사진파일

                    liColumnIndex = liColumnIndex + 1
                    .Item(liColumnIndex, liNewRow).Value = DBRS1("COMPANY").ToString                                                '소속명

                    liColumnIndex = liColumnIndex + 1
                    .Item(liColumnIndex, liNewRow).Value = DBRS1("GRUP").ToString                                                   '그룹명

                    liColumnIndex = liColumnIndex + 1
                    .Item(liColumnIndex, liNewRow).Value = DBRS1("NAME").ToString                                                   '사용자

                End With

            End With
            Return True

        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
