' Keeps one shared vehicle record, T_FIX_CAR_LIST, and writes it to the FIX_CAR_LIST table.
' Callers first reset it with gf_DB_Fix_Car_List_Clear, then fill its fields, then call
' gf_DB_Fix_Car_List_Save. The save step builds an INSERT text in DBEXEC, passes every field
' through f_Sql_Str, and hands the text to gf_Database_Execute. Any failure is logged under
' SectionName.
Imports System.Data.OleDb

Module modDB_Fix_Car_List
    ''' <summary>
    ''' Log section name used by both failure paths in gf_DB_Fix_Car_List_Save.
    ''' </summary>
    Private SectionName As String = "DB_FIX_CAR_LIST"

    '-------------------------------------------------------------------------------'
    '---- 구조체 선언 ----'
    '-------------------------------------------------------------------------------'
    Structure TYPE_FIX_CAR_LIST
        Dim DATA_NO As String                                       '-- 순번
        Dim DATA_CAR_NUM As String                                  '-- 차량번호
        Dim DATA_CHK As String                                      '-- 경보 자동 통과 에서 1회에 한하지 않음으로 체크
        Dim DATA_ZONE As String                                     '-- 도선사 승선 주선 자체 승선 에서 자체 승선 = 1 , 도선사 승선 = 02 , 주선 = 03
        Dim DATA_STATE As String                                    '-- 상태
        Dim DATA_IO_TIME As String
        '-- 입차 및 출차일시
        '   201908161400 = 2019년 8월 16일 14시 00분 입차 또는 출차)
        '   9999999999999 = 9999년 9월 19일 99시 99분 (경보 자동 통과 활용 시 )
        Dim DATA_COMPANY As String                                  '-- 업체
        Dim DATA_GROUP As String                                    '-- 조직
        Dim DATA_NAME As String                                     '-- 입차사유(성명)
        Dim DATA_FN As String                                       '-- 사진파일 경로 
    End Structure
    ''' <summary>
    ''' There is one module-wide instance, and the save step reads whatever was last written here.
    ''' Fields not set for a new record keep the previous record's values unless the clear function
    ''' is called first.
    ''' </summary>
    Public T_FIX_CAR_LIST As TYPE_FIX_CAR_LIST

    ''' <summary>
    ''' Sets all ten fields to String.Empty, so the save step writes '' for any field the caller
    ''' leaves unfilled. Returns True when the With block completes; the Catch path returns False.
    ''' </summary>
    Function gf_DB_Fix_Car_List_Clear() As Boolean
        Try
            With T_FIX_CAR_LIST
                .DATA_NO = String.Empty                                         '-- 순번
                .DATA_CAR_NUM = String.Empty                                    '-- 차량번호
                .DATA_COMPANY = String.Empty                                    '-- 회사
                .DATA_GROUP = String.Empty                                      '-- 그룹
                .DATA_NAME = String.Empty                                       '-- 이름
                .DATA_CHK = String.Empty
                .DATA_ZONE = String.Empty
                .DATA_STATE = String.Empty                                      '-- 상태
                .DATA_IO_TIME = String.Empty                                    '-- 입차 시간 경보 해제
                .DATA_FN = String.Empty                                         '-- 사진파일 경로
            End With
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    '---------------------------------------------------------------------------------------------------------------------------'
    '-- SQL 문자열 값 이스케이프
    '---------------------------------------------------------------------------------------------------------------------------'
    Private Function f_Sql_Str(ByVal sValue As String) As String
        ' Doubles backslashes, then single quotes, so each value stays inside its quoted literal.
        ' For example, O'Neil\A becomes O''Neil\\A.
        Return Replace(Replace(sValue, "\", "\\"), "'", "''")
    End Function

    '---------------------------------------------------------------------------------------------------------------------------'
    '-- 고정 차량 데이터 데이터베이스 저장
    '---------------------------------------------------------------------------------------------------------------------------'
    Function gf_DB_Fix_Car_List_Save() As Boolean
        Try
            With T_FIX_CAR_LIST
                ' Resetting DBEXEC keeps text from an earlier statement out of this INSERT.
                DBEXEC = ""
                DBEXEC = DBEXEC & vbCrLf & "INSERT INTO FIX_CAR_LIST"
                DBEXEC = DBEXEC & vbCrLf & "    ("
                DBEXEC = DBEXEC & vbCrLf & "      NO"
                DBEXEC = DBEXEC & vbCrLf & "    , CAR_NUM"
                DBEXEC = DBEXEC & vbCrLf & "    , COMPANY"
                DBEXEC = DBEXEC & vbCrLf & "    , GRUP"
                DBEXEC = DBEXEC & vbCrLf & "    , NAME"
                DBEXEC = DBEXEC & vbCrLf & "    , CHK"
                DBEXEC = DBEXEC & vbCrLf & "    , ZONE"
                DBEXEC = DBEXEC & vbCrLf & "    , STATE"
                DBEXEC = DBEXEC & vbCrLf & "    , IO_TIME"
                DBEXEC = DBEXEC & vbCrLf & "    , FN"
                DBEXEC = DBEXEC & vbCrLf & "    )"
                DBEXEC = DBEXEC & vbCrLf & "VALUES"
                DBEXEC = DBEXEC & vbCrLf & "    ("
                ' Each value, including NO and IO_TIME, is sent as a quoted string literal in the
                ' same order as the column list above. The column list uses GRUP, not GROUP, for
                ' DATA_GROUP.
                DBEXEC = DBEXEC & vbCrLf & "      '" & f_Sql_Str(.DATA_NO) & "'"
                DBEXEC = DBEXEC & vbCrLf & "    , '" & f_Sql_Str(.DATA_CAR_NUM) & "'"
                DBEXEC = DBEXEC & vbCrLf & "    , '" & f_Sql_Str(.DATA_COMPANY) & "'"
                DBEXEC = DBEXEC & vbCrLf & "    , '" & f_Sql_Str(.DATA_GROUP) & "'"
                DBEXEC = DBEXEC & vbCrLf & "    , '" & f_Sql_Str(.DATA_NAME) & "'"
                DBEXEC = DBEXEC & vbCrLf & "    , '" & f_Sql_Str(.DATA_CHK) & "'"
                DBEXEC = DBEXEC & vbCrLf & "    , '" & f_Sql_Str(.DATA_ZONE) & "'"
                DBEXEC = DBEXEC & vbCrLf & "    , '" & f_Sql_Str(.DATA_STATE) & "'"
                DBEXEC = DBEXEC & vbCrLf & "    , '" & f_Sql_Str(.DATA_IO_TIME) & "'"
                DBEXEC = DBEXEC & vbCrLf & "    , '" & f_Sql_Str(.DATA_FN) & "'"
                DBEXEC = DBEXEC & vbCrLf & "    )"
                ' When gf_Database_Execute returns True, the function returns at once. When it
                ' returns False, control jumps to FAILED_SAVE, which logs no cause. An exception
                ' instead goes to the Catch block, which logs ex.Message.
                If gf_Database_Execute(DBEXEC) = True Then Return True Else GoTo FAILED_SAVE
            End With
        Catch ex As Exception
            gf_Log_Keep(SectionName, "입출차량 데이터 저장에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try

' Reached only through the GoTo when the execute call returns False.
FAILED_SAVE:
        gf_Log_Keep(SectionName, "입출차량 데이터 저장에 실패하였습니다.")
        ' Assigning to the function name sets the return value, and Exit Function then returns
        ' False.
        gf_DB_Fix_Car_List_Save = False
        Exit Function
    End Function

End Module
