' Records entries of non-fixed cars in the UN_CAR table. A caller fills the shared T_UN_CAR record
' and then calls gf_DB_Un_Car_Save. That function looks for the same CAR_NUM with an IN_TIME in
' the last hour. If one exists, that row's IN_TIME is moved to the new value. Otherwise a new row
' is inserted. When gsLookName holds one fixed value, a new row is always inserted. Queries run
' through the shared DBSQL1/DBRS1 and DBEXEC with gf_Database_Reader and gf_Database_Execute.
Option Strict Off
Option Explicit On


Module modDB_Un_Car
    Public Structure TYPE_UN_CAR
        Dim DATA_NUM As String
        Dim DATA_CARD_NUM As String
        Dim DATA_CAR_NUM As String
        Dim DATA_KIND As String
        Dim DATA_MC As String
        Dim DATA_IN_TIME As String
        Dim DATA_FN As String
        Dim DATA_F_KEY As String
    End Structure

    ''' <summary>
    ''' The save reads its values from this shared record, so every field must be set before
    ''' gf_DB_Un_Car_Save is called.
    ''' </summary>
    Public T_UN_CAR As TYPE_UN_CAR

    ''' <summary>
    ''' Section name passed to gf_Log_Keep for this module's log entries.
    ''' </summary>
    Dim SectionName As String = "DB_UN_CAR"


    ' *********************************************************************************
    ' Function ID   :   gf_DB_Un_Car_Clear
    ' Return Value  :   True  = 성공 / False = 실패
    ' *********************************************************************************
    Function gf_DB_Un_Car_Clear() As Boolean

        Try

            ' Sets every field to an empty string so that values from an earlier car are not saved
            ' again.
            With T_UN_CAR
                .DATA_NUM = String.Empty
                .DATA_CARD_NUM = String.Empty
                .DATA_CAR_NUM = String.Empty
                .DATA_KIND = String.Empty
                .DATA_MC = String.Empty
                .DATA_IN_TIME = String.Empty
                .DATA_FN = String.Empty
                .DATA_F_KEY = String.Empty
            End With

            gf_DB_Un_Car_Clear = True
            Exit Function

        Catch ex As Exception
            gf_DB_Un_Car_Clear = False
            Exit Function
        End Try
    End Function

    ' *********************************************************************************
    ' Function ID   :   gf_DB_Un_Car_Save
    ' Return Value  :   True  = 성공 / False = 실패
    ' *********************************************************************************
    Function gf_DB_Un_Car_Save() As Boolean

        Dim lsSaveMode As String = String.Empty
        Dim lsLastInTime As String = String.Empty
        ' The window runs from one hour before now up to now. At 14:30:00 it is 13:30:00 to
        ' 14:30:00. The yyyy-MM-dd HH:mm:ss layout makes text order match time order.
        Dim lsTime1 As String = Format(DateAdd("H", -1, Now), "yyyy-MM-dd HH:mm:ss")
        Dim lsTime2 As String = Format(Now, "yyyy-MM-dd HH:mm:ss")
        Dim lsTime3 As String = Format(Now, "yyyy-MM-dd HH:mm:ss")
        ' This fixed value is written as USER_ID by both the insert and the update.
        Dim lsUser As String = "시스템"

        Try

            DBSQL1 = ""
            ' MAX with no GROUP BY returns one row, whose value is NULL when nothing matches.
            ' ToString turns that NULL into an empty string, which selects ADD.
            DBSQL1 = DBSQL1 & vbCrLf & "SELECT MAX(IN_TIME)"
            DBSQL1 = DBSQL1 & vbCrLf & "  FROM UN_CAR"
            DBSQL1 = DBSQL1 & vbCrLf & " WHERE IN_TIME                     >= '" & lsTime1 & "'"
            DBSQL1 = DBSQL1 & vbCrLf & "   AND IN_TIME                     <= '" & lsTime2 & "'"
            DBSQL1 = DBSQL1 & vbCrLf & "   AND CAR_NUM                      = '" & lf_Sql_Escape(T_UN_CAR.DATA_CAR_NUM) & "'"

            If gf_Database_Reader(DBSQL1, DBRS1, DBCmd1) = False Then
                DBRS1.Close()
                gf_Log_Keep(SectionName, "일반차량 데이터 저장에 실패하였습니다.")
                gf_DB_Un_Car_Save = False
                Exit Function
            End If

            ' The Else branch covers a reader that returns no row at all, which also leads to an
            ' insert.
            If DBRS1.Read Then
                lsLastInTime = DBRS1(0).ToString
                If Len(lsLastInTime) < 1 Then
                    lsSaveMode = "ADD"
                Else
                    lsSaveMode = "UPDATE"
                End If
            Else
                lsSaveMode = "ADD"
            End If
            DBRS1.Close()

            ' This comparison overrides the lookup result, so a row is inserted even when a recent
            ' entry exists.
            If (gsLookName = "전방") Then
                lsSaveMode = "ADD"
            End If

            With T_UN_CAR

                ' The INSERT is built on every call but runs only in ADD mode.
                DBEXEC = ""
                DBEXEC = DBEXEC & vbCrLf & "INSERT INTO UN_CAR"
                DBEXEC = DBEXEC & vbCrLf & "    ("
                DBEXEC = DBEXEC & vbCrLf & "      NUM"
                DBEXEC = DBEXEC & vbCrLf & "    , CARD_NUM"
                DBEXEC = DBEXEC & vbCrLf & "    , CAR_NUM"
                DBEXEC = DBEXEC & vbCrLf & "    , KIND"
                DBEXEC = DBEXEC & vbCrLf & "    , MC"
                DBEXEC = DBEXEC & vbCrLf & "    , IN_TIME"
                DBEXEC = DBEXEC & vbCrLf & "    , FN"
                DBEXEC = DBEXEC & vbCrLf & "    , F_KEY"
                DBEXEC = DBEXEC & vbCrLf & "    , USER_ID"
                DBEXEC = DBEXEC & vbCrLf & "    , UPDATE_TIME"
                DBEXEC = DBEXEC & vbCrLf & "    )"
                DBEXEC = DBEXEC & vbCrLf & "VALUES"
                DBEXEC = DBEXEC & vbCrLf & "    ("
                DBEXEC = DBEXEC & vbCrLf & "      '" & lf_Sql_Escape(.DATA_NUM) & "'"
                DBEXEC = DBEXEC & vbCrLf & "    , '" & lf_Sql_Escape(.DATA_CARD_NUM) & "'"
                DBEXEC = DBEXEC & vbCrLf & "    , '" & lf_Sql_Escape(.DATA_CAR_NUM) & "'"
                DBEXEC = DBEXEC & vbCrLf & "    , '" & lf_Sql_Escape(.DATA_KIND) & "'"
                DBEXEC = DBEXEC & vbCrLf & "    , '" & lf_Sql_Escape(.DATA_MC) & "'"
                DBEXEC = DBEXEC & vbCrLf & "    , '" & lf_Sql_Escape(.DATA_IN_TIME) & "'"
                DBEXEC = DBEXEC & vbCrLf & "    , '" & lf_Sql_Escape(.DATA_FN) & "'"
                DBEXEC = DBEXEC & vbCrLf & "    , '" & lf_Sql_Escape(.DATA_F_KEY) & "'"
                DBEXEC = DBEXEC & vbCrLf & "    , '" & lsUser & "'"
                DBEXEC = DBEXEC & vbCrLf & "    , '" & lsTime3 & "'"
                DBEXEC = DBEXEC & vbCrLf & "    )"

                If lsSaveMode = "ADD" Then
                    If gf_Database_Execute(DBEXEC) = False Then
                        gf_Log_Keep(SectionName, "일반차량 데이터 저장에 실패하였습니다.")
                        gf_DB_Un_Car_Save = False
                        Exit Function
                    End If
                End If


                ' The UPDATE changes every row of this CAR_NUM whose IN_TIME equals the latest
                ' time found. If the car entered at 13:50 and DATA_IN_TIME is 14:20, that row's
                ' IN_TIME becomes 14:20.
                DBEXEC = ""
                DBEXEC = DBEXEC & vbCrLf & "UPDATE UN_CAR"
                DBEXEC = DBEXEC & vbCrLf & "   SET IN_TIME                  = '" & lf_Sql_Escape(.DATA_IN_TIME) & "'"
                DBEXEC = DBEXEC & vbCrLf & "     , USER_ID                  = '" & lsUser & "'"
                DBEXEC = DBEXEC & vbCrLf & "     , UPDATE_TIME              = '" & lsTime3 & "'"
                DBEXEC = DBEXEC & vbCrLf & " WHERE IN_TIME                  = '" & lf_Sql_Escape(lsLastInTime) & "'"
                DBEXEC = DBEXEC & vbCrLf & "   AND CAR_NUM                  = '" & lf_Sql_Escape(.DATA_CAR_NUM) & "'"

                ' This runs only in UPDATE mode, so exactly one of the two statements executes on
                ' each call.
                If lsSaveMode = "UPDATE" Then
                    If gf_Database_Execute(DBEXEC) = False Then
                        gf_Log_Keep(SectionName, "일반차량 데이터 저장에 실패하였습니다.")
                        gf_DB_Un_Car_Save = False
                        Exit Function
                    End If
                End If

            End With

            ' True is reached after either the insert or the update succeeds.
            gf_DB_Un_Car_Save = True
            Exit Function

        Catch ex As Exception
            ' Exceptions are logged with their message, and the function returns False.
            gf_Log_Keep(SectionName, "일반차량 데이터 저장에 실패하였습니다.(원인: " & ex.Message & ")")
            gf_DB_Un_Car_Save = False
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' Same escaping as in the fixed-car module: Nothing becomes an empty string, and backslashes
    ''' and single quotes are doubled.
    ''' </summary>
    Private Function lf_Sql_Escape(ByVal asValue As String) As String
        If asValue Is Nothing Then
            Return String.Empty
        End If
        Return asValue.Replace("\", "\\").Replace("'", "''")
    End Function


End Module
