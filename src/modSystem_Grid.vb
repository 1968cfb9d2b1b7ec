' Helpers for a DataGridView whose column 0 holds a row-state marker: edits and pastes write
' "MODIFY" there, and deletion writes "DELETE" and hides the row instead of removing it. Each
' helper takes the grid as Object and acts on its current cell or its selection. Each returns True
' on success, or False after catching an exception, and several of them log the cause through
' gf_Log_Keep. gf_Grid_Edit sets the shared flag gbGridEnter, and gf_Grid_EndEdit sends its
' keystrokes only while that flag is set.
Imports System.Windows.Forms

Module modSystem_Grid
    Private SectionName As String = "SYSTEM_GRID"

    ''' <summary>
    ''' Set by gf_Grid_Edit and cleared by gf_Grid_EndEdit only when it sends its keys, so the flag
    ''' stays set while the last row is current.
    ''' </summary>
    Public gbGridEnter As Boolean = False

    ''' <summary>
    ''' 그리드를 생성합니다.
    ''' </summary>
    ''' <returns>Boolean</returns>
    ''' <remarks></remarks>
    Public Function gf_Grid_Create() As Boolean
        Try
            ' This only writes a log line; on any exception the shared gsAppPath is emptied before
            ' the failure is logged.
            gf_Log_Keep(SectionName, "그리드 생성에 성공하였습니다.")

            gf_Grid_Create = True
        Catch ex As Exception
            gsAppPath = ""

            gf_Log_Keep(SectionName, "그리드 생성에 실패하였습니다." & "(원인: " & ex.Message & ")")
            gf_Grid_Create = False
        End Try
    End Function

    ''' <summary>
    ''' 그리드 수정모드로 전환합니다.
    ''' </summary>
    ''' <param name="Obj">그리드 개체</param>
    ''' <returns>Boolean</returns>
    ''' <remarks></remarks>
    Public Function gf_Grid_Modify(ByVal Obj As Object) As Boolean
        Dim lintRow As Integer = 0
        Dim lintCol As Integer = 0

        Try
            With CType(Obj, DataGridView)
                lintRow = .CurrentCell.RowIndex
                lintCol = .CurrentCell.ColumnIndex

                ' Column 0 of the current row is marked, whatever column is current; with no
                ' current cell the access throws, and False is logged and returned.
                .Item(0, .CurrentRow.Index).Value = "MODIFY"
            End With

            Obj = Nothing

            gf_Grid_Modify = True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "그리드 수정모드에 실패하였습니다." & "(원인: " & ex.Message & ")")
            gf_Grid_Modify = False
        End Try
    End Function

    ''' <summary>
    ''' 그리드를 삭제합니다.
    ''' </summary>
    ''' <param name="Obj"></param>
    ''' <returns></returns>
    ''' <remarks>Boolean</remarks>
    Public Function gf_Grid_Delete(ByVal Obj As Object) As Boolean
        Dim lintCount As Integer = 0
        Dim lintRow As Integer = 0
        Dim lintI As Integer = 0

        Try
            ' Obj is late-bound here. The count is of cells, not rows, so a row with several
            ' selected cells is simply marked again.
            lintCount = Obj.GetCellCount(DataGridViewElementStates.Selected)

            With Obj
                ' An empty grid exits before the result is set, so the caller gets False with
                ' nothing logged.
                If .RowCount < 1 Then Exit Function

                For lintI = 0 To lintCount - 1

                    lintRow = .SelectedCells(lintI).RowIndex
                    .Item(0, lintRow).Value = "DELETE"
                    .Rows(lintRow).Visible = False

                Next

                ' lintRow is now the row of the last SelectedCells entry. Focus moves to column 8
                ' of the nearest visible row above it, or below it when it is row 0; e.g. anchor 5
                ' with rows 4 and 3 hidden lands on row 2. If no visible row is found, the current
                ' cell is left as it is.
                If lintRow > 0 Then
                    For lintI = lintRow - 1 To 0 Step -1
                        If .Rows(lintI).Visible = True Then
                            .CurrentCell = .Rows(lintI).Cells(8)
                            Exit For
                        End If
                    Next
                Else
                    For lintI = lintRow + 1 To .Rows.Count - 1
                        If .Rows(lintI).Visible = True Then
                            .CurrentCell = .Rows(lintI).Cells(8)
                            Exit For
                        End If
                    Next
                End If
                .Focus()
            End With

            gf_Grid_Delete = True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "그리드 삭제에 실패하였습니다." & "(원인: " & ex.Message & ")")
            gf_Grid_Delete = False
        End Try
    End Function

    ''' <summary>
    ''' 그리드 숫자를 조정합니다.
    ''' </summary>
    ''' <param name="Obj">그리드 개체</param>
    ''' <returns>Boolean</returns>
    ''' <remarks></remarks>
    Public Function gf_Grid_Number(ByVal Obj As Object, Optional ByVal anDigits As Integer = 0) As Boolean
        Dim lintRow As Integer = 0
        Dim lintCol As Integer = 0
        Dim lintDigits As Integer = 0
        Dim lstrFormat As String = String.Empty
        Dim lintI As Integer = 0

        Try

            ' Zero or a negative count falls back to 12 digits; the loop builds that many zeros,
            ' e.g. 5 gives "00000".
            If anDigits > 0 Then
                lintDigits = anDigits
            Else
                lintDigits = 12
            End If

            For lintI = 1 To lintDigits Step 1
                lstrFormat += "0"
            Next

            With CType(Obj, DataGridView)
                lintRow = .CurrentCell.RowIndex
                lintCol = .CurrentCell.ColumnIndex

                ' CLng turns the value into a whole number (non-numeric text throws and is
                ' logged), and Format left-pads it with zeros: 42 becomes "00042" with 5 digits,
                ' while a longer number keeps all its digits.
                .Item(lintCol, lintRow).Value = Format(CLng(.Item(lintCol, lintRow).Value), lstrFormat)
            End With

            Obj = Nothing

            gf_Grid_Number = True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "그리드 번호조정에 실패하였습니다." & "(원인: " & ex.Message & ")")
            gf_Grid_Number = False
        End Try
    End Function

    ''' <summary>
    ''' 그리드를 에디트 모드로 전환합니다.
    ''' </summary>
    ''' <param name="Obj">그리드 개체</param>
    ''' <returns>Boolean</returns>
    ''' <remarks></remarks>
    Public Function gf_Grid_Edit(ByVal Obj As Object) As Boolean
        Dim lintRow As Integer = 0
        Dim lintCol As Integer = 0

        Try
            With CType(Obj, DataGridView)
                lintRow = .CurrentCell.RowIndex
                lintCol = .CurrentCell.ColumnIndex

                ' This re-selects the already current cell through the late-bound Item indexer,
                ' then opens its editor with the text selected; failures in this function are not
                ' logged.
                .CurrentCell = Obj(lintCol, lintRow)
                .BeginEdit(True)
            End With

            gbGridEnter = True

            Obj = Nothing

            gf_Grid_Edit = True
        Catch ex As Exception
            gf_Grid_Edit = False
        End Try
    End Function

    Public Function gf_Grid_EndEdit(ByVal Obj As Object) As Boolean
        Dim lintRow As Integer = 0
        Dim lintCol As Integer = 0

        Try
            With CType(Obj, DataGridView)
                lintRow = .CurrentCell.RowIndex
                lintCol = .CurrentCell.ColumnIndex

                ' Runs once per gf_Grid_Edit and never on the last row: with RowCount 5 and row 4
                ' current, nothing is sent. SendKeys.Send queues Up then Esc for whichever window
                ' has focus, so they take effect after this returns.
                If (gbGridEnter) And (lintRow < .RowCount - 1) Then
                    gbGridEnter = False
                    SendKeys.Send("{UP}")
                    SendKeys.Send("{ESC}")
                End If
            End With

            Obj = Nothing

            gf_Grid_EndEdit = True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "그리드 편집종료에 실패하였습니다." & "(원인: " & ex.Message & ")")
            gf_Grid_EndEdit = False
        End Try
    End Function

    Public Function gf_Grid_Copy(ByVal Obj As Object) As Boolean
        Try
            ' With no cells selected, GetClipboardContent returns Nothing and SetDataObject
            ' throws, so the result is False with no log entry.
            Clipboard.SetDataObject(CType(Obj, DataGridView).GetClipboardContent)

            Obj = Nothing

            gf_Grid_Copy = True
        Catch ex As Exception
            gf_Grid_Copy = False
        End Try
    End Function

    Public Function gf_Grid_Paste(ByVal Obj As Object) As Boolean
        Dim lstrString As String = Nothing
        Dim larrString() As String = Nothing
        Dim larrData() As String = Nothing
        Dim lintRow As Integer = 0
        Dim lintCol As Integer = 0
        Dim lintRowStart As Integer = 0
        Dim lintColStart As Integer = 0
        Dim lintI As Integer = 0
        Dim lintJ As Integer = 0

        Try
            With CType(Obj, DataGridView)
                lstrString = Clipboard.GetText()
                ' Lines are split on Environment.NewLine and cells on tabs, filling a rectangle
                ' from the current cell; blank lines, such as the one after a trailing line break,
                ' use up no grid row.
                larrString = lstrString.Split(New String() {Environment.NewLine}, StringSplitOptions.None)

                lintRowStart = .CurrentCell.RowIndex
                lintColStart = .CurrentCell.ColumnIndex

                lintRow = 0
                lintCol = 0

                lintRow = lintRowStart
                For lintI = 0 To larrString.Length - 1
                    If larrString(lintI) = "" Then Continue For
                    larrData = larrString(lintI).Split(vbTab)
                    lintCol = lintColStart
                    For lintJ = 0 To larrData.Length - 1
                        ' Values past the last column are dropped, and each value has its leading
                        ' whitespace trimmed. Running out of rows returns False, and rows already
                        ' written keep their values and markers.
                        If lintCol > .ColumnCount - 1 Then Exit For
                        If lintRow > .Rows.Count - 1 Then
                            gf_Grid_Paste = False
                            Exit Function
                        End If
                        .Item(lintCol, lintRow).Value = larrData(lintJ).TrimStart
                        lintCol += 1
                    Next
                    ' Each filled row is marked, which overwrites any value pasted into column 0.
                    ' E.g. with the current cell at row 2, column 3, the text a Tab b, line break,
                    ' c puts a and b into row 2 columns 3 and 4 and c into row 3 column 3.
                    .Item(0, lintRow).Value = "MODIFY"
                    lintRow += 1
                Next
            End With
            Obj = Nothing

            gf_Grid_Paste = True
        Catch ex As Exception
            gf_Grid_Paste = False
        End Try
    End Function

End Module
