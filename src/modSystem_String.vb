' Provides string helpers: fixed-width layout, reshaping of digit strings to timestamp form and
' back, numeric parsing and grouping, character filters and checks, and conversion between text,
' decimal code lists and hex code lists. Layout, filter and decode functions call gf_Str_ChkToAsc
' one character at a time to decide whether a character counts as one column or two, and whether
' to keep it. Each function catches exceptions raised in its Try block and returns what it had
' built so far, or its default of empty string, zero or False. Callers therefore cannot tell a
' failure from an empty result. The code lists that are written end each token with a space, and
' the functions that read them expect that trailing space.
Option Strict Off
Option Explicit On

Module modSystem_String

    Dim SectionName As String = "SYSTEM_STRING"


#Region "Date to DigitString / DigitString To Date(String)"
    ''' <summary>
    ''' Reshapes a digit string laid out as four year digits followed by two digits each for month,
    ''' day, hour, minute and second into the 19-character form year-month-day hour:minute:second.
    ''' Input shorter than 14 characters gives an empty string. Characters past the fourteenth are
    ''' ignored, and nothing checks that they are digits. Example: "12345678901234" becomes
    ''' "1234-56-78 90:12:34".
    ''' </summary>
    Public Function gf_Str_DigitToDate(ByVal asStr As String) As String

        ' *** DigitString To Date(String) ***

        Dim Result As String = String.Empty

        Try
            If Len(asStr) < 14 Then Return Result

            Result = ""
            Result = Result & String.Concat(Mid(asStr, 1, 4), "-")    '-- Year
            Result = Result & String.Concat(Mid(asStr, 5, 2), "-")    '-- Month
            Result = Result & String.Concat(Mid(asStr, 7, 2), Space(1)) '-- Day

            Result = Result & String.Concat(Mid(asStr, 9, 2), ":")   '' Hour
            Result = Result & String.Concat(Mid(asStr, 11, 2), ":")   '' Min
            Result = Result & String.Concat(Mid(asStr, 13, 2))  '' Sec

            gf_Str_DigitToDate = Result

        Catch ex As Exception
            gf_Str_DigitToDate = Result
        End Try

    End Function

    ''' <summary>
    ''' Reverses gf_Str_DigitToDate. Input needs at least 19 characters or the result is empty.
    ''' gf_Str_StrToDigit then drops every non-digit, so "1234-56-78 90:12:34" gives back
    ''' "12345678901234". Digits past the nineteenth character are kept too.
    ''' </summary>
    Public Function gf_Str_DateToDigit(ByVal asStr As String) As String

        ' *** Date(String) To DigitString ***

        Dim Result As String = String.Empty

        Try

            If Len(asStr) < 19 Then Return Result

            Result = ""
            Result = gf_Str_StrToDigit(asStr)

            gf_Str_DateToDigit = Result

        Catch ex As Exception
            gf_Str_DateToDigit = Result
        End Try

    End Function
#End Region

    ''' <summary>
    ''' Returns the piece at zero-based anIndex after a case-sensitive split, so ("a,b,c", ",", 1)
    ''' gives "b". An empty separator returns empty before splitting. An index outside the pieces
    ''' raises, is caught, and also gives empty.
    ''' </summary>
    Public Function gf_Str_Split(ByVal asStr As String, ByVal asSign As String, ByVal anIndex As Integer) As String

        Dim Result As String = String.Empty

        Try

            If Len(asSign) < 1 Then Return Result

            Result = Split(asStr, asSign, , CompareMethod.Binary)(anIndex)

            gf_Str_Split = Result

        Catch ex As Exception
            gf_Str_Split = Result
        End Try

    End Function

    Public Function gf_Str_StrToFind(ByVal asStr As String, ByVal asFind As String) As Boolean

        Dim Result As Boolean = False

        Try

            If InStr(asStr, asFind) <> 0 Then Result = True Else Result = False

            gf_Str_StrToFind = Result

        Catch ex As Exception
            gf_Str_StrToFind = False
        End Try

    End Function

    ''' <summary>
    ''' Treats asStr as a record whose last 100 characters hold the code. It takes that tail and
    ''' removes leading spaces. Strings under 100 characters give empty. For a 150-character string
    ''' the code starts at character 51 and overlaps the first 100 characters read by
    ''' gf_Str_StrToDesc. The two halves meet exactly only at 200 characters.
    ''' </summary>
    Public Function gf_Str_StrToCode(ByVal asStr As String) As String

        Dim Result As String = String.Empty

        Try

            If Len(asStr) < 100 Then Return Result

            Result = LTrim(Right(asStr, 100))

            gf_Str_StrToCode = Result

        Catch ex As Exception
            gf_Str_StrToCode = Result
        End Try

    End Function

    ''' <summary>
    ''' Counterpart of gf_Str_StrToCode: the first 100 characters, with trailing spaces removed,
    ''' form the description, under the same 100-character minimum.
    ''' </summary>
    Public Function gf_Str_StrToDesc(ByVal asStr As String) As String

        Dim Result As String = String.Empty

        Try

            If Len(asStr) < 100 Then Return Result

            Result = RTrim(Mid(asStr, 1, 100))

            gf_Str_StrToDesc = Result

        Catch ex As Exception
            gf_Str_StrToDesc = Result
        End Try

    End Function

    ''' <summary>
    ''' Fits asStr into anLen display columns. A character accepted by gf_Str_ChkToAsc counts as one
    ''' column and any other as two. It then pads with spaces on the right for "L" or on the left
    ''' for "R". Any other asAlign value, and empty input, return an empty string.
    ''' </summary>
    Public Function gf_Str_StrToLen(ByVal asAlign As String, ByVal asStr As String, ByVal anLen As Integer) As String

        Dim nCnt As Integer = 0
        Dim nBStr As Integer = 0
        Dim nTStr As Integer = 0
        Dim nSpace As Integer = 0
        Dim Result As String = String.Empty
        Dim sSpace As String = String.Empty

        Try

            If Len(asStr) < 1 Then Return Result

            ' 현재 문자(폐이지 안의) 산정
            For nCnt = 1 To Len(asStr)
                If gf_Str_ChkToAsc(Mid(asStr, nCnt, 1)) Then
                    nBStr = nBStr + 1 '1byte
                Else
                    nBStr = nBStr + 2 '2byte
                End If

                ' nBStr only grows, so once the running width passes anLen no later character is
                ' counted. nTStr is therefore the length of the longest prefix that fits, and a
                ' two-column character that would cross the limit is dropped whole.
                If nBStr <= anLen Then nTStr = nTStr + 1

            Next


            ' With anLen 5, "AB" plus one non-ASCII character measures 1+1+2 = 4, so one space is
            ' added. With anLen 3 the same text keeps only "AB" and adds one space, giving three
            ' columns.
            nSpace = anLen - gf_Str_StrToByte(Mid(asStr, 1, nTStr))
            ' Padding is built only for a positive gap. When anLen is zero or negative, the kept
            ' prefix is empty and so is the result.
            If nSpace > 0 Then sSpace = Space(nSpace)

            Select Case asAlign
                Case "L"
                    Result = Mid(asStr, 1, nTStr) & sSpace
                Case "R"
                    Result = sSpace & Mid(asStr, 1, nTStr)
            End Select

            gf_Str_StrToLen = Result

        Catch ex As Exception
            gf_Str_StrToLen = Result

        End Try

    End Function

    ''' <summary>
    ''' Sums display width with the same one-or-two rule that gf_Str_StrToLen uses to measure its
    ''' kept prefix. "A" plus a tab measures 1+2 = 3, because a control character lies outside the
    ''' space-to-tilde range.
    ''' </summary>
    Public Function gf_Str_StrToByte(ByVal asStr As String) As Integer

        Dim nCnt As Integer = 0
        Dim Result As Integer = 0


        Try

            If Len(asStr) < 1 Then Return Result

            ' 문자열의 Byte수 구하기
            For nCnt = 1 To Len(asStr)
                If gf_Str_ChkToAsc(Mid(asStr, nCnt, 1)) Then
                    Result = Result + 1 '1byte
                Else
                    Result = Result + 2 '2byte
                End If
            Next

            gf_Str_StrToByte = Result

        Catch ex As Exception
            gf_Str_StrToByte = Result

        End Try

    End Function

    Public Function gf_Str_StrToUnit(ByVal asStr As String) As String

        Dim Result As String = String.Empty

        ' 천단위 구분코드 삽입

        Try

            ' CInt converts the text and Format groups the digits with the current culture's
            ' separator, so "1234567" gives "1,234,567" under comma grouping and empty input gives
            ' "0". CInt rounds a fraction half to even. Text it cannot convert, or a value beyond
            ' the Integer range, is caught and returns an empty string.
            Result = Format(CInt(IIf(Len(asStr) > 0, asStr, "0")), "#,##0")

            gf_Str_StrToUnit = Result

        Catch ex As Exception
            gf_Str_StrToUnit = Result
        End Try

    End Function

    ''' <summary>
    ''' Trims, removes every comma and converts with CInt, so " 1,234 " gives 1234 and blank input
    ''' gives 0. A failed conversion also returns 0.
    ''' </summary>
    Public Function gf_Str_StrToInteger(ByVal asStr As String) As Integer

        Dim Result As Integer = 0
        Dim sStr As String = Trim(asStr)

        Try
            Result = CInt(IIf(Len(sStr) > 0, Replace(sStr, ",", ""), "0"))
            gf_Str_StrToInteger = Result

        Catch ex As Exception
            gf_Str_StrToInteger = Result
        End Try


    End Function

    ''' <summary>
    ''' Same steps as gf_Str_StrToInteger but with CDbl, so "1,234.5" gives 1234.5. The decimal
    ''' separator follows the current culture.
    ''' </summary>
    Public Function gf_Str_StrToDouble(ByVal asStr As String) As Double

        Dim Result As Double = 0
        Dim sStr As String = Trim(asStr)

        Try
            Result = CDbl(IIf(Len(sStr) > 0, Replace(sStr, ",", ""), "0"))
            gf_Str_StrToDouble = Result

        Catch ex As Exception
            gf_Str_StrToDouble = Result
        End Try


    End Function

    ''' <summary>
    ''' Keeps only the characters 0 to 9, in their original order, so "A1-B2" gives "12".
    ''' gf_Str_DateToDigit uses this to strip separators.
    ''' </summary>
    Public Function gf_Str_StrToDigit(ByVal asStr As String) As String

        Dim nCnt As Integer = 0
        Dim Result As String = String.Empty
        Dim sValue As String = String.Empty

        Try

            If Len(asStr) < 1 Then Return Result

            For nCnt = 1 To Len(asStr)
                sValue = Mid(asStr, nCnt, 1)
                Select Case sValue
                    Case "0" To "9"
                        Result = Result & sValue
                End Select
            Next

            Return Result

        Catch ex As Exception
            gf_Str_StrToDigit = Result

        End Try

    End Function

    ''' <summary>
    ''' Keeps each character that gf_Str_ChkToAlphabet accepts, the letters A to Z and a to z, so
    ''' "a1-B" gives "aB".
    ''' </summary>
    Public Function gf_Str_StrToAlphabet(ByVal asStr As String) As String

        Dim nCnt As Integer = 0
        Dim Result As String = String.Empty
        Dim sValue As String = String.Empty

        Try

            If Len(asStr) < 1 Then Return Result

            For nCnt = 1 To Len(asStr)
                sValue = Mid(asStr, nCnt, 1)
                If gf_Str_ChkToAlphabet(sValue) Then
                    Result = Result & sValue
                End If
            Next

            Return Result

        Catch ex As Exception
            gf_Str_StrToAlphabet = Result

        End Try

    End Function

    ''' <summary>
    ''' Keeps characters in the space-to-tilde range tested by gf_Str_ChkToAsc, so "A", a tab, "B"
    ''' gives "AB".
    ''' </summary>
    Public Function gf_Str_StrToAsc(ByVal asStr As String) As String

        Dim nCnt As Integer = 0
        Dim Result As String = String.Empty
        Dim sValue As String = String.Empty

        Try

            If Len(asStr) < 1 Then Return Result

            For nCnt = 1 To Len(asStr)
                sValue = Mid(asStr, nCnt, 1)
                If gf_Str_ChkToAsc(sValue) Then
                    Result = Result & sValue
                End If
            Next

            Return Result

        Catch ex As Exception
            gf_Str_StrToAsc = Result

        End Try

    End Function

    ''' <summary>
    ''' Writes each character's Asc code followed by one space, so "AB" gives "65 66 " with a
    ''' trailing space. gf_Str_DecToAsc, gf_Str_DecToHex and gf_Str_DecToStr read this form back.
    ''' The output matches gf_Str_AscToDec.
    ''' </summary>
    Public Function gf_Str_StrToDec(ByVal asStr As String) As String

        Dim nCnt As Integer = 0
        Dim Result As String = String.Empty
        Dim sValue As String = String.Empty

        Try

            If Len(asStr) < 1 Then Return Result

            For nCnt = 1 To Len(asStr)
                sValue = CStr(Asc(Mid(asStr, nCnt, 1)))
                Result = Result & sValue & Space(1)
            Next

            Return Result

        Catch ex As Exception
            gf_Str_StrToDec = Result

        End Try

    End Function

    ''' <summary>
    ''' Writes each character as hex followed by one space. A character in the space-to-tilde range
    ''' becomes two digits; any other becomes four.
    ''' </summary>
    Public Function gf_Str_StrToHex(ByVal asStr As String) As String

        Dim nCnt As Integer = 0
        Dim Result As String = String.Empty
        Dim sValue As String = String.Empty
        Dim sHex As String = String.Empty

        Try

            If Len(asStr) < 1 Then Return Result

            For nCnt = 1 To Len(asStr)
                sValue = Mid(asStr, nCnt, 1)

                If gf_Str_ChkToAsc(sValue) Then

                    ' Asc(1 ASC String) To Hex
                    sHex = Hex(Asc(sValue))
                    ' Asc of a character in that range is between 32 and 126, so Hex gives exactly
                    ' two digits: "A" becomes "41 ".
                    Result = Result & String.Concat(UCase(Mid(sHex, 1, 2)), Space(1))
                Else

                    ' Asc(2 ASC String) To Hex
                    sHex = Right(StrDup(8, "0") & Hex(Asc(sValue)), 8)
                    ' Padded to eight digits, as Hex gives for a negative Integer, so positions 5
                    ' to 8 hold the low four hex digits also of a control code such as a tab.
                    Result = Result & UCase(Mid(sHex, 5, 2))
                    ' For an Asc value of -20000, Hex gives FFFFB1E0, so "B1E0 " is written. A tab
                    ' gives 00000009 and is written "0009 ".
                    Result = Result & String.Concat(UCase(Mid(sHex, 7, 2)), Space(1))
                End If

            Next

            Return Result

        Catch ex As Exception
            gf_Str_StrToHex = Result

        End Try

    End Function

#Region "String Check Function"
    ''' <summary>
    ''' True only for non-empty input whose every character is 0 to 9. The loop keeps scanning after
    ''' a mismatch and bErr records it. An empty string returns False, so it never counts as
    ''' numeric.
    ''' </summary>
    Public Function gf_Str_ChkToDigit(ByVal asStr As String) As Boolean

        ' return False  : 문자 아님
        ' Return True   : 문자

        Dim nCnt As Integer = 0
        Dim bErr As Boolean = False
        Dim Result As Boolean = False
        Dim sValue As String = String.Empty

        Try

            If Len(asStr) < 1 Then Return Result

            For nCnt = 1 To Len(asStr)
                sValue = Mid(asStr, nCnt, 1)

                Select Case sValue
                    Case "0" To "9"
                    Case Else
                        bErr = True
                End Select
            Next

            If Not bErr Then Result = True Else Result = False

            gf_Str_ChkToDigit = Result
        Catch ex As Exception
            gf_Str_ChkToDigit = Result

        End Try

    End Function

    ''' <summary>
    ''' Same scan as gf_Str_ChkToDigit with the ranges A to Z and a to z: "ab1" and "" both return
    ''' False.
    ''' </summary>
    Public Function gf_Str_ChkToAlphabet(ByVal asStr As String) As Boolean

        ' return False  : 문자 아님
        ' Return True   : 문자

        Dim nCnt As Integer = 0
        Dim bErr As Boolean = False
        Dim Result As Boolean = False
        Dim sValue As String = String.Empty

        Try

            If Len(asStr) < 1 Then Return Result

            For nCnt = 1 To Len(asStr)
                sValue = Mid(asStr, nCnt, 1)

                Select Case sValue
                    Case "A" To "Z", "a" To "z"
                    Case Else
                        bErr = True
                End Select
            Next

            If Not bErr Then Result = True Else Result = False

            gf_Str_ChkToAlphabet = Result
        Catch ex As Exception
            gf_Str_ChkToAlphabet = Result

        End Try

    End Function

    ''' <summary>
    ''' True when every character lies between space and tilde. Single-character calls from the
    ''' width, hex, filter and decode functions decide one column versus two, or keep versus drop.
    ''' </summary>
    Public Function gf_Str_ChkToAsc(ByVal asStr As String) As Boolean

        ' return False  : 문자 아님
        ' Return True   : 문자

        Dim nCnt As Integer = 0
        Dim bErr As Boolean = False
        Dim Result As Boolean = False
        Dim sValue As String = String.Empty

        Try

            If Len(asStr) < 1 Then Return Result

            For nCnt = 1 To Len(asStr)
                sValue = Mid(asStr, nCnt, 1)
                Select Case sValue
                    Case " " To "~"
                    Case Else
                        bErr = True
                End Select
            Next

            If Not bErr Then Result = True Else Result = False

            gf_Str_ChkToAsc = Result
        Catch ex As Exception
            gf_Str_ChkToAsc = Result

        End Try

    End Function

    ''' <summary>
    ''' Same scan as gf_Str_ChkToAsc with the outcome reversed: True when at least one character
    ''' falls outside space to tilde. Empty input still returns False, so for "" both checks return
    ''' False.
    ''' </summary>
    Public Function gf_Str_ChkToUnicode(ByVal asStr As String) As Boolean

        ' return False  : 문자 아님
        ' Return True   : 문자

        Dim nCnt As Integer = 0
        Dim bErr As Boolean = False
        Dim Result As Boolean = False
        Dim sValue As String = String.Empty

        Try

            If Len(asStr) < 1 Then Return Result

            For nCnt = 1 To Len(asStr)
                sValue = Mid(asStr, nCnt, 1)
                Select Case sValue
                    Case " " To "~"
                    Case Else
                        bErr = True
                End Select
            Next

            If bErr Then Result = True Else Result = False

            gf_Str_ChkToUnicode = Result
        Catch ex As Exception
            gf_Str_ChkToUnicode = Result

        End Try

    End Function

    ''' <summary>
    ''' Returns False when the upper-cased text equals one of the listed pairs 00 through 80; those
    ''' cases have empty bodies and leave Result at False. Anything else returns True, including
    ''' other lengths. "7e" gives False, "81" gives True, "A" gives True and "" gives False.
    ''' </summary>
    Public Function gf_Str_ChkToHexUni(ByVal asStr As String) As Boolean

        ' Return True   : 문자
        ' return False  : 문자 아님

        Dim Result As Boolean = False

        Try

            If Len(asStr) < 1 Then Return Result

            Select Case UCase(asStr)
                Case "00"
                Case "01"
                Case "02"
                Case "03"
                Case "04"
                Case "05"
                Case "06"
                Case "07"
                Case "08"
                Case "09"
                Case "0A"
                Case "0B"
                Case "0C"
                Case "0D"
                Case "0E"
                Case "0F"
                Case "10"
                Case "11"
                Case "12"
                Case "13"
                Case "14"
                Case "15"
                Case "16"
                Case "17"
                Case "18"
                Case "19"
                Case "1A"
                Case "1B"
                Case "1C"
                Case "1D"
                Case "1E"
                Case "1F"
                Case "20"
                Case "21"
                Case "22"
                Case "23"
                Case "24"
                Case "25"
                Case "26"
                Case "27"
                Case "28"
                Case "29"
                Case "2A"
                Case "2B"
                Case "2C"
                Case "2D"
                Case "2E"
                Case "2F"
                Case "30"
                Case "31"
                Case "32"
                Case "33"
                Case "34"
                Case "35"
                Case "36"
                Case "37"
                Case "38"
                Case "39"
                Case "3A"
                Case "3B"
                Case "3C"
                Case "3D"
                Case "3E"
                Case "3F"
                Case "40"
                Case "41"
                Case "42"
                Case "43"
                Case "44"
                Case "45"
                Case "46"
                Case "47"
                Case "48"
                Case "49"
                Case "4A"
                Case "4B"
                Case "4C"
                Case "4D"
                Case "4E"
                Case "4F"
                Case "50"
                Case "51"
                Case "52"
                Case "53"
                Case "54"
                Case "55"
                Case "56"
                Case "57"
                Case "58"
                Case "59"
                Case "5A"
                Case "5B"
                Case "5C"
                Case "5D"
                Case "5E"
                Case "5F"
                Case "60"
                Case "61"
                Case "62"
                Case "63"
                Case "64"
                Case "65"
                Case "66"
                Case "67"
                Case "68"
                Case "69"
                Case "6A"
                Case "6B"
                Case "6C"
                Case "6D"
                Case "6E"
                Case "6F"
                Case "70"
                Case "71"
                Case "72"
                Case "73"
                Case "74"
                Case "75"
                Case "76"
                Case "77"
                Case "78"
                Case "79"
                Case "7A"
                Case "7B"
                Case "7C"
                Case "7D"
                Case "7E"
                Case "7F"
                Case "80"
                Case Else
                    Result = True
            End Select

            gf_Str_ChkToHexUni = Result
        Catch ex As Exception
            gf_Str_ChkToHexUni = Result

        End Try

    End Function


#End Region


    ''' <summary>
    ''' Decodes decimal codes separated by single spaces and keeps only characters gf_Str_ChkToAsc
    ''' accepts, so "65 9 66 " gives "AB". A value Chr rejects, or an empty token left by a double
    ''' space, raises, and the text decoded so far is returned.
    ''' </summary>
    Public Function gf_Str_DecToAsc(ByVal asStr As String) As String

        Dim Result As String = String.Empty
        Dim nCnt As Integer = 0
        Dim sValue As String = String.Empty
        Dim sDec() As String

        ' Dec

        Try

            If Len(asStr) < 1 Then Return Result

            sDec = Split(asStr, Space(1))
            ' UBound - 1 skips the last Split element, the empty piece after the trailing space
            ' written by gf_Str_StrToDec and gf_Str_AscToDec. A final code with no space after it
            ' is not read. The other list readers below loop the same way.
            For nCnt = 0 To UBound(sDec) - 1
                sValue = Chr(CInt(sDec(nCnt)))
                If gf_Str_ChkToAsc(sValue) Then
                    Result = Result & sValue
                End If
            Next

            Return Result

        Catch ex As Exception
            gf_Str_DecToAsc = Result

        End Try

    End Function

    ''' <summary>
    ''' Turns each decimal code into hex followed by a space, so "65 66 " gives "41 42 ".
    ''' </summary>
    Public Function gf_Str_DecToHex(ByVal asStr As String) As String

        Dim Result As String = String.Empty
        Dim nCnt As Integer = 0
        Dim sDec() As String
        Dim sHex As String = String.Empty

        ' Dec

        Try

            If Len(asStr) < 1 Then Return Result

            sDec = Split(asStr, Space(1))
            For nCnt = 0 To UBound(sDec) - 1
                sHex = Hex(CInt(sDec(nCnt)))
                ' A negative code prints as eight hex digits, and the FFFF run is removed, so
                ' -20000, printed FFFFB1E0, becomes B1E0.
                If Len(sHex) > 4 And UCase(Mid(sHex, 1, 4)) = "FFFF" Then sHex = Replace(sHex, "FFFF", "")

                Result = Result & sHex & Space(1)

            Next

            Return Result

        Catch ex As Exception
            gf_Str_DecToHex = Result

        End Try

    End Function

    ''' <summary>
    ''' Like gf_Str_DecToAsc but keeps every decoded character, control characters included, so "65
    ''' 9 66 " yields "A", a tab and "B".
    ''' </summary>
    Public Function gf_Str_DecToStr(ByVal asStr As String) As String

        Dim Result As String = String.Empty
        Dim nCnt As Integer = 0
        Dim sValue As String = String.Empty
        Dim sDec() As String

        ' Dec

        Try

            If Len(asStr) < 1 Then Return Result

            sDec = Split(asStr, Space(1))
            For nCnt = 0 To UBound(sDec) - 1
                sValue = Chr(CInt(sDec(nCnt)))
                Result = Result & sValue
            Next

            Return Result

        Catch ex As Exception
            gf_Str_DecToStr = Result

        End Try

    End Function

    Public Function gf_Str_AscToDec(ByVal asStr As String) As String

        Dim nCnt As Integer = 0
        Dim Result As String = String.Empty
        Dim sValue As String = String.Empty

        Try

            If Len(asStr) < 1 Then Return Result

            For nCnt = 1 To Len(asStr)
                sValue = CStr(Asc(Mid(asStr, nCnt, 1)))
                Result = Result & sValue & Space(1)
            Next

            Return Result

        Catch ex As Exception
            gf_Str_AscToDec = Result

        End Try

    End Function

    ''' <summary>
    ''' Writes Hex of each Asc code plus a space, with no padding. A tab gives "9 " rather than the
    ''' "0009 " of gf_Str_StrToHex, while "A" gives "41 ".
    ''' </summary>
    Public Function gf_Str_AscToHex(ByVal asStr As String) As String

        Dim nCnt As Integer = 0
        Dim Result As String = String.Empty
        Dim sValue As String = String.Empty

        Try

            If Len(asStr) < 1 Then Return Result

            For nCnt = 1 To Len(asStr)
                sValue = Hex(Asc(Mid(asStr, nCnt, 1)))
                Result = Result & sValue & Space(1)
            Next

            Return Result

        Catch ex As Exception
            gf_Str_AscToHex = Result

        End Try

    End Function

    ''' <summary>
    ''' Reads a space-terminated hex list and writes the Asc code of each character it names, so
    ''' "0x41 0x42 " gives "65 66 ". The text is lower-cased and every "0x" removed first, so
    ''' prefixed and bare tokens both parse. Convert.ToChar raises for a value above 65535, and the
    ''' list built so far is returned.
    ''' </summary>
    Public Function gf_Str_HexToDec(ByVal asStr As String) As String

        Dim nCnt As Integer = 0
        Dim Result As String = String.Empty
        Dim sValue As String = String.Empty
        Dim sHex() As String

        Try

            '-- Data Check
            asStr = Replace(LCase(asStr), "0x", "")

            If Len(asStr) < 1 Then Return Result

            sHex = Split(asStr, Space(1))
            For nCnt = 0 To UBound(sHex) - 1
                sValue = Convert.ToChar(Convert.ToUInt32(sHex(nCnt), 16))

                ' Both branches append the same text, so the ASCII check leaves the output
                ' unchanged.
                If gf_Str_ChkToAsc(sValue) Then
                    Result = Result & CStr(Asc(sValue)) & Space(1)
                Else
                    ' 20100217
                    Result = Result & CStr(Asc(sValue)) & Space(1)
                End If
            Next

            Return Result

        Catch ex As Exception
            gf_Str_HexToDec = Result

        End Try

    End Function

    ''' <summary>
    ''' Decodes a hex list into characters and keeps those in the space-to-tilde range, so "41 09 7e
    ''' " gives "A~". Each token is read by CInt with an "&amp;H" prefix, so a token with non-hex
    ''' letters raises and the partial text is returned.
    ''' </summary>
    Public Function gf_Str_HexToAsc(ByVal asStr As String) As String

        Dim nCnt As Integer = 0
        Dim Result As String = String.Empty
        Dim sValue As String = String.Empty
        Dim sHex() As String

        Try

            '-- Data Check
            asStr = Replace(LCase(asStr), "0x", "")

            If Len(asStr) < 1 Then Return Result

            sHex = Split(asStr, Space(1))
            For nCnt = 0 To UBound(sHex) - 1
                sValue = Chr(CInt("&H" & UCase(sHex(nCnt))))
                If gf_Str_ChkToAsc(sValue) Then
                    Result = Result & sValue
                End If
            Next
            Return Result

        Catch ex As Exception
            gf_Str_HexToAsc = Result

        End Try

    End Function

    ''' <summary>
    ''' Same decoding as gf_Str_HexToAsc but keeps every character, so "41 09 42 " yields "A", a tab
    ''' and "B".
    ''' </summary>
    Public Function gf_Str_HexToStr(ByVal asStr As String) As String

        Dim nCnt As Integer = 0
        Dim Result As String = String.Empty
        Dim sValue As String = String.Empty
        Dim sHex() As String

        Try

            '-- Data Chack
            asStr = Replace(LCase(asStr), "0x", "")

            If Len(asStr) < 1 Then Return Result

            sHex = Split(asStr, Space(1))
            For nCnt = 0 To UBound(sHex) - 1
                sValue = Chr(CInt("&H" & UCase(sHex(nCnt))))
                Result = Result & sValue
            Next
            Return Result

        Catch ex As Exception
            gf_Str_HexToStr = Result

        End Try

    End Function

End Module
