' Lists vehicle entry records from the UN_CAR table in a grid, newest entry time first, either all
' rows or rows filtered by one chosen column. The first activation calls cmdLoad_Click once, and
' later the load button reloads all rows while the find button or Enter in the search box runs a
' filtered load. Every path goes through f_Data_Load, which builds the SQL in the shared DBSQL1,
' opens DBRS1 through gf_Database_Reader and calls f_Data_List once per record to append a grid
' row. The flags lbShow, lbLoad and lbFind keep state between events and are cleared when the form
' closes.
Option Strict Off
Option Explicit On

Public Class frmSystem_Retail
    '------------------------------------------------------------------------------------------------------
    'VB6.0에서 VB.NET으로 업그레이드하면서 Static으로 선언된 변수는 옵션에 따라 다소 문제가 발생될 수 있습니다.
    'static 변수로 사용할 전역변수를 반드시 선언해주시길 바랍니다.
    '주석 *(asterisk)가 표시된 변수가 static 예상 변수입니다.
    '------------------------------------------------------------------------------------------------------
    Private SectionName As String = String.Empty '* USED
    ''' <summary>
    ''' Guards Form_Activated so the automatic first load runs once per showing rather than on every
    ''' activation.
    ''' </summary>
    Private lbShow As Boolean = False '* USED
    ''' <summary>
    ''' True while f_Data_Load is running a query; each exit path of f_Data_Load sets it back to
    ''' False.
    ''' </summary>
    Private lbLoad As Boolean = False '* USED
    ''' <summary>
    ''' Records whether the latest load was a filtered search (True) or a full reload (False).
    ''' </summary>
    Private lbFind As Boolean = False
    '------------------------------------------------------------------------------------------------------
    '폼화면 로드 작업 => START / 종 료 => END
    '------------------------------------------------------------------------------------------------------
    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '------------------------------------------------------------------------------------------------------
        '변수 및 인수 선언
        '------------------------------------------------------------------------------------------------------
        '------------------------------------------------------------------------------------------------------
        '화면 초기화
        '------------------------------------------------------------------------------------------------------
        '자신의 폼이름을 변수에 담는다.
        SectionName = UCase(Me.Name)
        Try
            '콤보박스 클리어
            With cboFindItem
                .Items.Clear()
                ' Item order must match the Select Case indices in f_Data_Load: 0 NUM, 1 CAR_NUM,
                ' 2 KIND, 3 MC, 4 IN_TIME, 5 FN.
                .Items.Add("주차권번호")
                .Items.Add("차량번호")
                .Items.Add("차량종류")
                .Items.Add("입차기기")
                .Items.Add("입차시간")
                .Items.Add("사진파일")
                ' Index 1 preselects the CAR_NUM column, so a search with no change to the combo
                ' box filters on vehicle number.
                .SelectedIndex = 1
            End With
        Catch ex As Exception
            gf_Log_Keep(SectionName, "폼화면 로드에 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
        End Try
    End Sub
    '------------------------------------------------------------------------------------------------------
    '폼화면 닫을때 작업 => START
    '------------------------------------------------------------------------------------------------------
    Private Sub Form_Closing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        '------------------------------------------------------------------------------------------------------
        '변수 및 인수 선언
        '------------------------------------------------------------------------------------------------------
        '------------------------------------------------------------------------------------------------------
        '화면 초기화
        '------------------------------------------------------------------------------------------------------
        Try
            ' Clearing lbShow means that if this same form instance is shown again, Form_Activated
            ' runs its one-time load again.
            lbShow = False
            lbLoad = False
            lbFind = False
        Catch ex As Exception
            gf_Log_Keep(SectionName, "폼화면 닫기에 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
        End Try
    End Sub
    '------------------------------------------------------------------------------------------------------
    '폼화면 활성화 => START
    '------------------------------------------------------------------------------------------------------
    Private Sub Form_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        '------------------------------------------------------------------------------------------------------
        '변수 및 인수 선언
        '------------------------------------------------------------------------------------------------------
        '------------------------------------------------------------------------------------------------------
        '화면 초기화
        '------------------------------------------------------------------------------------------------------
        '폼화면 활성화 작업 (한번 실행)
        If lbShow = True Then Exit Sub
        ' The flag is set before loading, so reactivating the window later, for example after
        ' switching applications, does not reload the grid.
        lbShow = True
        Try
            ' Reuses the load button handler, which runs an unfiltered f_Data_Load; sender is
            ' Nothing because no control raised the event.
            cmdLoad_Click(Nothing, System.EventArgs.Empty)
        Catch ex As Exception
            gf_Log_Keep(SectionName, "폼화면 활성화 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
        End Try
    End Sub
    '------------------------------------------------------------------------------------------------------
    '그리드 데이터 오류 처리 => START
    '------------------------------------------------------------------------------------------------------
    Private Sub grdList_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles grdList.DataError

        'DataGridView ERROR EVENT CANCEL
        e.Cancel = True
    End Sub
    '------------------------------------------------------------------------------------------------------
    '검색항목 선택 변경 => START
    '------------------------------------------------------------------------------------------------------
    Private Sub cboFindItem_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cboFindItem.SelectionChangeCommitted

        ' Moves the cursor to the search box right after a column is picked, ready for the search
        ' text.
        txtFindText.Focus()
    End Sub
    '------------------------------------------------------------------------------------------------------
    '기본키 조회 내용입력후 ENTER키 입력 => START
    '------------------------------------------------------------------------------------------------------
    Private Sub txtFindText_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFindText.KeyPress

        Select Case e.KeyChar
            ' Enter runs a filtered load using the current combo selection and search text.
            Case ControlChars.Cr
                lbFind = True
                f_Data_Load(lbFind)
            ' Character 27 is Escape, which only clears the search box and does not reload.
            Case ChrW(27)
                txtFindText.Clear()
        End Select
    End Sub
    '------------------------------------------------------------------------------------------------------
    '상세 검색버튼 클릭값 => START
    '------------------------------------------------------------------------------------------------------
    Private Sub cmdFind_Click(sender As Object, e As EventArgs) Handles cmdFind.Click

        'DB정보 조회
        lbFind = True
        ' Same filtered path as pressing Enter in txtFindText.
        f_Data_Load(lbFind)
    End Sub
    '------------------------------------------------------------------------------------------------------
    '조회버튼 클릭값 => START
    '------------------------------------------------------------------------------------------------------
    Private Sub cmdLoad_Click(sender As Object, e As EventArgs) Handles cmdLoad.Click

        'DB정보 조회
        lbFind = False
        ' Full reload with no WHERE clause, whatever text is in the search box.
        f_Data_Load(lbFind)
    End Sub
    '------------------------------------------------------------------------------------------------------
    '닫기버튼 클릭값 => START
    '------------------------------------------------------------------------------------------------------
    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click

        ' Closing raises Form_Closing, which resets the state flags.
        Me.Close()
    End Sub
    '------------------------------------------------------------------------------------------------------
    'DB정보 조회 => START / 종료 => END
    '------------------------------------------------------------------------------------------------------
    Private Function f_Data_Load(ByVal abFind As Boolean) As Boolean
        '------------------------------------------------------------------------------------------------------
        '변수 및 인수 선언
        '------------------------------------------------------------------------------------------------------
        '-----------------------------------------------------------------------------------------------
        '데이터 로딩중 상태
        lbLoad = True
        '------------------------------------------------------------------------------------------------------
        '화면 초기화
        '------------------------------------------------------------------------------------------------------
        '리스트그리드 클리어
        grdList.Rows.Clear()
        '메모리 초기화
        GC.Collect()
        Try
            'DB연동
            DBSQL1 = ""
            ' DBSQL1 is reset first and then extended piece by piece, each piece starting on a new
            ' line.
            DBSQL1 = DBSQL1 & vbCrLf & "SELECT *"
            DBSQL1 = DBSQL1 & vbCrLf & "  FROM UN_CAR"

            If abFind = True Then
                '검색내용의 따옴표와 역슬래시 처리
                Dim lsFindText As String = txtFindText.Text.Replace("\", "\\").Replace("'", "''")
                ' The text has backslashes and single quotes doubled so it stays inside the quoted
                ' LIKE literal; a SelectedIndex outside 0 to 5 adds no WHERE clause.
                Select Case cboFindItem.SelectedIndex
                    Case 0
                        ' Only this column uses a leading wildcard alone, so it matches values
                        ' ending in the text: "12" matches NUM values ending in 12 but not 1234.
                        DBSQL1 = DBSQL1 & vbCrLf & " WHERE NUM              LIKE '%" & lsFindText & "'"

                    Case 1
                        ' The other columns match anywhere: text 12 gives WHERE CAR_NUM LIKE
                        ' '%12%'.
                        DBSQL1 = DBSQL1 & vbCrLf & " WHERE CAR_NUM          LIKE '%" & lsFindText & "%'"

                    Case 2
                        DBSQL1 = DBSQL1 & vbCrLf & " WHERE KIND             LIKE '%" & lsFindText & "%'"

                    Case 3
                        DBSQL1 = DBSQL1 & vbCrLf & " WHERE MC               LIKE '%" & lsFindText & "%'"

                    Case 4
                        DBSQL1 = DBSQL1 & vbCrLf & " WHERE IN_TIME          LIKE '%" & lsFindText & "%'"

                    Case 5
                        DBSQL1 = DBSQL1 & vbCrLf & " WHERE FN               LIKE '%" & lsFindText & "%'"
                End Select
            End If

            ' Filtered and full loads both sort by IN_TIME descending, so row 0 is the latest
            ' entry.
            DBSQL1 = DBSQL1 & vbCrLf & " ORDER BY IN_TIME DESC"

            ' A False result from the reader call skips to Err_Proc, which closes DBRS1 and shows
            ' the failure message.
            If gf_Database_Reader(DBSQL1, DBRS1, DBCmd1) = False Then GoTo Err_Proc
            Do While DBRS1.Read
                ' If one row fails to be added, the loop stops and rows already added stay in the
                ' grid.
                If f_Data_List() = False Then GoTo Err_Proc
            Loop

            With grdList
                If .RowCount > 0 Then
                    ' Column 3 holds CAR_NUM in the layout written by f_Data_List, so the top
                    ' row's vehicle number becomes the current cell.
                    .CurrentCell = .Rows(0).Cells(3)
                    .Focus()
                End If
            End With

            DBRS1.Close()
            '조회상태 종료상태
            lbLoad = False
            f_Data_Load = True
            ' Needed so the success path does not fall through into Err_Proc below.
            Exit Function
Err_Proc:
            ' Reached only by GoTo from the reader or row failures, and it still lies inside the
            ' Try block.
            DBRS1.Close()
            '조회상태 종료상태
            lbLoad = False
            System.Windows.Forms.MessageBox.Show("조회에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
            f_Data_Load = False
        Catch ex As Exception
            ' Unexpected exceptions get the same cleanup and message as the Err_Proc path.
            DBRS1.Close()
            '조회상태 종료상태
            lbLoad = False
            System.Windows.Forms.MessageBox.Show("조회에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
            f_Data_Load = False
        End Try
    End Function
    ''' <summary>
    ''' Appends one grid row from the current DBRS1 record and returns False if any step throws; it
    ''' depends on f_Data_Load having positioned DBRS1 with Read.
    ''' </summary>
    Private Function f_Data_List() As Boolean
        Try
            Dim liRow As Integer = 0
            Dim liCol As Integer = 0

            With grdList
                'Grid에 Row 삽입 및 Row별 높이값 조정
                .Rows.Add()
                ' The new row is the last one, so its index is Count minus one: for example 0 for
                ' the first record and 4 for the fifth.
                liRow = .Rows.Count - 1
                ' Every added row gets a fixed height of 24.
                .Rows(liRow).Height = 24
            End With

            With grdList
                '상태
                liCol = -1

                ' liCol starts at -1 and is incremented before each write, so the cells fill
                ' columns 0 to 7 in order; the grid's column order must follow this sequence.
                liCol += 1 : .Item(liCol, liRow).Value = "LOAD"
                '기본키
                liCol += 1 : .Item(liCol, liRow).Value = DBRS1.Item("INDEX").ToString
                '주차장 번호
                liCol += 1 : .Item(liCol, liRow).Value = DBRS1.Item("NUM").ToString
                '차량번호
                liCol += 1 : .Item(liCol, liRow).Value = DBRS1.Item("CAR_NUM").ToString
                '차량종류
                liCol += 1 : .Item(liCol, liRow).Value = DBRS1.Item("KIND").ToString
                '입차기기
                liCol += 1 : .Item(liCol, liRow).Value = DBRS1.Item("MC").ToString
                '입차시간
                liCol += 1 : .Item(liCol, liRow).Value = DBRS1.Item("IN_TIME").ToString
                '사진파일
                liCol += 1 : .Item(liCol, liRow).Value = DBRS1.Item("FN").ToString
            End With

            ' Success is reported only after all eight cells are written.
            f_Data_List = True

        Catch ex As Exception
            ' A failure such as a missing field name ends the load in f_Data_Load through
            ' Err_Proc.
            f_Data_List = False
        End Try
    End Function

End Class
