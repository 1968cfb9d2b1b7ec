' Provides checks against the local clock: the current weekday as one Korean character, whether
' today falls inside an inclusive date range, and whether the present moment falls inside a daily
' time window that may cross midnight. Each function reads Now itself and takes its bounds as
' strings parsed by Convert.ToDateTime, so accepted formats follow the current culture. On failure
' they return "" or False instead of throwing, and only the weekday function writes a log entry
' through gf_Log_Keep.
Option Explicit On

Module modSystem_Date
    ''' <summary>
    ''' Module tag passed to gf_Log_Keep so entries from this module can be told apart in the log.
    ''' </summary>
    Private SectionName As String = "SYSTEM_DATE"

    '요일정보 획득
    Public Function gf_Date_NowWeekName() As String

        Dim vbTempName As String = String.Empty

        Try
            ' Each of the seven DayOfWeek values maps to one character, so a successful call never
            ' returns an empty string.
            Select Case Now.DayOfWeek
                Case DayOfWeek.Sunday
                    vbTempName = "일"
                Case DayOfWeek.Monday
                    vbTempName = "월"
                Case DayOfWeek.Tuesday
                    vbTempName = "화"
                Case DayOfWeek.Wednesday
                    vbTempName = "수"
                Case DayOfWeek.Thursday
                    vbTempName = "목"
                Case DayOfWeek.Friday
                    vbTempName = "금"
                Case DayOfWeek.Saturday
                    vbTempName = "토"
            End Select

            gf_Date_NowWeekName = vbTempName

        Catch ex As Exception
            gf_Log_Keep(SectionName, "현재 요일 획득에 실패하였습니다." & "(원인: " & ex.Message & ")")
            gf_Date_NowWeekName = ""
        End Try
    End Function

    '현재날짜 체크
    Public Function gf_Date_NowDateCheck(asSDate As String, asEDate As String) As Boolean

        Dim vbTempCheck As Boolean = False
        Dim vbTempSDate As DateTime = Now()
        Dim vbTempEDate As DateTime = Now()
        ' The current time is read once, so both range bounds are compared against the same
        ' instant.
        Dim vbTempNowDate As DateTime = Now()

        ' An empty or Nothing start or end returns False before any parsing, because Len of
        ' Nothing is 0.
        If Len(asSDate) < 1 Then
            gf_Date_NowDateCheck = False
            Exit Function
        End If
        If Len(asEDate) < 1 Then
            gf_Date_NowDateCheck = False
            Exit Function
        End If

        Try
            ' Only the first 10 characters are kept, for example a yyyy-MM-dd date, which drops
            ' any time part. The start is widened to 00:00:00 and the end to 23:59:59, so both
            ' boundary days count in full.
            vbTempSDate = Convert.ToDateTime(Mid(asSDate, 1, 10) & Space(1) & "00:00:00")
            vbTempEDate = Convert.ToDateTime(Mid(asEDate, 1, 10) & Space(1) & "23:59:59")

            ' Both ends are inclusive, so equal start and end dates give True for the whole of
            ' that day.
            If vbTempNowDate >= vbTempSDate And vbTempNowDate <= vbTempEDate Then
                vbTempCheck = True
            Else
                vbTempCheck = False
            End If

            gf_Date_NowDateCheck = vbTempCheck

        Catch ex As Exception
            ' An unparsable date gives False and writes no log entry.
            gf_Date_NowDateCheck = False
        End Try
    End Function

    '현재시간 체크
    Public Function gf_Date_NowTimeCheck(asSTime As String, asETime As String) As Boolean

        Dim vbTempCheck As Boolean = False
        Dim vbTempSTime As DateTime = Now()
        Dim vbTempETime As DateTime = Now()
        Dim vbTempNowTime As DateTime = Now()

        If Len(asSTime) < 1 Then
            gf_Date_NowTimeCheck = False
            Exit Function
        End If
        If Len(asETime) < 1 Then
            gf_Date_NowTimeCheck = False
            Exit Function
        End If

        Try
            '자정전(시작시간 < 종료시간)
            If gf_Str_StrToInteger(Replace(asSTime, ":", "")) < gf_Str_StrToInteger(Replace(asETime, ":", "")) Then
                vbTempSTime = Convert.ToDateTime(Format(Now(), "yyyy-MM-dd") & Space(1) & asSTime)
                vbTempETime = Convert.ToDateTime(Format(Now(), "yyyy-MM-dd") & Space(1) & asETime)

                '자정(시작시간 = 종료시간)
            ElseIf gf_Str_StrToInteger(Replace(asSTime, ":", "")) = gf_Str_StrToInteger(Replace(asETime, ":", "")) Then
                ' Equal start and end times mean a full 24-hour window, from today's start to the
                ' same time tomorrow.
                vbTempSTime = Convert.ToDateTime(Format(Now(), "yyyy-MM-dd") & Space(1) & asSTime)
                vbTempETime = Convert.ToDateTime(Format(DateAdd("d", 1, Now()), "yyyy-MM-dd") & Space(1) & asETime)
                ' Before today's start the 24-hour window is the one that began yesterday.
                If vbTempSTime > vbTempNowTime Then vbTempSTime = DateAdd("d", -1, vbTempSTime) : vbTempETime = DateAdd("d", -1, vbTempETime)

                '자정후(시작시간 > 종료시간)
                '시작시간 < 현재시간 -> 자정후 현재시간
                '시작시간 > 현재시간 -> 자정전 현재시간
            Else
                ' The start time is compared with the clock as HHmmss, so it must carry seconds.
                ' Example: start "22:00:00", end "06:00:00". At 23:30 the check is 220000 <=
                ' 233000, which gives today 22:00 to tomorrow 06:00. At 01:00 the check is 220000
                ' > 10000, which gives yesterday 22:00 to today 06:00.
                If gf_Str_StrToInteger(Replace(asSTime, ":", "")) <= gf_Str_StrToInteger(Format(Now(), "HHmmss")) Then
                    vbTempSTime = Convert.ToDateTime(Format(Now(), "yyyy-MM-dd") & Space(1) & asSTime)
                    vbTempETime = Convert.ToDateTime(Format(DateAdd("d", 1, Now()), "yyyy-MM-dd") & Space(1) & asETime)

                Else
                    vbTempSTime = Convert.ToDateTime(Format(DateAdd("d", -1, Now()), "yyyy-MM-dd") & Space(1) & asSTime)
                    vbTempETime = Convert.ToDateTime(Format(Now(), "yyyy-MM-dd") & Space(1) & asETime)

                End If
            End If

            ' The comparisons are strict, so the exact start and end instants count as outside,
            ' unlike the inclusive date check.
            If vbTempNowTime > vbTempSTime And vbTempNowTime < vbTempETime Then
                vbTempCheck = True
            End If

            gf_Date_NowTimeCheck = vbTempCheck

        Catch ex As Exception
            ' An unparsable time gives False and writes no log entry.
            gf_Date_NowTimeCheck = False
        End Try
    End Function

End Module
