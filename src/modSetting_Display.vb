' Keeps the settings for an LED sign in module-wide fields, saves them to and loads them from
' Ini\DISPLAY.ini under gsAppPath, and sends chosen text and colour pairs to the sign. Create
' resets every field through Init and then fills them from the file through Load; Dispose only
' resets. Save and Load share one fixed order of fifty lines, so adding or moving a field means
' changing both in step. Keep picks the four-line N or A group by gate mode code, and Show picks
' the two-line U or D group by direction and restarts the main form's DisplayTimer. The Set
' methods fill ComboBox controls with the choices an editor can pick for these fields.
Option Strict Off
Option Explicit On

Imports System.IO

Imports CYLEVO.modDevice_EPLS_LED_TX

Module modSetting_Display
	
	''' <summary>
	''' Section name passed to gf_Log_Keep for every log entry written from this module.
	''' </summary>
	Private SectionName As String = "SETTING_DISPLAY"
	
    ''' <summary>
    ''' Effect choice stored as text. Keep turns it into an integer through gf_Str_StrToCode and
    ''' CInt, while Show ignores it and always sends effect type 1.
    ''' </summary>
    Public gsLEDShowType As String = String.Empty
	''' <summary>
	''' Seconds the Show message stays up. Show multiplies it by 1000 for the timer interval, and
	''' Init sets it to 8.
	''' </summary>
	Public gnLEDShowTime As Integer
	
	''' <summary>
	''' N group: four text lines that Keep sends for gate mode "01" and for any mode code not listed
	''' in its Select.
	''' </summary>
	Public gsLEDN1Str As String = String.Empty
	Public gsLEDN2Str As String = String.Empty
	Public gsLEDN3Str As String = String.Empty
	Public gsLEDN4Str As String = String.Empty
	
	''' <summary>
	''' Colours paired by number with the N texts. Each one passes through gf_Str_StrToCode before
	''' it is sent.
	''' </summary>
	Public gsLEDN1Rgb As String = String.Empty
	Public gsLEDN2Rgb As String = String.Empty
	Public gsLEDN3Rgb As String = String.Empty
	Public gsLEDN4Rgb As String = String.Empty
	
	''' <summary>
	''' The S group texts and colours are reset, saved and loaded like the rest, but neither Keep
	''' nor Show reads them.
	''' </summary>
	Public gsLEDS1Str As String = String.Empty
	Public gsLEDS2Str As String = String.Empty
	Public gsLEDS3Str As String = String.Empty
	Public gsLEDS4Str As String = String.Empty
	
	Public gsLEDS1Rgb As String = String.Empty
	Public gsLEDS2Rgb As String = String.Empty
	Public gsLEDS3Rgb As String = String.Empty
	Public gsLEDS4Rgb As String = String.Empty
	
	''' <summary>
	''' A group: four text lines that Keep sends for gate modes "00" and "02".
	''' </summary>
	Public gsLEDA1Str As String = String.Empty
	Public gsLEDA2Str As String = String.Empty
	Public gsLEDA3Str As String = String.Empty
	Public gsLEDA4Str As String = String.Empty
	
	Public gsLEDA1Rgb As String = String.Empty
	Public gsLEDA2Rgb As String = String.Empty
	Public gsLEDA3Rgb As String = String.Empty
	Public gsLEDA4Rgb As String = String.Empty
	
	''' <summary>
	''' The R, F, M and L two-line groups are only stored and persisted. Nothing in this module
	''' sends them to the sign.
	''' </summary>
	Public gsLEDR1Str As String = String.Empty
	Public gsLEDR2Str As String = String.Empty
	
	Public gsLEDR1Rgb As String = String.Empty
	Public gsLEDR2Rgb As String = String.Empty
	
	Public gsLEDF1Str As String = String.Empty
	Public gsLEDF2Str As String = String.Empty
	
	Public gsLEDF1Rgb As String = String.Empty
	Public gsLEDF2Rgb As String = String.Empty
	
	Public gsLEDM1Str As String = String.Empty
	Public gsLEDM2Str As String = String.Empty
	
	Public gsLEDM1Rgb As String = String.Empty
	Public gsLEDM2Rgb As String = String.Empty
	
	Public gsLEDL1Str As String = String.Empty
	Public gsLEDL2Str As String = String.Empty
	
	Public gsLEDL1Rgb As String = String.Empty
	Public gsLEDL2Rgb As String = String.Empty
	
	''' <summary>
	''' U group: two text lines that Show sends when asMode is "UP".
	''' </summary>
	Public gsLEDU1Str As String = String.Empty
	Public gsLEDU2Str As String = String.Empty
	
	Public gsLEDU1Rgb As String = String.Empty
	Public gsLEDU2Rgb As String = String.Empty
	
	''' <summary>
	''' D group: two text lines that Show sends when asMode is "DW".
	''' </summary>
	Public gsLEDD1Str As String = String.Empty
	Public gsLEDD2Str As String = String.Empty
	
	Public gsLEDD1Rgb As String = String.Empty
	Public gsLEDD2Rgb As String = String.Empty
	
    ''' <summary>
    ''' Puts every setting back to its default: all texts and colours empty and the show time 8.
    ''' Create and Dispose both call it. The body only assigns constants, so the Catch branch can be
    ''' reached only from the logging call.
    ''' </summary>
    Public Function gf_Display_Init() As Boolean
		
		Try
				
            gsLEDShowType = String.Empty
			gnLEDShowTime = 8
			
            gsLEDN1Str = String.Empty
			gsLEDN2Str = String.Empty
			gsLEDN3Str = String.Empty
			gsLEDN4Str = String.Empty
			
            gsLEDN1Rgb = String.Empty
			gsLEDN2Rgb = String.Empty
			gsLEDN3Rgb = String.Empty
			gsLEDN4Rgb = String.Empty
			
            gsLEDS1Str = String.Empty
			gsLEDS2Str = String.Empty
			gsLEDS3Str = String.Empty
			gsLEDS4Str = String.Empty
			
            gsLEDS1Rgb = String.Empty
			gsLEDS2Rgb = String.Empty
			gsLEDS3Rgb = String.Empty
			gsLEDS4Rgb = String.Empty
			
            gsLEDA1Str = String.Empty
			gsLEDA2Str = String.Empty
			gsLEDA3Str = String.Empty
			gsLEDA4Str = String.Empty
			
            gsLEDA1Rgb = String.Empty
			gsLEDA2Rgb = String.Empty
			gsLEDA3Rgb = String.Empty
			gsLEDA4Rgb = String.Empty
			
            gsLEDR1Str = String.Empty
			gsLEDR2Str = String.Empty
			
            gsLEDR1Rgb = String.Empty
			gsLEDR2Rgb = String.Empty
			
            gsLEDF1Str = String.Empty
			gsLEDF2Str = String.Empty
			
            gsLEDF1Rgb = String.Empty
			gsLEDF2Rgb = String.Empty
			
            gsLEDM1Str = String.Empty
			gsLEDM2Str = String.Empty
			
            gsLEDM1Rgb = String.Empty
			gsLEDM2Rgb = String.Empty
			
            gsLEDL1Str = String.Empty
			gsLEDL2Str = String.Empty
			
            gsLEDL1Rgb = String.Empty
			gsLEDL2Rgb = String.Empty
			
            gsLEDU1Str = String.Empty
			gsLEDU2Str = String.Empty
			
            gsLEDU1Rgb = String.Empty
			gsLEDU2Rgb = String.Empty
			
            gsLEDD1Str = String.Empty
			gsLEDD2Str = String.Empty
			
            gsLEDD1Rgb = String.Empty
            gsLEDD2Rgb = String.Empty
			
            gf_Log_Keep(SectionName, "전광판 초기화에 성공하였습니다.")
            Return True
			
		Catch ex As System.Exception
            gf_Log_Keep(SectionName, "전광판 초기화에 실패하였습니다." & "(원인: " & ex.Message & ")")
            Return False
		End Try
		
	End Function
	
    Public Function gf_Display_Create() As Boolean
		
		Try
			
			' Init runs first, so any field that Load cannot reach stays at its default instead of
			' an earlier value, for example when DISPLAY.ini is missing or short. Load logs its
			' own failures and returns False, and that result is not checked here, so the success
			' message is logged in either case.
			gf_Display_Init()
			gf_Display_Load()
			
            gf_Log_Keep(SectionName, "전광판 생성에 성공하였습니다.")
            Return True
			
		Catch ex As System.Exception
            gf_Log_Keep(SectionName, "전광판 생성에 실패하였습니다." & "(원인: " & ex.Message & ")")
            Return False
		End Try
		
	End Function
	
    Public Function gf_Display_Dispose() As Boolean
		
		Try
			
			' Disposing only clears the fields and writes no file, so any values not yet saved are
			' lost.
			gf_Display_Init()
			
            gf_Log_Keep(SectionName, "전광판 소멸에 성공하였습니다.")
            Return True
			
		Catch ex As System.Exception
            gf_Log_Keep(SectionName, "전광판 소멸에 실패하였습니다." & "(원인: " & ex.Message & ")")
            Return False
		End Try
		
	End Function
	
    ''' <summary>
    ''' Writes the fifty values one per line to gsAppPath &amp; "Ini\DISPLAY.ini". gsAppPath must
    ''' already end with a path separator, because "Ini\" is appended to it directly. The order of
    ''' the Add calls below is the file format that Load reads back by position.
    ''' </summary>
    Public Function gf_Display_Save() As Boolean
		
		Dim lsIniPath As String = String.Empty
        Dim lsFilePath As String = String.Empty
		Dim lsFileName As String = String.Empty
		
		Dim lnIndex As Integer
        lnIndex = 0

        Dim aFileData As New ArrayList
        Dim aFileStream As StreamWriter
		
		Try
			
			lsIniPath = gsAppPath & "Ini\"
			lsFileName = "DISPLAY.ini"
			
			lsFilePath = lsIniPath & lsFileName
			
            aFileData.Add(gsLEDShowType)
			' The integer show time is written as decimal text, so 8 becomes the line "8".
			aFileData.Add(gnLEDShowTime)
			
            aFileData.Add(gsLEDN1Str)
			aFileData.Add(gsLEDN2Str)
			aFileData.Add(gsLEDN3Str)
			aFileData.Add(gsLEDN4Str)
			
            aFileData.Add(gsLEDN1Rgb)
			aFileData.Add(gsLEDN2Rgb)
			aFileData.Add(gsLEDN3Rgb)
			aFileData.Add(gsLEDN4Rgb)
			
            aFileData.Add(gsLEDS1Str)
			aFileData.Add(gsLEDS2Str)
			aFileData.Add(gsLEDS3Str)
			aFileData.Add(gsLEDS4Str)
			
            aFileData.Add(gsLEDS1Rgb)
			aFileData.Add(gsLEDS2Rgb)
			aFileData.Add(gsLEDS3Rgb)
			aFileData.Add(gsLEDS4Rgb)
			
            aFileData.Add(gsLEDA1Str)
			aFileData.Add(gsLEDA2Str)
			aFileData.Add(gsLEDA3Str)
			aFileData.Add(gsLEDA4Str)
			
            aFileData.Add(gsLEDA1Rgb)
			aFileData.Add(gsLEDA2Rgb)
			aFileData.Add(gsLEDA3Rgb)
			aFileData.Add(gsLEDA4Rgb)
			
            aFileData.Add(gsLEDR1Str)
			aFileData.Add(gsLEDR2Str)
			
            aFileData.Add(gsLEDR1Rgb)
			aFileData.Add(gsLEDR2Rgb)
			
            aFileData.Add(gsLEDF1Str)
			aFileData.Add(gsLEDF2Str)
			
            aFileData.Add(gsLEDF1Rgb)
			aFileData.Add(gsLEDF2Rgb)
			aFileData.Add(gsLEDM1Str)
			aFileData.Add(gsLEDM2Str)
			
            aFileData.Add(gsLEDM1Rgb)
			aFileData.Add(gsLEDM2Rgb)
			
            aFileData.Add(gsLEDL1Str)
			aFileData.Add(gsLEDL2Str)
			
            aFileData.Add(gsLEDL1Rgb)
			aFileData.Add(gsLEDL2Rgb)
			
            aFileData.Add(gsLEDU1Str)
			aFileData.Add(gsLEDU2Str)
			
            aFileData.Add(gsLEDU1Rgb)
			aFileData.Add(gsLEDU2Rgb)
			
            aFileData.Add(gsLEDD1Str)
			aFileData.Add(gsLEDD2Str)
			
            aFileData.Add(gsLEDD1Rgb)
            aFileData.Add(gsLEDD2Rgb)
			
            ' A StreamWriter built from a path alone overwrites the file instead of appending to
            ' it. If the Ini folder is missing, the constructor throws and control goes to the
            ' Catch.
            aFileStream = New StreamWriter(lsFilePath)
			
            ' WriteLine(Object) writes each item's text. An empty setting gives a blank line,
            ' which Load reads back as an empty string.
            For lnIndex = 0 To aFileData.Count - 1
                aFileStream.WriteLine(aFileData(lnIndex))
            Next
			
            aFileStream.Close()
            aFileStream = Nothing
			
            gf_Log_Keep(SectionName, "전광판 저장에 성공하였습니다.")
            Return True
			
		Catch ex As System.Exception
            gf_Log_Keep(SectionName, "전광판 저장에 실패하였습니다." & "(원인: " & ex.Message & ")")
            Return False
		End Try
		
	End Function
	
    ''' <summary>
    ''' Reads DISPLAY.ini into a list and gives line k to the k-th field, in the same order Save
    ''' wrote them. There is no key or count check. A short file throws partway through: fields
    ''' before the failing index are loaded, later fields keep their earlier values, and the method
    ''' logs the error and returns False.
    ''' </summary>
    Public Function gf_Display_Load() As Boolean
		
		Dim lsIniPath As String = String.Empty
        Dim lsFilePath As String = String.Empty
		Dim lsFileName As String = String.Empty
		
		Dim lnIndex As Integer
		lnIndex = -1
		
        Dim aFileData As New ArrayList
        Dim aFileStream As StreamReader
		
        Dim lsReadStr As String = String.Empty
		
		Try
			
			lsIniPath = gsAppPath & "Ini\"
			lsFileName = "DISPLAY.ini"
			
			lsFilePath = lsIniPath & lsFileName
			
            ' A missing file makes StreamReader throw. Load then returns False, and under Create
            ' every field keeps its Init default.
            aFileStream = New StreamReader(lsFilePath)
			
            ' This post-test loop also adds the final Nothing that ReadLine returns, so the list
            ' holds one more entry than the file has lines. Example: Save's 50 lines give 51
            ' entries. A 49-line file still loads, with gsLEDD2Rgb set to Nothing, while a 48-line
            ' file throws at index 49.
            Do
                lsReadStr = aFileStream.ReadLine
                aFileData.Add(lsReadStr)
            Loop Until (lsReadStr Is Nothing)
			
            aFileStream.Close()
            aFileStream = Nothing
			
			' Starts at -1 because each assignment increments before reading, so the first field
			' takes index 0.
			lnIndex = -1
			
            lnIndex = lnIndex + 1 : gsLEDShowType = aFileData(lnIndex)
			' With Option Strict Off, the line is converted to Integer at run time. "8" gives 8
			' and Nothing gives 0. An empty or non-numeric line throws, which leaves every later
			' field unchanged.
			lnIndex = lnIndex + 1 : gnLEDShowTime = aFileData(lnIndex)
			
            lnIndex = lnIndex + 1 : gsLEDN1Str = aFileData(lnIndex)
			lnIndex = lnIndex + 1 : gsLEDN2Str = aFileData(lnIndex)
			lnIndex = lnIndex + 1 : gsLEDN3Str = aFileData(lnIndex)
			lnIndex = lnIndex + 1 : gsLEDN4Str = aFileData(lnIndex)
			
            lnIndex = lnIndex + 1 : gsLEDN1Rgb = aFileData(lnIndex)
			lnIndex = lnIndex + 1 : gsLEDN2Rgb = aFileData(lnIndex)
			lnIndex = lnIndex + 1 : gsLEDN3Rgb = aFileData(lnIndex)
			lnIndex = lnIndex + 1 : gsLEDN4Rgb = aFileData(lnIndex)
			
            lnIndex = lnIndex + 1 : gsLEDS1Str = aFileData(lnIndex)
			lnIndex = lnIndex + 1 : gsLEDS2Str = aFileData(lnIndex)
			lnIndex = lnIndex + 1 : gsLEDS3Str = aFileData(lnIndex)
			lnIndex = lnIndex + 1 : gsLEDS4Str = aFileData(lnIndex)
			
            lnIndex = lnIndex + 1 : gsLEDS1Rgb = aFileData(lnIndex)
			lnIndex = lnIndex + 1 : gsLEDS2Rgb = aFileData(lnIndex)
			lnIndex = lnIndex + 1 : gsLEDS3Rgb = aFileData(lnIndex)
			lnIndex = lnIndex + 1 : gsLEDS4Rgb = aFileData(lnIndex)
			
            lnIndex = lnIndex + 1 : gsLEDA1Str = aFileData(lnIndex)
			lnIndex = lnIndex + 1 : gsLEDA2Str = aFileData(lnIndex)
			lnIndex = lnIndex + 1 : gsLEDA3Str = aFileData(lnIndex)
			lnIndex = lnIndex + 1 : gsLEDA4Str = aFileData(lnIndex)
			
            lnIndex = lnIndex + 1 : gsLEDA1Rgb = aFileData(lnIndex)
			lnIndex = lnIndex + 1 : gsLEDA2Rgb = aFileData(lnIndex)
			lnIndex = lnIndex + 1 : gsLEDA3Rgb = aFileData(lnIndex)
			lnIndex = lnIndex + 1 : gsLEDA4Rgb = aFileData(lnIndex)
			
            lnIndex = lnIndex + 1 : gsLEDR1Str = aFileData(lnIndex)
			lnIndex = lnIndex + 1 : gsLEDR2Str = aFileData(lnIndex)
			
            lnIndex = lnIndex + 1 : gsLEDR1Rgb = aFileData(lnIndex)
			lnIndex = lnIndex + 1 : gsLEDR2Rgb = aFileData(lnIndex)
			
            lnIndex = lnIndex + 1 : gsLEDF1Str = aFileData(lnIndex)
			lnIndex = lnIndex + 1 : gsLEDF2Str = aFileData(lnIndex)
			
            lnIndex = lnIndex + 1 : gsLEDF1Rgb = aFileData(lnIndex)
			lnIndex = lnIndex + 1 : gsLEDF2Rgb = aFileData(lnIndex)
			
            lnIndex = lnIndex + 1 : gsLEDM1Str = aFileData(lnIndex)
			lnIndex = lnIndex + 1 : gsLEDM2Str = aFileData(lnIndex)
			
            lnIndex = lnIndex + 1 : gsLEDM1Rgb = aFileData(lnIndex)
			lnIndex = lnIndex + 1 : gsLEDM2Rgb = aFileData(lnIndex)
			
            lnIndex = lnIndex + 1 : gsLEDL1Str = aFileData(lnIndex)
			lnIndex = lnIndex + 1 : gsLEDL2Str = aFileData(lnIndex)
			
            lnIndex = lnIndex + 1 : gsLEDL1Rgb = aFileData(lnIndex)
			lnIndex = lnIndex + 1 : gsLEDL2Rgb = aFileData(lnIndex)
			
            lnIndex = lnIndex + 1 : gsLEDU1Str = aFileData(lnIndex)
			lnIndex = lnIndex + 1 : gsLEDU2Str = aFileData(lnIndex)
			
            lnIndex = lnIndex + 1 : gsLEDU1Rgb = aFileData(lnIndex)
			lnIndex = lnIndex + 1 : gsLEDU2Rgb = aFileData(lnIndex)
			
            lnIndex = lnIndex + 1 : gsLEDD1Str = aFileData(lnIndex)
			lnIndex = lnIndex + 1 : gsLEDD2Str = aFileData(lnIndex)
			
            lnIndex = lnIndex + 1 : gsLEDD1Rgb = aFileData(lnIndex)
            lnIndex = lnIndex + 1 : gsLEDD2Rgb = aFileData(lnIndex)
			
            Return True
			
		Catch ex As System.Exception
            gf_Log_Keep(SectionName, "전광판 불러오기에 실패하였습니다." & "(원인: " & ex.Message & ")")
            Return False
		End Try
		
    End Function
	
    ''' <summary>
    ''' Sends this gate's four-line standing message to the sign on the LED port, using the
    ''' configured effect. Any exception returns False without logging, including an effect code
    ''' that CInt cannot convert.
    ''' </summary>
    Public Function gf_Display_Keep() As Boolean
		
		Try

            Dim lnShowType As Integer : lnShowType = 0
            ' CInt is applied to the helper's result, so the stored effect must reduce to a whole
            ' number. The same helper converts each colour setting before it is sent.
            lnShowType = CInt(gf_Str_StrToCode(gsLEDShowType))

            ' type 이용 안할 경우 rgb, str, time 지정
            Dim lsColor1 As String = String.Empty
            Dim lsColor2 As String = String.Empty
            Dim lsColor3 As String = String.Empty
            Dim lsColor4 As String = String.Empty

            Dim lsText1 As String = String.Empty
            Dim lsText2 As String = String.Empty
            Dim lsText3 As String = String.Empty
            Dim lsText4 As String = String.Empty

            ' gate mode 에 따라
            Select Case gsGateModeCode
                ' Modes "00" and "02" both use the A group. "01" and every other value, including
                ' an empty code, use the N group.
                Case "00" ' 입구
                    lsText1 = gsLEDA1Str
                    lsText2 = gsLEDA2Str
                    lsText3 = gsLEDA3Str
                    lsText4 = gsLEDA4Str
                    lsColor1 = gf_Str_StrToCode(gsLEDA1Rgb)
                    lsColor2 = gf_Str_StrToCode(gsLEDA2Rgb)
                    lsColor3 = gf_Str_StrToCode(gsLEDA3Rgb)
                    lsColor4 = gf_Str_StrToCode(gsLEDA4Rgb)

                Case "01" ' 출구
                    lsText1 = gsLEDN1Str
                    lsText2 = gsLEDN2Str
                    lsText3 = gsLEDN3Str
                    lsText4 = gsLEDN4Str
                    lsColor1 = gf_Str_StrToCode(gsLEDN1Rgb)
                    lsColor2 = gf_Str_StrToCode(gsLEDN2Rgb)
                    lsColor3 = gf_Str_StrToCode(gsLEDN3Rgb)
                    lsColor4 = gf_Str_StrToCode(gsLEDN4Rgb)
                Case "02" ' 양방향
                    lsText1 = gsLEDA1Str
                    lsText2 = gsLEDA2Str
                    lsText3 = gsLEDA3Str
                    lsText4 = gsLEDA4Str
                    lsColor1 = gf_Str_StrToCode(gsLEDA1Rgb)
                    lsColor2 = gf_Str_StrToCode(gsLEDA2Rgb)
                    lsColor3 = gf_Str_StrToCode(gsLEDA3Rgb)
                    lsColor4 = gf_Str_StrToCode(gsLEDA4Rgb)
                Case Else
                    lsText1 = gsLEDN1Str
                    lsText2 = gsLEDN2Str
                    lsText3 = gsLEDN3Str
                    lsText4 = gsLEDN4Str
                    lsColor1 = gf_Str_StrToCode(gsLEDN1Rgb)
                    lsColor2 = gf_Str_StrToCode(gsLEDN2Rgb)
                    lsColor3 = gf_Str_StrToCode(gsLEDN3Rgb)
                    lsColor4 = gf_Str_StrToCode(gsLEDN4Rgb)
            End Select

            ' 문자열 변환
            If lsText1 = "[현재시간]" Then
                ' Only texts 1 and 2 are checked for the "[현재시간]" marker, and only on an exact
                ' match. The marker becomes "시간" followed by the 24-hour time, for example
                ' "시간14:05:09". Texts 3 and 4 are sent as stored, even if they hold the marker.
                lsText1 = ("시간" & Format(Now, "HH:mm:ss"))
            End If
            If lsText2 = "[현재시간]" Then
                lsText2 = ("시간" & Format(Now, "HH:mm:ss"))
            End If

            ' 실제 전광판 작동
            gf_EPLSLED_TX_Keep(XCons.enmSerialList_ComPort.LED, lnShowType, lsColor1, lsText1, lsColor2, lsText2, lsColor3, lsText3, lsColor4, lsText4)

            Return True

        Catch ex As System.Exception
            Return False
        End Try
		
	End Function
	
	''' <summary>
	''' Shows a two-line message for direction "UP" or "DW" with effect type 1, then restarts the
	''' main form's DisplayTimer so that its Tick fires after the show time. Any other asMode
	''' returns False before anything is sent.
	''' </summary>
	Public Function gf_Display_Show(ByVal asMode As String) As Boolean
		
		Try
			
            Dim lnShowType As Integer : lnShowType = 0
			Dim lnShowTime As Integer : lnShowTime = 0

            ' 표시시간
            lnShowType = 1
            lnShowTime = gnLEDShowTime
			
            Dim lsColor1 As String = String.Empty
            Dim lsColor2 As String = String.Empty

			Dim lsText1 As String = String.Empty
            Dim lsText2 As String = String.Empty

            ' 출입문방향별로 출력
            Select Case asMode
                Case "UP"
                    lsText1 = gsLEDU1Str
                    lsText2 = gsLEDU2Str
                    lsColor1 = gf_Str_StrToCode(gsLEDU1Rgb)
                    lsColor2 = gf_Str_StrToCode(gsLEDU2Rgb)
                Case "DW"
                    lsText1 = gsLEDD1Str
                    lsText2 = gsLEDD2Str
                    lsColor1 = gf_Str_StrToCode(gsLEDD1Rgb)
                    lsColor2 = gf_Str_StrToCode(gsLEDD2Rgb)
                Case Else
                    Return False
            End Select
			
            ' 문자열 변환
            If lsText1 = "[현재시간]" Then
                lsText1 = ("시간" & Format(Now, "HH:mm:ss"))
            End If
            If lsText2 = "[현재시간]" Then
                lsText2 = ("시간" & Format(Now, "HH:mm:ss"))
            End If

            ' 실제 전광판 작동
            gf_EPLSLED_TX_Show(XCons.enmSerialList_ComPort.LED, lnShowType, lsColor1, lsText1, lsColor2, lsText2)

            ' 정지시간 이후 대기모드로
            With My.Forms.frmApp_Main.DisplayTimer
                ' Stopping before Interval changes makes Start count from zero again. A second
                ' Show while one is still displayed therefore extends the wait instead of ending
                ' it early.
                .Stop()
                ' Converts the show time from seconds to milliseconds, so 5 gives 5000. Zero or a
                ' negative value falls back to 8000. A value above 2147483 overflows Integer and
                ' throws after the sign has already been updated.
                .Interval = IIf(lnShowTime > 0, lnShowTime * 1000, 8000)
                .Start()
            End With

            Return True
			
        Catch ex As Exception
            Return False
        End Try
		
	End Function
	
	''' <summary>
	''' Fills a ComboBox with the effect choices. Each item is a label, then 100 spaces, then a
	''' two-digit code. The codes are not contiguous; 10, 16, 17 and others are absent. If Obj is
	''' not a ComboBox, CType throws, and the error is logged and False returned.
	''' </summary>
	Public Function gf_Display_SetShowType(ByVal Obj As Object) As Boolean
		
		Try
			
            Dim cbxObj As System.Windows.Forms.ComboBox = CType(Obj, System.Windows.Forms.ComboBox)

            cbxObj.Items.Clear()

            cbxObj.Items.Add("정지효과-없음        " & Space(100) & "01")
            cbxObj.Items.Add("정지효과-밝아지기    " & Space(100) & "02")
            cbxObj.Items.Add("정지효과-어두워지기  " & Space(100) & "03")
            cbxObj.Items.Add("정지효과-수평반사    " & Space(100) & "04")
            cbxObj.Items.Add("정지효과-수직반사    " & Space(100) & "05")
            cbxObj.Items.Add("이동효과-왼쪽        " & Space(100) & "06")
            cbxObj.Items.Add("이동효과-오른쪽      " & Space(100) & "07")
            cbxObj.Items.Add("이동효과-위로        " & Space(100) & "08")
            cbxObj.Items.Add("이동효과-아래로      " & Space(100) & "09")
            cbxObj.Items.Add("이동효과-위로아래로  " & Space(100) & "11")
            cbxObj.Items.Add("닦기효과-왼쪽        " & Space(100) & "12")
            cbxObj.Items.Add("닦기효과-오른쪽      " & Space(100) & "13")
            cbxObj.Items.Add("닦기효과-위로        " & Space(100) & "14")
            cbxObj.Items.Add("닦기효과-아래로      " & Space(100) & "15")
            cbxObj.Items.Add("블라인드-왼쪽        " & Space(100) & "18")
            cbxObj.Items.Add("블라인드-오른쪽      " & Space(100) & "19")
            cbxObj.Items.Add("블라인드-위로        " & Space(100) & "20")
            cbxObj.Items.Add("블라인드-아래로      " & Space(100) & "21")
            cbxObj.Items.Add("커튼효과-왼쪽        " & Space(100) & "24")
            cbxObj.Items.Add("커튼효과-오른쪽      " & Space(100) & "25")
            cbxObj.Items.Add("커튼효과-위로        " & Space(100) & "26")
            cbxObj.Items.Add("커튼효과-아래로      " & Space(100) & "27")
            cbxObj.Items.Add("축소효과-왼쪽        " & Space(100) & "30")
            cbxObj.Items.Add("축소효과-오른쪽      " & Space(100) & "31")
            cbxObj.Items.Add("축소효과-위로        " & Space(100) & "32")
            cbxObj.Items.Add("축소효과-아래로      " & Space(100) & "33")
            cbxObj.Items.Add("축소효과-왼쪽위로    " & Space(100) & "34")
            cbxObj.Items.Add("확대효과-왼쪽        " & Space(100) & "35")
            cbxObj.Items.Add("확대효과-오른쪽      " & Space(100) & "36")
            cbxObj.Items.Add("확대효과-위로        " & Space(100) & "37")
            cbxObj.Items.Add("확대효과-아래로      " & Space(100) & "38")
            cbxObj.Items.Add("확대효과-오른쪽아래로" & Space(100) & "39")
            cbxObj.Items.Add("회전효과-시계반대    " & Space(100) & "40")
            cbxObj.Items.Add("회전효과-시계방향    " & Space(100) & "41")
            cbxObj.Items.Add("배경효과-빨강색      " & Space(100) & "44")
            cbxObj.Items.Add("배경효과-초록색      " & Space(100) & "45")
            cbxObj.Items.Add("배경효과-파랑색      " & Space(100) & "46")
            cbxObj.Items.Add("배경효과-하얀색      " & Space(100) & "47")
            cbxObj.Items.Add("글자효과-빨강색      " & Space(100) & "49")
            cbxObj.Items.Add("글자효과-초록색      " & Space(100) & "50")
            cbxObj.Items.Add("글자효과-파랑색      " & Space(100) & "51")
            cbxObj.Items.Add("글자효과-하얀색      " & Space(100) & "52")


            ' Index 0 is the "01" item, the no-effect choice.
            cbxObj.SelectedIndex = 0


            Return True

        Catch ex As Exception

            gf_Log_Keep(SectionName, "전광판 표출 타입 속성 설정에 실패하였습니다." & "(원인: " & ex.Message & ")")

            Return False

        End Try
		
	End Function
	
	''' <summary>
	''' Offers whole seconds from 1 to 100 as text and selects "1", so Show's multiply-by-1000 stays
	''' well inside Integer for any value picked here. The failure log reuses the show-type message
	''' text.
	''' </summary>
	Public Function gf_Display_SetShowTime(ByVal Obj As Object) As Boolean
		
		Try
			
			Dim lnIndex As Integer
            Dim cbxObj As System.Windows.Forms.ComboBox = CType(Obj, System.Windows.Forms.ComboBox)

            cbxObj.Items.Clear()

            For lnIndex = 1 To 100
                cbxObj.Items.Add(CStr(lnIndex))
            Next

            cbxObj.SelectedIndex = 0

            cbxObj = Nothing
			
			Return True

        Catch ex As Exception

            gf_Log_Keep(SectionName, "전광판 표출 타입 속성 설정에 실패하였습니다." & "(원인: " & ex.Message & ")")
			
            Return False
			
		End Try
		
	End Function
	
    ''' <summary>
    ''' Fills a ComboBox with ready-made phrases. Of the two bracketed markers, Keep and Show
    ''' replace only "[현재시간]"; "[차량번호]" reaches the sign unchanged from this module.
    ''' </summary>
    Public Function gf_Display_SetStr(ByVal Obj As Object) As Boolean

        Try

            Dim cbxObj As System.Windows.Forms.ComboBox = CType(Obj, System.Windows.Forms.ComboBox)

            cbxObj.Items.Clear()

            cbxObj.Items.Add("[현재시간]")
            cbxObj.Items.Add("[차량번호]")
            cbxObj.Items.Add(" 어서오세요 ")
            cbxObj.Items.Add(" 환영합니다 ")
            cbxObj.Items.Add(" 죄송합니다 ")
            cbxObj.Items.Add(" 서행하세요 ")
            cbxObj.Items.Add(" 주의하세요 ")
            cbxObj.Items.Add("안녕히가세요")
            cbxObj.Items.Add("안전거리유지")
            cbxObj.Items.Add("유지바랍니다")
            cbxObj.Items.Add(" 3미터 간격 ")
            cbxObj.Items.Add("3미터 간격을")
            cbxObj.Items.Add("3미터후진 후")
            cbxObj.Items.Add("재진입하세요")
            cbxObj.Items.Add("재진출하세요")
            cbxObj.Items.Add(" 진입하세요 ")
            cbxObj.Items.Add(" 진출하세요 ")
            cbxObj.Items.Add(" 차단기열림 ")
            cbxObj.Items.Add(" 차단기닫힘 ")
            cbxObj.Items.Add("차단기개폐중")
            cbxObj.Items.Add("차단기여는중")
            cbxObj.Items.Add("차단기닫는중")
            cbxObj.Items.Add("차단기작동중")
            cbxObj.Items.Add("입구폐쇄상태")
            cbxObj.Items.Add("출구폐쇄상태")
            cbxObj.Items.Add("일반차량")
            cbxObj.Items.Add("방문차량")
            cbxObj.Items.Add("고객차량")
            cbxObj.Items.Add("귀빈차량")
            cbxObj.Items.Add("판불차량")
            cbxObj.Items.Add("정기차량")
            cbxObj.Items.Add("등록차량")
            cbxObj.Items.Add("제한차량")

            cbxObj.SelectedIndex = 0

            Return True

        Catch ex As Exception

            gf_Log_Keep(SectionName, "전광판 표출 타입 속성 설정에 실패하였습니다." & "(원인: " & ex.Message & ")")

            Return False

        End Try

    End Function

    ''' <summary>
    ''' Offers three colours with codes 01 to 03, laid out like the effect list as label, padding
    ''' and code, and selects the first.
    ''' </summary>
    Public Function gf_Display_SetRgb(ByVal Obj As Object) As Boolean

        Try

            Dim cbxObj As System.Windows.Forms.ComboBox = CType(Obj, System.Windows.Forms.ComboBox)

            cbxObj.Items.Clear()

            cbxObj.Items.Add("빨간색" & Space(100) & "01")
            cbxObj.Items.Add("초록색" & Space(100) & "02")
            cbxObj.Items.Add("노란색" & Space(100) & "03")

            cbxObj.SelectedIndex = 0

            Return True

        Catch ex As Exception

            gf_Log_Keep(SectionName, "전광판 표출 타입 속성 설정에 실패하였습니다." & "(원인: " & ex.Message & ")")

            Return False

        End Try

    End Function
	
End Module
