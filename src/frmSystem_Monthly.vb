' Lists rows of the FIX_CAR table in the grid grdList. It shows either every row, or only the rows
' where one column, chosen in cboFindItem, matches the text in txtFindText. The first load runs by
' itself when the form is activated, and after that it runs from the load button, the find button,
' or Enter in the search box. Every load path ends in f_Data_Load. That function builds the query
' in the shared DBSQL1, opens the reader DBRS1 through gf_Database_Reader, and calls f_Data_List
' once for each record to add one grid row. Failures in form events are logged through
' gf_Log_Keep, and failed queries are shown in a message box.
Imports MySql.Data.MySqlClient
Imports MySql.Data
Public Class frmSystem_Monthly
    '화면 정의
    '화면 변수 설정
    Dim SectionName As String = String.Empty
    ''' <summary>
    ''' Set on the first activation so the automatic load runs once rather than on every activation;
    ''' cleared when the form closes.
    ''' </summary>
    Dim lbShow As Boolean = False
    ''' <summary>
    ''' True while f_Data_Load is filling the grid; every exit path of f_Data_Load sets it back to
    ''' False.
    ''' </summary>
    Dim lbLoad As Boolean = False
    ''' <summary>
    ''' Holds the mode of the last load request: True for a filtered search, False for the full
    ''' list.
    ''' </summary>
    Dim lbFind As Boolean = False

    '***************************************************************************************************************
    ' 기본 이벤트
    '***************************************************************************************************************

    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        '폼화면이 로드되면 한번 설정

        SectionName = UCase(Me.Name)

        Try
            '폼검색항목을 설정
            With cboFindItem
                ' The position of each item is the Case index used in f_Data_Load, so inserting or
                ' reordering items changes which column is searched.
                .Items.Clear()
                .Items.Add("정기번호")
                .Items.Add("차량번호")
                .Items.Add("차량종류")
                .Items.Add("차량모델")
                .Items.Add("시작날짜")
                .Items.Add("만료날짜")
                .Items.Add("소속명")
                .Items.Add("그룹명")
                .Items.Add("사용자")
                .Items.Add("전화번호")
                .Items.Add("휴대전화")
                ' Index 1 is the vehicle number item, which f_Data_Load matches against CAR_NUM.
                .SelectedIndex = 1
            End With


        Catch ex As Exception
            Call gf_Log_Keep(SectionName, "폼화면 로드에 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
        End Try

    End Sub

    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '폼화면이 닫기로 사라질때

        Try
            ' Resetting the flags means a later activation of this instance runs the automatic
            ' load again.
            lbShow = False
            lbLoad = False
            lbFind = False

        Catch ex As Exception
            Call gf_Log_Keep(SectionName, "폼화면 닫기에 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
        End Try

    End Sub

    Private Sub Form_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' 폼화면이 활성화화면이 되면 조회수행

        If lbShow = True Then
            ' Leaves at once on later activations, for example when focus returns from another
            ' window.
            Exit Sub
        End If
        lbShow = True

        Try

            ' Runs the full-list load through the load button's handler; that handler does not use
            ' its arguments, so Nothing is passed as the sender.
            cmdLoad_Click(Nothing, System.EventArgs.Empty)

        Catch ex As Exception
            Call gf_Log_Keep(SectionName, "폼화면 활성화 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
        End Try

    End Sub

    '***************************************************************************************************************
    '컨트롤 이벤트
    '***************************************************************************************************************

    Private Sub grdList_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles grdList.DataError
        '그리드 에러발생시에 에러값을 무시하고 진행
        e.Cancel = True
    End Sub

    Private Sub cboFindItem_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cboFindItem.SelectionChangeCommitted
        '검색항목이 변경되면 포커스 이동

        txtFindText.Focus()

    End Sub

    Private Sub txtFindText_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFindText.KeyPress
        '검색내용에서 엔터 입력후에 데이터 검색조회 수행
        Select Case e.KeyChar

            ' Enter runs a filtered search with the current item and text, while Escape only
            ' clears the text and does not reload.
            Case Chr(13)
                lbFind = True
                Call f_Data_Load(lbFind)

            Case Chr(27)
                txtFindText.Clear()
        End Select

    End Sub

    ''' <summary>
    ''' Same filtered search as pressing Enter in the search box.
    ''' </summary>
    Private Sub cmdFind_Click(sender As Object, e As EventArgs) Handles cmdFind.Click
        lbFind = True
        Call f_Data_Load(lbFind)
    End Sub

    ''' <summary>
    ''' Ignores the search text and reloads every row.
    ''' </summary>
    Private Sub cmdLoad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLoad.Click
        lbFind = False
        Call f_Data_Load(lbFind)
    End Sub
    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    '***************************************************************************************************************
    '사용자 함수
    '***************************************************************************************************************

    Private Function f_Data_Load(ByVal abFind As Boolean) As Boolean
        '데이터 조회

        lbLoad = True
        ' The grid is emptied before the query runs, so a failed query leaves it empty or partly
        ' filled.
        grdList.Rows.Clear()
        GC.Collect()

        Try


            ' The query is built as text, and the search text goes through
            ' MySqlHelper.EscapeString so that quotes in it cannot close the string literal.
            DBSQL1 = ""
            DBSQL1 = DBSQL1 & vbNewLine & "SELECT *"
            DBSQL1 = DBSQL1 & vbNewLine & "  FROM FIX_CAR"

            If abFind = True Then
                ' An index outside 0 to 10 adds no WHERE clause, which returns the full list.
                Select Case cboFindItem.SelectedIndex
                    Case 0
                        ' This pattern has no trailing wildcard, so it matches NO values that end
                        ' with the text: "12" matches 112 but not 120.
                        DBSQL1 = DBSQL1 & vbNewLine & " WHERE NO               LIKE '%" & MySqlHelper.EscapeString(txtFindText.Text) & "'"
                    Case 1
                        DBSQL1 = DBSQL1 & vbNewLine & " WHERE CAR_NUM          LIKE '%" & MySqlHelper.EscapeString(txtFindText.Text) & "%'"
                    Case 2
                        DBSQL1 = DBSQL1 & vbNewLine & " WHERE CAR_JONG         LIKE '%" & MySqlHelper.EscapeString(txtFindText.Text) & "%'"
                    Case 3
                        DBSQL1 = DBSQL1 & vbNewLine & " WHERE MODEL            LIKE '%" & MySqlHelper.EscapeString(txtFindText.Text) & "%'"
                    Case 4
                        DBSQL1 = DBSQL1 & vbNewLine & " WHERE START_DAY		LIKE '%" & MySqlHelper.EscapeString(txtFindText.Text) & "%'"
                    Case 5
                        DBSQL1 = DBSQL1 & vbNewLine & " WHERE END_DAY			LIKE '%" & MySqlHelper.EscapeString(txtFindText.Text) & "%'"
                    Case 6
                        DBSQL1 = DBSQL1 & vbNewLine & " WHERE COMPANY			LIKE '%" & MySqlHelper.EscapeString(txtFindText.Text) & "%'"
                    Case 7
                        DBSQL1 = DBSQL1 & vbNewLine & " WHERE GRUP             LIKE '%" & MySqlHelper.EscapeString(txtFindText.Text) & "%'"
                    Case 8
                        DBSQL1 = DBSQL1 & vbNewLine & " WHERE NAME			    LIKE '%" & MySqlHelper.EscapeString(txtFindText.Text) & "%'"
                    Case 9
                        DBSQL1 = DBSQL1 & vbNewLine & " WHERE TEL              LIKE '%" & MySqlHelper.EscapeString(txtFindText.Text) & "%'"
                    Case 10
                        DBSQL1 = DBSQL1 & vbNewLine & " WHERE HP               LIKE '%" & MySqlHelper.EscapeString(txtFindText.Text) & "%'"

                End Select
            End If
            ' Both the full list and every search come back in ascending NO order.
            DBSQL1 = DBSQL1 & vbNewLine & " ORDER BY NO ASC"

            ' If the reader cannot be opened, no rows are added and the error message is shown.
            If gf_Database_Reader(DBSQL1, DBRS1, DBCmd1) = False Then
                GoTo Err_Proc
            End If

            ' Any record that fails to fill a row stops the loop, and the rows added before it
            ' stay in the grid.
            Do Until DBRS1.Read = False

                If f_Data_List() = False Then
                    GoTo Err_Proc
                End If

            Loop

            '초기 선택된 값을 설정
            With grdList
                If .RowCount > 0 Then
                    ' Column 5 holds CAR_NUM in the order f_Data_List writes, so the first row's
                    ' vehicle number becomes the current cell.
                    .CurrentCell = .Rows(0).Cells(5)
                    .Focus()
                End If
            End With

            DBRS1.Close()

            lbLoad = False

            f_Data_Load = True
            Exit Function

' Reached only through GoTo from inside the Try; it shows the same message as the Catch block
' below.
Err_Proc:
            DBRS1.Close()
            lbLoad = False
            MessageBox.Show("조회에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
            f_Data_Load = False

        Catch ex As Exception
            DBRS1.Close()
            lbLoad = False
            MessageBox.Show("조회에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
            f_Data_Load = False
        End Try

    End Function

    ''' <summary>
    ''' Fills one new grid row from the record DBRS1 is currently on, writing the columns by
    ''' position.
    ''' </summary>
    Private Function f_Data_List() As Boolean
        '데이터 출력

        Try

            Dim liIdx As Integer = 0
            Dim liloop As Integer = 0

            With grdList
                .Rows.Add()
                ' The last row index is taken as the row that was just added.
                liIdx = .Rows.Count - 1

                '리스트 레코드 행높이 설정
                .Rows(liIdx).Height = 24
            End With

            With grdList
                ' Starting at -1 and adding one before each write puts the first value in column
                ' 0, so the order of the lines below must match the grid's column order.
                liloop = -1

                '셀모드 설정
                liloop = liloop + 1 : .Item(liloop, liIdx).Value = "LOAD"
                liloop = liloop + 1 : .Item(liloop, liIdx).Value = DBRS1("INDEX").ToString
                liloop = liloop + 1 : .Item(liloop, liIdx).Value = DBRS1("NO").ToString
                ' NOUSE equal to "F" gives the string "true", and any other value, including
                ' empty, gives "false"; ANTI is handled the same way with "I".
                liloop = liloop + 1 : .Item(liloop, liIdx).Value = IIf(DBRS1("NOUSE").ToString = "F", "true", "false")
                liloop = liloop + 1 : .Item(liloop, liIdx).Value = IIf(DBRS1("ANTI").ToString = "I", "true", "false")
                liloop = liloop + 1 : .Item(liloop, liIdx).Value = DBRS1("CAR_NUM").ToString
                liloop = liloop + 1 : .Item(liloop, liIdx).Value = DBRS1("CAR_JONG").ToString
                liloop = liloop + 1 : .Item(liloop, liIdx).Value = DBRS1("MODEL").ToString
                liloop = liloop + 1 : .Item(liloop, liIdx).Value = DBRS1("START_DAY").ToString
                liloop = liloop + 1 : .Item(liloop, liIdx).Value = DBRS1("END_DAY").ToString
                liloop = liloop + 1 : .Item(liloop, liIdx).Value = DBRS1("COMPANY").ToString
                liloop = liloop + 1 : .Item(liloop, liIdx).Value = DBRS1("GRUP").ToString
                liloop = liloop + 1 : .Item(liloop, liIdx).Value = DBRS1("NAME").ToString
                liloop = liloop + 1 : .Item(liloop, liIdx).Value = DBRS1("TEL").ToString
                liloop = liloop + 1 : .Item(liloop, liIdx).Value = DBRS1("HP").ToString
                liloop = liloop + 1 : .Item(liloop, liIdx).Value = DBRS1("UHD").ToString
                liloop = liloop + 1 : .Item(liloop, liIdx).Value = DBRS1("GATE_SEL").ToString
                liloop = liloop + 1 : .Item(liloop, liIdx).Value = DBRS1("WEEK").ToString

            End With

            f_Data_List = True

        Catch ex As Exception
            ' An exception, such as a column name the record does not have, returns False, and
            ' f_Data_Load then stops and reports the failure.
            f_Data_List = False
        End Try

    End Function

End Class
