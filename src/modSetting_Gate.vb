''' <summary>
''' Holds the gate settings as public strings shared with the rest of the program, persists them to
''' Ini\GATE.ini one value per line, and fills ComboBox controls with the choices for each setting.
''' gf_Gate_Create clears every field through gf_Gate_Init and then reads the file through
''' gf_Gate_Load, while gf_Gate_Dispose only clears. gf_Gate_Save and gf_Gate_Load rely on the same
''' fixed line order, so a field moved in one must be moved identically in the other. Every public
''' function catches its own exceptions, logs a message under SectionName and returns False rather
''' than throwing.
''' </summary>
Module modSetting_Gate
    ''' <summary>
    ''' Section tag passed to gf_Log_Keep so this module's log lines can be told apart from other
    ''' modules'.
    ''' </summary>
    Dim SectionName As String = "SETTING_GATE"

    Public gsLocationCode As String = String.Empty
    Public gsLocationName As String = String.Empty
    Public gsTerminalCode As String = String.Empty
    Public gsTerminalName As String = String.Empty
    ''' <summary>
    ''' gsDeviceCode and gsDeviceName are cleared by gf_Gate_Init but neither written by
    ''' gf_Gate_Save nor read by gf_Gate_Load, so after gf_Gate_Create they stay empty until other
    ''' code assigns them.
    ''' </summary>
    Public gsDeviceCode As String = String.Empty
    Public gsDeviceName As String = String.Empty
    Public gsLookCode As String = String.Empty
    Public gsLookName As String = String.Empty
    Public gsGateCode As String = String.Empty
    Public gsGateName As String = String.Empty
    Public gsGateTypeCode As String = String.Empty
    Public gsGateTypeName As String = String.Empty
    Public gsGateModeCode As String = String.Empty
    Public gsGateModeName As String = String.Empty
    Public gsGateOpenCode As String = String.Empty
    Public gsGateOpenName As String = String.Empty
    Public gsGateDownCode As String = String.Empty
    Public gsGateDownName As String = String.Empty
    Public gsRestrictPass1 As String = String.Empty
    Public gsRestrictPass2 As String = String.Empty
    Public gsRestrictTime1 As String = String.Empty
    Public gsRestrictTime2 As String = String.Empty
    Public gsRestrictSTime1 As String = String.Empty
    Public gsRestrictETime1 As String = String.Empty
    Public gsRestrictSTime2 As String = String.Empty
    Public gsRestrictETime2 As String = String.Empty
    Public gsAutoPassFailed As String = String.Empty
    Public gsAutoPassRetail As String = String.Empty
    Public gsAutoPassTime1 As String = String.Empty
    Public gsAutoPassTime2 As String = String.Empty
    Public gsAutoPassSTime1 As String = String.Empty
    Public gsAutoPassETime1 As String = String.Empty
    Public gsAutoPassSTime2 As String = String.Empty
    Public gsAutoPassETime2 As String = String.Empty

    ''' <summary>
    ''' Resets all 34 fields to empty strings, including the two device fields that the file does
    ''' not carry.
    ''' </summary>
    Public Function gf_Gate_Init() As Boolean
        Try
            gsLocationCode = String.Empty
            gsLocationName = String.Empty
            gsTerminalCode = String.Empty
            gsTerminalName = String.Empty
            gsDeviceCode = String.Empty
            gsDeviceName = String.Empty
            gsLookCode = String.Empty
            gsLookName = String.Empty
            gsGateCode = String.Empty
            gsGateName = String.Empty
            gsGateTypeCode = String.Empty
            gsGateTypeName = String.Empty
            gsGateModeCode = String.Empty
            gsGateModeName = String.Empty
            gsGateOpenCode = String.Empty
            gsGateOpenName = String.Empty
            gsGateDownCode = String.Empty
            gsGateDownName = String.Empty
            gsRestrictPass1 = String.Empty
            gsRestrictPass2 = String.Empty
            gsRestrictTime1 = String.Empty
            gsRestrictTime2 = String.Empty
            gsRestrictSTime1 = String.Empty
            gsRestrictETime1 = String.Empty
            gsRestrictSTime2 = String.Empty
            gsRestrictETime2 = String.Empty
            gsAutoPassFailed = String.Empty
            gsAutoPassRetail = String.Empty
            gsAutoPassTime1 = String.Empty
            gsAutoPassTime2 = String.Empty
            gsAutoPassSTime1 = String.Empty
            gsAutoPassETime1 = String.Empty
            gsAutoPassSTime2 = String.Empty
            gsAutoPassETime2 = String.Empty

            gf_Log_Keep(SectionName, "게이트 초기화에 성공하였습니다.")
            Return True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "게이트 초기화에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Clearing before loading means fields the file fails to reach stay empty instead of keeping
    ''' earlier values. gf_Gate_Load catches its own errors and its Boolean result is discarded
    ''' here, so this returns True and logs success even when the file is missing; the load failure
    ''' shows up only as its own log line.
    ''' </summary>
    Public Function gf_Gate_Create() As Boolean
        Try
            gf_Gate_Init()
            gf_Gate_Load()

            gf_Log_Keep(SectionName, "게이트 생성에 성공하였습니다.")
            Return True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "게이트 생성에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Teardown is only a reset of the shared fields; no file is written, so changes are lost
    ''' unless gf_Gate_Save ran first.
    ''' </summary>
    Public Function gf_Gate_Dispose() As Boolean
        Try
            gf_Gate_Init()

            gf_Log_Keep(SectionName, "게이트 소멸에 성공하였습니다.")
            Return True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "게이트 소멸에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes 32 values, one per line, in the exact order gf_Gate_Load reads them back: location,
    ''' terminal and look pairs, the five gate code/name pairs, then the eight restrict and eight
    ''' auto-pass values.
    ''' </summary>
    Public Function gf_Gate_Save() As Boolean
        Dim lsPath As String = String.Empty
        Dim lsFold As String = String.Empty
        Dim lsFile As String = String.Empty
        Dim liIndex As Integer = 0
        Dim ltWriter As IO.StreamWriter = Nothing
        Dim larrData As New ArrayList

        Try
            ' The path is plain concatenation, so gsAppPath must already end with a backslash and
            ' the Ini folder must exist; otherwise the StreamWriter constructor throws and the
            ' function returns False.
            lsFold = gsAppPath & "Ini\"
            lsFile = "GATE.ini"

            lsPath = lsFold & lsFile '### File Name ###
            larrData.Add(gsLocationCode)
            larrData.Add(gsLocationName)
            larrData.Add(gsTerminalCode)
            larrData.Add(gsTerminalName)
            larrData.Add(gsLookCode)
            larrData.Add(gsLookName)
            larrData.Add(gsGateCode)
            larrData.Add(gsGateName)
            larrData.Add(gsGateTypeCode)
            larrData.Add(gsGateTypeName)
            larrData.Add(gsGateModeCode)
            larrData.Add(gsGateModeName)
            larrData.Add(gsGateOpenCode)
            larrData.Add(gsGateOpenName)
            larrData.Add(gsGateDownCode)
            larrData.Add(gsGateDownName)
            larrData.Add(gsRestrictPass1)
            larrData.Add(gsRestrictPass2)
            larrData.Add(gsRestrictTime1)
            larrData.Add(gsRestrictTime2)
            larrData.Add(gsRestrictSTime1)
            larrData.Add(gsRestrictETime1)
            larrData.Add(gsRestrictSTime2)
            larrData.Add(gsRestrictETime2)
            larrData.Add(gsAutoPassFailed)
            larrData.Add(gsAutoPassRetail)
            larrData.Add(gsAutoPassTime1)
            larrData.Add(gsAutoPassTime2)
            larrData.Add(gsAutoPassSTime1)
            larrData.Add(gsAutoPassETime1)
            larrData.Add(gsAutoPassSTime2)
            larrData.Add(gsAutoPassETime2)

            ' This StreamWriter overload replaces any existing GATE.ini instead of appending, so
            ' after a successful save the file holds exactly the current 32 values; a field set to
            ' Nothing is written as an empty line.
            ltWriter = New IO.StreamWriter(lsPath)

            For liIndex = 0 To larrData.Count - 1
                ltWriter.WriteLine(larrData(liIndex))
            Next

            ltWriter.Close()
            ltWriter = Nothing

            gf_Log_Keep(SectionName, "게이트 저장에 성공하였습니다.")
            Return True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "게이트 저장에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads GATE.ini into a list and assigns its lines to the fields by position without checking
    ''' the line count first, so the outcome depends on how many lines the file has.
    ''' </summary>
    Public Function gf_Gate_Load() As Boolean
        Dim lsPath As String = String.Empty
        Dim lsFold As String = String.Empty
        Dim lsFile As String = String.Empty
        Dim lsLine As String = String.Empty
        Dim liIndex As Integer = -1
        Dim ltReader As IO.StreamReader = Nothing
        Dim larrData As New ArrayList

        Try
            lsFold = gsAppPath & "Ini\"
            lsFile = "GATE.ini"

            lsPath = lsFold & lsFile '### File Name ###

            ' A missing file or folder makes this constructor throw, which lands in the catch
            ' block before any field is touched.
            ltReader = New IO.StreamReader(lsPath)

            ' The loop also adds the Nothing returned at end of file, so the list holds one entry
            ' more than the file has lines; a 32-line file gives 33 entries with index 32 left
            ' unused.
            Do
                lsLine = ltReader.ReadLine()
                larrData.Add(lsLine)
            Loop Until lsLine Is Nothing

            ltReader.Close()
            ltReader = Nothing

            ' Starting at -1 lets each statement below increment before reading, so the first
            ' field takes index 0 and the last takes index 31.
            liIndex = -1

            ' With fewer than 32 lines the assignments stop part way: a 30-line file gives entries
            ' 0 to 29 plus Nothing at 30, so gsAutoPassSTime2 becomes Nothing and reading index 31
            ' for gsAutoPassETime2 throws, returning False with the earlier fields already
            ' overwritten. Lines beyond the 32nd are ignored.
            liIndex += 1 : gsLocationCode = larrData(liIndex)
            liIndex += 1 : gsLocationName = larrData(liIndex)
            liIndex += 1 : gsTerminalCode = larrData(liIndex)
            liIndex += 1 : gsTerminalName = larrData(liIndex)
            liIndex += 1 : gsLookCode = larrData(liIndex)
            liIndex += 1 : gsLookName = larrData(liIndex)
            liIndex += 1 : gsGateCode = larrData(liIndex)
            liIndex += 1 : gsGateName = larrData(liIndex)
            liIndex += 1 : gsGateTypeCode = larrData(liIndex)
            liIndex += 1 : gsGateTypeName = larrData(liIndex)
            liIndex += 1 : gsGateModeCode = larrData(liIndex)
            liIndex += 1 : gsGateModeName = larrData(liIndex)
            liIndex += 1 : gsGateOpenCode = larrData(liIndex)
            liIndex += 1 : gsGateOpenName = larrData(liIndex)
            liIndex += 1 : gsGateDownCode = larrData(liIndex)
            liIndex += 1 : gsGateDownName = larrData(liIndex)
            liIndex += 1 : gsRestrictPass1 = larrData(liIndex)
            liIndex += 1 : gsRestrictPass2 = larrData(liIndex)
            liIndex += 1 : gsRestrictTime1 = larrData(liIndex)
            liIndex += 1 : gsRestrictTime2 = larrData(liIndex)
            liIndex += 1 : gsRestrictSTime1 = larrData(liIndex)
            liIndex += 1 : gsRestrictETime1 = larrData(liIndex)
            liIndex += 1 : gsRestrictSTime2 = larrData(liIndex)
            liIndex += 1 : gsRestrictETime2 = larrData(liIndex)
            liIndex += 1 : gsAutoPassFailed = larrData(liIndex)
            liIndex += 1 : gsAutoPassRetail = larrData(liIndex)
            liIndex += 1 : gsAutoPassTime1 = larrData(liIndex)
            liIndex += 1 : gsAutoPassTime2 = larrData(liIndex)
            liIndex += 1 : gsAutoPassSTime1 = larrData(liIndex)
            liIndex += 1 : gsAutoPassETime1 = larrData(liIndex)
            liIndex += 1 : gsAutoPassSTime2 = larrData(liIndex)
            liIndex += 1 : gsAutoPassETime2 = larrData(liIndex)

            Return True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "게이트 불러오기에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Fills the passed control with the fixed choices 001 to 009 and selects the first; the
    ''' argument is typed Object, so anything other than a ComboBox fails the CType cast and the
    ''' function returns False.
    ''' </summary>
    Public Function gf_Gate_SetLocation(ByVal Obj As Object) As Boolean
        Try
            Dim liIndex As Integer
            Dim ltObj As ComboBox

            ltObj = CType(Obj, ComboBox)
            ltObj.Items.Clear()

            For liIndex = 1 To 9
                ' The "000" format zero-pads to three digits, so 7 becomes 007.
                ltObj.Items.Add(Format(liIndex, "000"))
            Next

            ' Setting SelectedIndex raises the control's SelectedIndexChanged event, so any
            ' handler attached to it runs before this function returns.
            ltObj.SelectedIndex = 0

            ltObj = Nothing

            Return True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "주차장 번호 속성 설정에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same nine three-digit choices as the location list; only the logged message differs.
    ''' </summary>
    Public Function gf_Gate_SetTerminal(ByVal Obj As Object) As Boolean
        Try
            Dim liIndex As Integer
            Dim ltObj As ComboBox

            ltObj = CType(Obj, ComboBox)
            ltObj.Items.Clear()

            For liIndex = 1 To 9
                ltObj.Items.Add(Format(liIndex, "000"))
            Next

            ltObj.SelectedIndex = 0

            ltObj = Nothing

            Return True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "단말기 번호 속성 설정에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Lists the non-empty entries of gsCodeDevices in array order, so blank slots leave no gaps in
    ''' the list.
    ''' </summary>
    Public Function gf_Gate_SetTerminalType(ByVal Obj As Object) As Boolean
        Try
            Dim liIndex As Integer
            Dim ltObj As ComboBox

            ltObj = CType(Obj, ComboBox)
            ltObj.Items.Clear()

            For liIndex = 0 To UBound(gsCodeDevices)
                ' Len returns 0 for both an empty string and Nothing, so unset array slots are
                ' skipped as well.
                If Len(gsCodeDevices(liIndex)) > 0 Then ltObj.Items.Add(gsCodeDevices(liIndex))
            Next

            ' If every entry was skipped the list is empty and selecting index 0 throws
            ' ArgumentOutOfRangeException, so the function returns False; the same holds for the
            ' other array-driven lists below.
            ltObj.SelectedIndex = 0

            ltObj = Nothing

            Return True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "단말기 타입 속성 설정에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Unlike the location and gate lists this one starts at zero, giving ten two-digit choices 00
    ''' to 09.
    ''' </summary>
    Public Function gf_Gate_SetLookID(ByVal Obj As Object) As Boolean
        Try
            Dim liIndex As Integer
            Dim ltObj As ComboBox

            ltObj = CType(Obj, ComboBox)
            ltObj.Items.Clear()

            For liIndex = 0 To 9
                ltObj.Items.Add(Format(liIndex, "00"))
            Next

            ltObj.SelectedIndex = 0

            ltObj = Nothing

            Return True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "전후방 번호 속성 설정에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Offers the two fixed labels 전방 and 후방, front then rear, with front selected.
    ''' </summary>
    Public Function gf_Gate_SetLookName(ByVal Obj As Object) As Boolean
        Try
            Dim ltObj As ComboBox

            ltObj = CType(Obj, ComboBox)
            ltObj.Items.Clear()

            ltObj.Items.Add("전방")
            ltObj.Items.Add("후방")

            ltObj.SelectedIndex = 0

            Return True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "전후방 명칭 속성 설정에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Two-digit gate numbers 01 to 09; there is no 00 choice here.
    ''' </summary>
    Public Function gf_Gate_SetGate(ByVal Obj As Object) As Boolean
        Try
            Dim liIndex As Integer
            Dim ltObj As ComboBox

            ltObj = CType(Obj, ComboBox)
            ltObj.Items.Clear()

            For liIndex = 1 To 9
                ltObj.Items.Add(Format(liIndex, "00"))
            Next

            ltObj.SelectedIndex = 0

            ltObj = Nothing

            Return True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "게이트 번호 속성 설정에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Only indices 0 to 2 of gsCodeGateType are examined whatever the array's size; an array with
    ''' fewer than three elements makes the index throw and the function return False.
    ''' </summary>
    Public Function gf_Gate_SetGateType(ByVal Obj As Object) As Boolean
        Try
            Dim liIndex As Integer
            Dim ltObj As ComboBox

            ltObj = CType(Obj, ComboBox)
            ltObj.Items.Clear()

            For liIndex = 0 To 2
                If Len(gsCodeGateType(liIndex)) > 0 Then ltObj.Items.Add(gsCodeGateType(liIndex))
            Next

            ltObj.SelectedIndex = 0

            ltObj = Nothing

            Return True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "게이트 타입 속성 설정에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Walks the whole of gsCodeGateMode, skipping empty entries, so the choices follow that
    ''' array's order.
    ''' </summary>
    Public Function gf_Gate_SetGateMode(ByVal Obj As Object) As Boolean
        Try
            Dim liIndex As Integer
            Dim ltObj As ComboBox

            ltObj = CType(Obj, ComboBox)
            ltObj.Items.Clear()

            For liIndex = 0 To UBound(gsCodeGateMode)
                If Len(gsCodeGateMode(liIndex)) > 0 Then ltObj.Items.Add(gsCodeGateMode(liIndex))
            Next

            ltObj.SelectedIndex = 0

            ltObj = Nothing

            Return True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "게이트 모드 속성 설정에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same pattern as the gate mode list, driven by gsCodeGateOpen.
    ''' </summary>
    Public Function gf_Gate_SetGateOpen(ByVal Obj As Object) As Boolean
        Try
            Dim liIndex As Integer
            Dim ltObj As ComboBox

            ltObj = CType(Obj, ComboBox)
            ltObj.Items.Clear()

            For liIndex = 0 To UBound(gsCodeGateOpen)
                If Len(gsCodeGateOpen(liIndex)) > 0 Then ltObj.Items.Add(gsCodeGateOpen(liIndex))
            Next

            ltObj.SelectedIndex = 0

            ltObj = Nothing

            Return True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "게이트 열림 속성 설정에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same pattern again, driven by gsCodeGateDown.
    ''' </summary>
    Public Function gf_Gate_SetGateDown(ByVal Obj As Object) As Boolean
        Try
            Dim liIndex As Integer
            Dim ltObj As ComboBox

            ltObj = CType(Obj, ComboBox)
            ltObj.Items.Clear()

            For liIndex = 0 To UBound(gsCodeGateDown)
                If Len(gsCodeGateDown(liIndex)) > 0 Then ltObj.Items.Add(gsCodeGateDown(liIndex))
            Next

            ltObj.SelectedIndex = 0

            ltObj = Nothing

            Return True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "게이트 닫힘 속성 설정에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try
    End Function
End Module
