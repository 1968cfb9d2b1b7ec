' Keeps one shared record, T_FIX_CAR, holding a FIX_CAR row as strings, and fills it by plate
' lookup. gf_DB_Fix_Car_Clear empties the record. gf_DB_Fix_Car_Load fetches the row whose CAR_NUM
' equals the plate exactly. gf_Fix_Car_Find matches exactly or by partial patterns, depending on a
' mode. Both lookups build their SQL in the module-level DBSQL1, run it through gf_Database_Reader
' into DBRS1/DBCmd1, copy the first row into T_FIX_CAR and close the reader before returning. When
' no row is found, the record keeps whatever it held before, because neither lookup clears it
' first.
Option Strict Off
Option Explicit On


Module modDB_FIX_CAR
    ''' <summary>
    ''' Each field takes its column's value through ToString, so a NULL column becomes an empty
    ''' string. DATA_USE is read from column NOUSE and DATA_GROUP from column GRUP.
    ''' </summary>
    Public Structure TYPE_FIX_CAR
        Dim DATA_NO As String
        Dim DATA_USE As String
        Dim DATA_ANTI As String
        Dim DATA_CAR_NUM As String
        Dim DATA_CAR_JONG As String
        Dim DATA_MODEL As String
        Dim DATA_START_DAY As String
        Dim DATA_END_DAY As String
        Dim DATA_COMPANY As String
        Dim DATA_GROUP As String
        Dim DATA_NAME As String
        Dim DATA_TEL As String
        Dim DATA_HP As String
        Dim DATA_UHD As String
        Dim DATA_GATE_SEL As String
        Dim DATA_WEEK As String
    End Structure

    ''' <summary>
    ''' One instance serves the whole program, so each successful lookup overwrites the values left
    ''' by the previous one.
    ''' </summary>
    Public T_FIX_CAR As TYPE_FIX_CAR

    ''' <summary>
    ''' This is passed to gf_Log_Keep as the section for every log entry this module writes.
    ''' </summary>
    Dim SectionName As String = "DB_FIX_CAR"


    ' *********************************************************************************
    ' Function ID   :   gf_DB_Fix_Car_Clear
    ' Return Value  :   True  = 성공 / False = 실패
    ' *********************************************************************************
    Function gf_DB_Fix_Car_Clear() As Boolean

        Try

            ' Sets every field to an empty string. The Catch branch is the only way this function
            ' returns False.
            With T_FIX_CAR
                .DATA_NO = String.Empty
                .DATA_USE = String.Empty
                .DATA_ANTI = String.Empty
                .DATA_CAR_NUM = String.Empty
                .DATA_CAR_JONG = String.Empty
                .DATA_MODEL = String.Empty
                .DATA_START_DAY = String.Empty
                .DATA_END_DAY = String.Empty
                .DATA_COMPANY = String.Empty
                .DATA_GROUP = String.Empty
                .DATA_NAME = String.Empty
                .DATA_TEL = String.Empty
                .DATA_HP = String.Empty
                .DATA_UHD = String.Empty
                .DATA_GATE_SEL = String.Empty
                .DATA_WEEK = String.Empty
            End With

            gf_DB_Fix_Car_Clear = True
            Exit Function

        Catch ex As Exception
            gf_DB_Fix_Car_Clear = False
            Exit Function
        End Try
    End Function

    ' *********************************************************************************
    ' Function ID   :   gf_DB_Fix_Car_Load
    ' Return Value  :   True  = 성공 / False = 실패
    ' *********************************************************************************
    Function gf_DB_Fix_Car_Load(ByVal asPlateID As String) As Boolean

        ' Len of Nothing is 0 in Visual Basic, so an empty or missing plate returns False without
        ' running a query or writing a log entry.
        If Len(asPlateID) < 1 Then
            gf_DB_Fix_Car_Load = False
            Exit Function
        End If


        Try

            ' DBSQL1 is shared with other modules and is reset before each query. Each piece is
            ' prefixed with vbCrLf, so the statement text begins with a line break.
            DBSQL1 = ""
            DBSQL1 = DBSQL1 & vbCrLf & "SELECT *"
            DBSQL1 = DBSQL1 & vbCrLf & "  FROM FIX_CAR"
            ' The plate is escaped before it is quoted, so a plate such as O'K is sent as 'O''K'.
            DBSQL1 = DBSQL1 & vbCrLf & " WHERE CAR_NUM                      = '" & lf_Sql_Escape(asPlateID) & "'"

            ' On failure the reader is closed and a log entry is written before the function
            ' returns False.
            If gf_Database_Reader(DBSQL1, DBRS1, DBCmd1) = False Then

                DBRS1.Close()

                gf_Log_Keep(SectionName, "정기차량 데이터 불러오기에 실패하였습니다.")

                gf_DB_Fix_Car_Load = False
                Exit Function
            End If


            ' Only the first row is read. Any further rows with the same CAR_NUM are ignored.
            If DBRS1.Read Then

                With T_FIX_CAR
                    .DATA_NO = DBRS1("NO").ToString
                    .DATA_USE = DBRS1("NOUSE").ToString
                    .DATA_ANTI = DBRS1("ANTI").ToString
                    .DATA_CAR_NUM = DBRS1("CAR_NUM").ToString
                    .DATA_CAR_JONG = DBRS1("CAR_JONG").ToString
                    .DATA_MODEL = DBRS1("MODEL").ToString
                    .DATA_START_DAY = DBRS1("START_DAY").ToString
                    .DATA_END_DAY = DBRS1("END_DAY").ToString
                    .DATA_COMPANY = DBRS1("COMPANY").ToString
                    .DATA_GROUP = DBRS1("GRUP").ToString
                    .DATA_NAME = DBRS1("NAME").ToString
                    .DATA_TEL = DBRS1("TEL").ToString
                    .DATA_HP = DBRS1("HP").ToString
                    .DATA_UHD = DBRS1("UHD").ToString
                    .DATA_GATE_SEL = DBRS1("GATE_SEL").ToString
                    .DATA_WEEK = DBRS1("WEEK").ToString
                End With

                ' The shared reader is closed before returning so that the next query can use
                ' DBRS1.
                DBRS1.Close()

            Else

                ' With no matching row, a log entry is written and False is returned, and
                ' T_FIX_CAR is left unchanged.
                DBRS1.Close()

                gf_Log_Keep(SectionName, "정기차량 데이터 불러오기에 실패하였습니다.")

                gf_DB_Fix_Car_Load = False
                Exit Function

            End If

            gf_DB_Fix_Car_Load = True
            Exit Function

        Catch ex As Exception
            ' Any exception closes the reader and logs its message together with the module's
            ' section name.
            DBRS1.Close()
            gf_Log_Keep(SectionName, "정기차량 데이터 불러오기에 실패하였습니다.(원인: " & ex.Message & ")")
            gf_DB_Fix_Car_Load = False
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' Mode 0 matches asPlateID exactly. Mode 1 matches a prefix and the last four characters of
    ''' asPlateNo. Mode 2 matches the last six characters of asPlateNo. Returns True only for a found
    ''' row with a non-empty CAR_NUM. No match returns False with no log entry here.
    ''' </summary>
    Function gf_Fix_Car_Find(ByVal asPlateID As String, ByVal asPlateNo As String, ByVal anPlateMode As Integer) As Boolean

        ' Holds the result from the CAR_NUM check inside the row read until the final assignment.
        Dim lbReturn As Boolean = False


        ' Both arguments are required in every mode, although mode 0 reads only asPlateID and mode 2
        ' reads only asPlateNo.
        If Len(asPlateID) < 1 Then
            gf_Fix_Car_Find = False
            Exit Function
        End If

        If Len(asPlateNo) < 1 Then
            gf_Fix_Car_Find = False
            Exit Function
        End If

        Try

            DBSQL1 = ""
            DBSQL1 = DBSQL1 & vbCrLf & "SELECT *"
            DBSQL1 = DBSQL1 & vbCrLf & "  FROM FIX_CAR"


            ' The mode decides only the WHERE clause. The row reading that follows is the same for
            ' every mode.
            Select Case anPlateMode
                Case 0
                    DBSQL1 = DBSQL1 & vbCrLf & " WHERE CAR_NUM              = '" & lf_Sql_Escape(asPlateID) & "'"
                Case 1 ' 가변
                    ' 7 ~ 9
                    If Len(asPlateID) = 9 Then
                        ' The length of asPlateID picks the pattern and asPlateNo supplies the text.
                        ' At length 9, with asPlateNo "XY991234", CAR_NUM characters 3 and 4 must be
                        ' "XY" (SUBSTR counts from 1) and CAR_NUM must end in "1234". A % or _ in
                        ' asPlateNo acts as a LIKE wildcard.
                        DBSQL1 = DBSQL1 & vbCrLf & " WHERE SUBSTR(CAR_NUM, 3, 2)    LIKE  '" & lf_Sql_Escape(Left(asPlateNo, 2)) & "%'" ' 지역번호 비교
                        DBSQL1 = DBSQL1 & vbCrLf & "   AND CAR_NUM                  LIKE '%" & lf_Sql_Escape(Right(asPlateNo, 4)) & "'" ' 뒷4자리 비교

                    ElseIf Len(asPlateID) = 8 Then
                        ' At length 8, the first three characters of asPlateNo must open CAR_NUM.
                        ' Lengths 7 and all others use the first two. Left and Right return the
                        ' whole string when it is shorter than asked.
                        DBSQL1 = DBSQL1 & vbCrLf & " WHERE CAR_NUM                  LIKE  '" & lf_Sql_Escape(Left(asPlateNo, 3)) & "%'" ' 마킹코드 비교
                        DBSQL1 = DBSQL1 & vbCrLf & "   AND CAR_NUM                  LIKE '%" & lf_Sql_Escape(Right(asPlateNo, 4)) & "'" ' 뒷4자리 비교
                    ElseIf Len(asPlateID) = 7 Then
                        DBSQL1 = DBSQL1 & vbCrLf & " WHERE CAR_NUM                  LIKE  '" & lf_Sql_Escape(Left(asPlateNo, 2)) & "%'" ' 마킹코드 비교
                        DBSQL1 = DBSQL1 & vbCrLf & "   AND CAR_NUM                  LIKE '%" & lf_Sql_Escape(Right(asPlateNo, 4)) & "'" ' 뒷4자리 비교
                    Else
                        DBSQL1 = DBSQL1 & vbCrLf & " WHERE CAR_NUM                  LIKE  '" & lf_Sql_Escape(Left(asPlateNo, 2)) & "%'" ' 마킹코드 비교
                        DBSQL1 = DBSQL1 & vbCrLf & "   AND CAR_NUM                  LIKE '%" & lf_Sql_Escape(Right(asPlateNo, 4)) & "'" ' 뒷4자리 비교
                    End If
                Case 2
                    ' With asPlateNo "ABC12345", Right gives "C12345" and the clause becomes LIKE
                    ' '%C12345'. A value shorter than six characters returns False without a
                    ' query.
                    If Len(asPlateNo) >= 6 Then
                        DBSQL1 = DBSQL1 & vbCrLf & " WHERE CAR_NUM                  LIKE '%" & lf_Sql_Escape(Right(asPlateNo, 6)) & "'"
                    Else
                        gf_Fix_Car_Find = False
                        Exit Function
                    End If
                ' Any other mode returns False before the database is touched.
                Case Else
                    gf_Fix_Car_Find = False
                    Exit Function
            End Select

            ' Unlike gf_DB_Fix_Car_Load, a reader failure here writes no log entry, and the reader
            ' is closed only if it exists.
            If gf_Database_Reader(DBSQL1, DBRS1, DBCmd1) = False Then

                DBRS1?.Close()

                gf_Fix_Car_Find = False
                Exit Function
            End If


            ' The LIKE patterns can match several cars, and the query has no ORDER BY, so the row
            ' chosen depends on the order the database returns.
            If DBRS1.Read Then

                With T_FIX_CAR
                    .DATA_NO = DBRS1("NO").ToString
                    .DATA_USE = DBRS1("NOUSE").ToString
                    .DATA_ANTI = DBRS1("ANTI").ToString
                    .DATA_CAR_NUM = DBRS1("CAR_NUM").ToString
                    .DATA_CAR_JONG = DBRS1("CAR_JONG").ToString
                    .DATA_MODEL = DBRS1("MODEL").ToString
                    .DATA_START_DAY = DBRS1("START_DAY").ToString
                    .DATA_END_DAY = DBRS1("END_DAY").ToString
                    .DATA_COMPANY = DBRS1("COMPANY").ToString
                    .DATA_GROUP = DBRS1("GRUP").ToString
                    .DATA_NAME = DBRS1("NAME").ToString
                    .DATA_TEL = DBRS1("TEL").ToString
                    .DATA_HP = DBRS1("HP").ToString
                    .DATA_UHD = DBRS1("UHD").ToString
                    .DATA_GATE_SEL = DBRS1("GATE_SEL").ToString
                    .DATA_WEEK = DBRS1("WEEK").ToString


                    ' A row with an empty CAR_NUM still overwrites T_FIX_CAR but makes the
                    ' function return False.
                    If Len(DBRS1("CAR_NUM").ToString) < 1 Then
                        lbReturn = False
                    Else
                        lbReturn = True
                    End If

                End With

                DBRS1.Close()

                gf_Fix_Car_Find = lbReturn
                Exit Function

            Else

                DBRS1.Close()

                gf_Fix_Car_Find = False
                Exit Function

            End If

        Catch ex As Exception
            ' Only an exception writes a log entry in this function. The reader is closed first.
            DBRS1.Close()
            gf_Log_Keep(SectionName, "정기차량 데이터 검색에 실패하였습니다.(원인: " & ex.Message & ")")
            gf_Fix_Car_Find = False
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Returns an empty string for Nothing. Otherwise it doubles each backslash and each single
    ''' quote, so a\b'c becomes a\\b''c, and the result can sit inside a quoted SQL literal.
    ''' </summary>
    Private Function lf_Sql_Escape(ByVal asValue As String) As String
        If asValue Is Nothing Then
            Return String.Empty
        End If
        Return asValue.Replace("\", "\\").Replace("'", "''")
    End Function

End Module
