' Builds fixed lookup tables of display names for numeric codes, keeps them in public module-level
' string arrays, and turns a code string back into a name. gf_Code_Create fills each table entry
' with a name, 100 spaces and a two-digit code equal to the entry's index, so the array position
' is the code itself. The gf_Code_*_Name functions convert the incoming code with CInt, index the
' matching array and return what gf_Str_StrToDesc gives for that entry. gf_Code_Create must run
' before any lookup, and gf_Code_Dispose blanks every slot again. Each routine reports its outcome
' through gf_Log_Keep under one section tag instead of letting exceptions escape.
Option Explicit On
Option Strict On

Module modSystem_Code

    ''' <summary>
    ''' Section tag passed as the first argument of every gf_Log_Keep call in this module, so all of
    ''' its log lines are grouped under one section.
    ''' </summary>
    Private SectionName As String = "SYSTEM_CODE"

    ''' <summary>
    ''' Each bound here is the highest index, so gsCodeError(20) holds 21 slots, 0 through 20.
    ''' gf_Code_Create sets at most the low indexes of each table. Unfilled slots stay Nothing until
    ''' gf_Code_Dispose sets them to String.Empty.
    ''' </summary>
    Public gsCodeError(20) As String
    Public gsCodeClass(10) As String
    Public gsCodeMedia(10) As String
    Public gsCodeTypes(20) As String
    Public gsCodeRates(10) As String
    Public gsCodeAccount(10) As String
    ''' <summary>
    ''' Largest table: 101 slots, of which gf_Code_Create sets indexes 0 through 59.
    ''' </summary>
    Public gsCodeDevices(100) As String
    Public gsCodeGateType(10) As String
    Public gsCodeGateMode(10) As String
    Public gsCodeGateOpen(10) As String
    Public gsCodeGateDown(10) As String

    ''' <summary>
    ''' Returns True once every entry below is written, or False if an exception interrupts the
    ''' filling. Entries written before a failure stay in place, since nothing is rolled back.
    ''' </summary>
    Public Function gf_Code_Create() As Boolean

        ' Counts the sections begun so far. It is bumped just before each section's label is added
        ' to sCode, so sCode(nRow - 1) is the label of the section in progress, and the Catch uses
        ' that to report where filling stopped.
        Dim nRow As Integer = 0

        ' Holds only the section labels, in fill order, for the failure message; no table or
        ' lookup reads it.
        Dim sCode As New ArrayList
        Try
            nRow = nRow + 1
            sCode.Add("에러")
            ' Entry format used throughout: the name, then Space(100) as 100 blanks, then the
            ' two-digit code. The code always equals the array index, e.g. index 5 ends in "05",
            ' so a lookup of "05" goes through CInt to 5 and lands back on that same entry.
            gsCodeError(0) = "차번장비" + Space(100) + "00"
            gsCodeError(1) = "영상장비" + Space(100) + "01"
            gsCodeError(2) = "발행장비" + Space(100) + "02"
            gsCodeError(3) = "회수장비" + Space(100) + "03"
            gsCodeError(4) = "차단장비" + Space(100) + "04"
            gsCodeError(5) = "통신장비" + Space(100) + "05"
            gsCodeError(6) = "정산장비" + Space(100) + "06"
            gsCodeError(7) = "관리장비" + Space(100) + "07"
            gsCodeError(8) = "서버장비" + Space(100) + "08"
            gsCodeError(9) = "기타장비" + Space(100) + "09"

            nRow = nRow + 1
            sCode.Add("구분")
            gsCodeClass(0) = "일반차량" + Space(100) + "00"
            gsCodeClass(1) = "판불차량" + Space(100) + "01"
            gsCodeClass(2) = "정기차량" + Space(100) + "02"
            gsCodeClass(3) = "제한차량" + Space(100) + "03"
            gsCodeClass(4) = "방문차량" + Space(100) + "04"
            gsCodeClass(5) = "특수차량" + Space(100) + "05"

            nRow = nRow + 1
            sCode.Add("매체")
            gsCodeMedia(0) = "차번" + Space(100) + "00"
            gsCodeMedia(1) = "티켓" + Space(100) + "01"
            gsCodeMedia(2) = "카드" + Space(100) + "02"
            gsCodeMedia(3) = "수동" + Space(100) + "03"

            nRow = nRow + 1
            sCode.Add("종류")
            ' Code "00" has its own entry here, as it does in the device and gate type tables, so
            ' a zero code resolves to a set slot rather than an unset one.
            gsCodeTypes(0) = "없음" + Space(100) + "00"
            gsCodeTypes(1) = "입차" + Space(100) + "01"
            gsCodeTypes(2) = "출차" + Space(100) + "02"
            gsCodeTypes(3) = "사전" + Space(100) + "03"
            gsCodeTypes(4) = "정산" + Space(100) + "04"
            gsCodeTypes(5) = "회수" + Space(100) + "05"
            gsCodeTypes(6) = "분실" + Space(100) + "06"
            gsCodeTypes(7) = "폐기" + Space(100) + "07"
            gsCodeTypes(8) = "삭제" + Space(100) + "08"
            gsCodeTypes(9) = "취소" + Space(100) + "09"


            nRow = nRow + 1
            sCode.Add("계정")
            gsCodeAccount(0) = "마스터" + Space(100) + "00"
            gsCodeAccount(1) = "관리자" + Space(100) + "01"
            gsCodeAccount(2) = "감독자" + Space(100) + "02"
            gsCodeAccount(3) = "감사자" + Space(100) + "03"
            gsCodeAccount(4) = "운영자" + Space(100) + "04"
            gsCodeAccount(5) = "지도자" + Space(100) + "05"
            gsCodeAccount(6) = "계산원" + Space(100) + "06"
            gsCodeAccount(7) = "경비원" + Space(100) + "07"
            gsCodeAccount(8) = "시스템" + Space(100) + "08"

            nRow = nRow + 1
            sCode.Add("장치")
            ' Codes from 10 upward are already two digits, so the suffix needs no leading zero,
            ' e.g. index 59 ends in "59".
            gsCodeDevices(0) = "없음" + Space(100) + "00"
            gsCodeDevices(1) = "차번인식기" + Space(100) + "01"
            gsCodeDevices(2) = "차종인식기" + Space(100) + "02"
            gsCodeDevices(3) = "차량카메라" + Space(100) + "03"
            gsCodeDevices(4) = "티켓발행기" + Space(100) + "04"
            gsCodeDevices(5) = "카드발행기" + Space(100) + "05"
            gsCodeDevices(6) = "티켓회수기" + Space(100) + "06"
            gsCodeDevices(7) = "카드회수기" + Space(100) + "07"
            gsCodeDevices(8) = "LED 전광판" + Space(100) + "08"
            gsCodeDevices(9) = "LCD 전광판" + Space(100) + "09"
            gsCodeDevices(10) = "자동차단기" + Space(100) + "10"
            gsCodeDevices(11) = "IO제어보드" + Space(100) + "11"
            gsCodeDevices(12) = "RF장거리리더기" + Space(100) + "12"
            gsCodeDevices(13) = "RF근거리리더기" + Space(100) + "13"
            gsCodeDevices(14) = "RF근접식리더기" + Space(100) + "14"
            gsCodeDevices(15) = "RF카드발급기" + Space(100) + "15"
            gsCodeDevices(16) = "RF카드리더기" + Space(100) + "16"
            gsCodeDevices(17) = "RF카드엔코더" + Space(100) + "17"
            gsCodeDevices(18) = "바코드발급기" + Space(100) + "18"
            gsCodeDevices(19) = "바코드리더기" + Space(100) + "19"
            gsCodeDevices(20) = "바코드스캐너" + Space(100) + "20"
            gsCodeDevices(21) = "영수증프린터" + Space(100) + "21"
            gsCodeDevices(22) = "금전보관함" + Space(100) + "22"
            gsCodeDevices(23) = "요금표시기" + Space(100) + "23"
            gsCodeDevices(24) = "지폐인식기" + Space(100) + "24"
            gsCodeDevices(25) = "지폐방출기" + Space(100) + "25"
            gsCodeDevices(26) = "동전인식기" + Space(100) + "26"
            gsCodeDevices(27) = "동전방출기" + Space(100) + "27"
            gsCodeDevices(28) = "신용카드리더기" + Space(100) + "28"
            gsCodeDevices(29) = "교통카드리더기" + Space(100) + "29"
            gsCodeDevices(30) = "전자결제리더기" + Space(100) + "30"
            gsCodeDevices(31) = "신분증인식기" + Space(100) + "31"
            gsCodeDevices(32) = "유인정산기" + Space(100) + "32"
            gsCodeDevices(33) = "무인정산기" + Space(100) + "33"
            gsCodeDevices(34) = "광고표시기" + Space(100) + "34"
            gsCodeDevices(35) = "주차통제기" + Space(100) + "35"
            gsCodeDevices(36) = "주차운영기" + Space(100) + "36"
            gsCodeDevices(37) = "주차서버기" + Space(100) + "37"
            gsCodeDevices(38) = "주차관제기" + Space(100) + "38"
            gsCodeDevices(39) = "출입통제기" + Space(100) + "39"
            gsCodeDevices(40) = "출입운영기" + Space(100) + "40"
            gsCodeDevices(41) = "출입서버기" + Space(100) + "41"
            gsCodeDevices(42) = "출입관제기" + Space(100) + "42"
            gsCodeDevices(43) = "중앙감식반" + Space(100) + "43"
            gsCodeDevices(44) = "입구전광판" + Space(100) + "44"
            gsCodeDevices(45) = "구역전광판" + Space(100) + "45"
            gsCodeDevices(46) = "층별전광판" + Space(100) + "46"
            gsCodeDevices(47) = "유도전광판" + Space(100) + "47"
            gsCodeDevices(48) = "유도센서기" + Space(100) + "48"
            gsCodeDevices(49) = "유도제어기" + Space(100) + "49"
            gsCodeDevices(50) = "유도서버기" + Space(100) + "50"
            gsCodeDevices(51) = "유도카메라" + Space(100) + "51"
            gsCodeDevices(52) = "유도인식기" + Space(100) + "52"
            gsCodeDevices(53) = "유도조회기" + Space(100) + "53"
            gsCodeDevices(54) = "유도관제기" + Space(100) + "54"
            gsCodeDevices(55) = "할인발급기" + Space(100) + "55"
            gsCodeDevices(56) = "할인판매기" + Space(100) + "56"
            gsCodeDevices(57) = "할인운영기" + Space(100) + "57"
            gsCodeDevices(58) = "할인서버기" + Space(100) + "58"
            gsCodeDevices(59) = "웹할인기기" + Space(100) + "59"

            nRow = nRow + 1
            sCode.Add("게이트 타입")
            gsCodeGateType(0) = "없음" + Space(100) + "00"
            gsCodeGateType(1) = "입구" + Space(100) + "01"
            gsCodeGateType(2) = "출구" + Space(100) + "02"
            gsCodeGateType(3) = "정산" + Space(100) + "03"

            nRow = nRow + 1
            sCode.Add("게이트 모드")
            gsCodeGateMode(0) = "작동정지" + Space(100) + "00"
            gsCodeGateMode(1) = "정상작동" + Space(100) + "01"
            gsCodeGateMode(2) = "자동열림" + Space(100) + "02"

            nRow = nRow + 1
            sCode.Add("게이트 열림")
            gsCodeGateOpen(0) = "인식차량" + Space(100) + "00"
            gsCodeGateOpen(1) = "정기차량" + Space(100) + "01"
            gsCodeGateOpen(2) = "전체차량" + Space(100) + "02"

            nRow = nRow + 1
            sCode.Add("게이트 닫힘")
            ' Only index 0 is set in this table. Any other gate-down code within the bound reads
            ' an unset slot (Nothing before gf_Code_Dispose runs), and what comes back then
            ' depends on gf_Str_StrToDesc.
            gsCodeGateDown(0) = "사용안함" + Space(100) + "00"

            ' Reached only when every assignment above succeeded.
            Call gf_Log_Keep(SectionName, "코드 생성에 성공하였습니다.")
            Return True

        Catch ex As Exception
            ' Logs the label of the section being filled together with the exception message, then
            ' reports failure; the caller gets False instead of the exception.
            Call gf_Log_Keep(SectionName, sCode(nRow - 1).ToString + "코드 생성에 실패하였습니다.(원인: " + ex.Message + ")")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Sets every slot of all eleven tables to String.Empty rather than Nothing. The arrays keep
    ''' their size, so gf_Code_Create can refill them afterwards; returns False and logs if anything
    ''' throws part way.
    ''' </summary>
    Public Function gf_Code_Dispose() As Boolean

        Dim nRow As Integer = 0

        Try
            ' UBound gives the highest index, so each loop covers its whole array inclusively,
            ' e.g. 0 to 20 here.
            For nRow = 0 To UBound(gsCodeError)
                gsCodeError(nRow) = String.Empty
            Next
            For nRow = 0 To UBound(gsCodeClass)
                gsCodeClass(nRow) = String.Empty
            Next
            For nRow = 0 To UBound(gsCodeMedia)
                gsCodeMedia(nRow) = String.Empty
            Next
            For nRow = 0 To UBound(gsCodeTypes)
                gsCodeTypes(nRow) = String.Empty
            Next
            For nRow = 0 To UBound(gsCodeRates)
                gsCodeRates(nRow) = String.Empty
            Next
            For nRow = 0 To UBound(gsCodeAccount)
                gsCodeAccount(nRow) = String.Empty
            Next
            ' Runs 0 to 100, so it also blanks the slots above 59 that gf_Code_Create never
            ' filled.
            For nRow = 0 To UBound(gsCodeDevices)
                gsCodeDevices(nRow) = String.Empty
            Next
            For nRow = 0 To UBound(gsCodeGateType)
                gsCodeGateType(nRow) = String.Empty
            Next
            For nRow = 0 To UBound(gsCodeGateMode)
                gsCodeGateMode(nRow) = String.Empty
            Next
            For nRow = 0 To UBound(gsCodeGateOpen)
                gsCodeGateOpen(nRow) = String.Empty
            Next
            For nRow = 0 To UBound(gsCodeGateDown)
                gsCodeGateDown(nRow) = String.Empty
            Next

            Call gf_Log_Keep(SectionName, "코드 소멸에 성공하였습니다.")
            Return True

        Catch ex As Exception
            Call gf_Log_Keep(SectionName, "코드 소멸에 실패하였습니다.(원인: " + ex.Message + ")")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' All the gf_Code_*_Name functions share this shape. CInt turns the text code into an index,
    ''' e.g. "07" becomes 7, and the matching slot goes through gf_Str_StrToDesc, whose result is
    ''' returned. Non-numeric text makes CInt throw, and a negative or too-large number throws on
    ''' the array index. Both cases are caught, logged with the offending code, and answered with
    ''' String.Empty.
    ''' </summary>
    Public Function gf_Code_Error_Name(ByVal asCode As String) As String

        Dim sReturn As String = String.Empty

        Try
            ' CInt rounds fractional text to the nearest integer, so "2.6" reads slot 3 instead of
            ' failing.
            sReturn = gf_Str_StrToDesc(gsCodeError(CInt(asCode)))
            Return sReturn

        Catch ex As Exception
            Call gf_Log_Keep(SectionName, "(" + asCode + ")에러코드 명칭 불러오기에 실패하였습니다.(원인: " + ex.Message + ")")
            ' sReturn is still String.Empty here, because the assignment above happens only after
            ' both the conversion and the call succeed.
            Return sReturn
        End Try

    End Function

    Public Function gf_Code_Class_Name(ByVal asCode As String) As String

        Dim sReturn As String = String.Empty

        Try
            sReturn = gf_Str_StrToDesc(gsCodeClass(CInt(asCode)))
            Return sReturn

        Catch ex As Exception
            Call gf_Log_Keep(SectionName, "(" + asCode + ")구분코드 명칭 불러오기에 실패하였습니다.(원인: " + ex.Message + ")")
            Return sReturn
        End Try

    End Function

    Public Function gf_Code_Media_Name(ByVal asCode As String) As String

        Dim sReturn As String = String.Empty

        Try
            sReturn = gf_Str_StrToDesc(gsCodeMedia(CInt(asCode)))
            Return sReturn

        Catch ex As Exception
            Call gf_Log_Keep(SectionName, "(" + asCode + ")매체코드 명칭 불러오기에 실패하였습니다.(원인: " + ex.Message + ")")
            Return sReturn
        End Try

    End Function

    Public Function gf_Code_Types_Name(ByVal asCode As String) As String

        Dim sReturn As String = String.Empty

        Try
            sReturn = gf_Str_StrToDesc(gsCodeTypes(CInt(asCode)))
            Return sReturn

        Catch ex As Exception
            Call gf_Log_Keep(SectionName, "(" + asCode + ")종류코드 명칭 불러오기에 실패하였습니다.(원인: " + ex.Message + ")")
            Return sReturn
        End Try

    End Function

    Public Function gf_Code_Rates_Name(ByVal asCode As String) As String

        Dim sReturn As String = String.Empty

        Try
            ' gf_Code_Create assigns no gsCodeRates entries. Unless the public array is written
            ' elsewhere, this passes Nothing, or String.Empty after gf_Code_Dispose, to
            ' gf_Str_StrToDesc.
            sReturn = gf_Str_StrToDesc(gsCodeRates(CInt(asCode)))
            Return sReturn

        Catch ex As Exception
            Call gf_Log_Keep(SectionName, "(" + asCode + ")요금코드 명칭 불러오기에 실패하였습니다.(원인: " + ex.Message + ")")
            Return sReturn
        End Try

    End Function

    Public Function gf_Code_Account_Name(ByVal asCode As String) As String

        Dim sReturn As String = String.Empty

        Try
            sReturn = gf_Str_StrToDesc(gsCodeAccount(CInt(asCode)))
            Return sReturn

        Catch ex As Exception
            Call gf_Log_Keep(SectionName, "(" + asCode + ")계정코드 명칭 불러오기에 실패하였습니다.(원인: " + ex.Message + ")")
            Return sReturn
        End Try

    End Function

    Public Function gf_Code_Devices_Name(ByVal asCode As String) As String

        Dim sReturn As String = String.Empty

        Try
            ' Valid indexes run 0 to 100, but only 0 through 59 carry a name. For example, "75"
            ' does not throw; it passes an unset slot on to gf_Str_StrToDesc.
            sReturn = gf_Str_StrToDesc(gsCodeDevices(CInt(asCode)))
            Return sReturn

        Catch ex As Exception
            Call gf_Log_Keep(SectionName, "(" + asCode + ")장치코드 명칭 불러오기에 실패하였습니다.(원인: " + ex.Message + ")")
            Return sReturn
        End Try

    End Function

    Public Function gf_Code_GateType_Name(ByVal asCode As String) As String

        Dim sReturn As String = String.Empty

        Try
            sReturn = gf_Str_StrToDesc(gsCodeGateType(CInt(asCode)))
            Return sReturn

        Catch ex As Exception
            Call gf_Log_Keep(SectionName, "(" + asCode + ")게이트 타입 코드 명칭 불러오기에 실패하였습니다.(원인: " + ex.Message + ")")
            Return sReturn
        End Try

    End Function

    Public Function gf_Code_GateMode_Name(ByVal asCode As String) As String

        Dim sReturn As String = String.Empty

        Try
            ' gsCodeGateMode has slots 0 to 10 but only 0 to 2 are set, so "5" reaches an unset
            ' slot while "11" is caught as out of range.
            sReturn = gf_Str_StrToDesc(gsCodeGateMode(CInt(asCode)))
            Return sReturn

        Catch ex As Exception
            Call gf_Log_Keep(SectionName, "(" + asCode + ")게이트 모드 코드 명칭 불러오기에 실패하였습니다.(원인: " + ex.Message + ")")
            Return sReturn
        End Try

    End Function

    Public Function gf_Code_GateOpen_Name(ByVal asCode As String) As String

        Dim sReturn As String = String.Empty

        Try
            sReturn = gf_Str_StrToDesc(gsCodeGateOpen(CInt(asCode)))
            Return sReturn

        Catch ex As Exception
            Call gf_Log_Keep(SectionName, "(" + asCode + ")게이트 열림 코드 명칭 불러오기에 실패하였습니다.(원인: " + ex.Message + ")")
            Return sReturn
        End Try

    End Function

    Public Function gf_Code_GateDown_Name(ByVal asCode As String) As String

        Dim sReturn As String = String.Empty

        Try
            ' Only "00" maps to a set entry. Codes "1" to "10" index real but unset slots, and
            ' "11" or higher is caught as out of range and returns String.Empty.
            sReturn = gf_Str_StrToDesc(gsCodeGateDown(CInt(asCode)))
            Return sReturn

        Catch ex As Exception
            Call gf_Log_Keep(SectionName, "(" + asCode + ")게이트 닫힘 코드 명칭 불러오기에 실패하였습니다.(원인: " + ex.Message + ")")
            Return sReturn
        End Try
    End Function
End Module
