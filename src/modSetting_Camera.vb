' Holds the one shared camera object and twelve month tables of gain, exposure and time-window
' settings, and stores both as plain text files with one value per line under the Ini folder of
' gsAppPath. gf_Camera_Create builds CameraPort and loads CAMERA.ini and LUMA_1 to LUMA_12.ini,
' and the save functions write those files back in the same fixed order that the loaders read by
' position. gf_Camera_LumaAuto averages pixel brightness from the image at CameraPort.FilePath
' into CameraPort.Luma. From that value, gf_Camera_AutoRaw steps gain and exposure, or
' gf_Camera_ManualRaw picks a brightness band and then the current time window from this month's
' table. The remaining functions fill form controls with fixed choices or reflect CameraStatus.
' Errors raised inside each public function's Try block are logged through gf_Log_Keep and
' returned as False.
Imports System.IO

Module modSetting_Camera

    '----------------------------------------------------------------
    ' Program Subject
    '----------------------------------------------------------------
    Private SectionName As String = "SETTING_CAMERA"
    ''' <summary>
    ''' Shared camera object, Nothing until gf_Camera_Create assigns it. Most functions below
    ''' dereference it, so Create has to run before them.
    ''' </summary>
    Public CameraPort As clsCamera


    ' Kind Type Declare
    '----------------------------------------------------------------
    Structure TYPE_GAIN_LIST
        ''' <summary>
        ''' Ten gain values per month. gf_Camera_ManualRaw reads 1 to 5 for brightness bands 1 and 3
        ''' and reads 6 to 10 for bands 2 and 4, each paired by number with one of the five time
        ''' windows.
        ''' </summary>
        Public GainRaw1 As Integer
        Public GainRaw2 As Integer
        Public GainRaw3 As Integer
        Public GainRaw4 As Integer
        Public GainRaw5 As Integer
        Public GainRaw6 As Integer
        Public GainRaw7 As Integer
        Public GainRaw8 As Integer
        Public GainRaw9 As Integer
        Public GainRaw10 As Integer
        ''' <summary>
        ''' Exposure values paired by number with the gain fields. gf_Camera_ManualRaw reads numbers
        ''' 6 to 10 only for band 2 and reads 1 to 5 for bands 1, 3 and 4.
        ''' </summary>
        Public ExposureTimeAbs1 As Integer
        Public ExposureTimeAbs2 As Integer
        Public ExposureTimeAbs3 As Integer
        Public ExposureTimeAbs4 As Integer
        Public ExposureTimeAbs5 As Integer
        Public ExposureTimeAbs6 As Integer
        Public ExposureTimeAbs7 As Integer
        Public ExposureTimeAbs8 As Integer
        Public ExposureTimeAbs9 As Integer
        Public ExposureTimeAbs10 As Integer
        Public ExposureTimeRaw1 As Integer
        Public ExposureTimeRaw2 As Integer
        Public ExposureTimeRaw3 As Integer
        Public ExposureTimeRaw4 As Integer
        Public ExposureTimeRaw5 As Integer
        Public ExposureTimeRaw6 As Integer
        Public ExposureTimeRaw7 As Integer
        Public ExposureTimeRaw8 As Integer
        Public ExposureTimeRaw9 As Integer
        Public ExposureTimeRaw10 As Integer
        ''' <summary>
        ''' Start and end times of the five windows, kept as text. f_Camera_ManualRawTime compares
        ''' them as integers with the colons stripped and then appends them to a date for parsing.
        ''' </summary>
        Public GainSTime1 As String
        Public GainSTime2 As String
        Public GainSTime3 As String
        Public GainSTime4 As String
        Public GainSTime5 As String
        Public GainETime1 As String
        Public GainETime2 As String
        Public GainETime3 As String
        Public GainETime4 As String
        Public GainETime5 As String
    End Structure
    ''' <summary>
    ''' Thirteen elements, 0 to 12. gf_Camera_Create fills elements 1 to 12 from LUMA_1 to
    ''' LUMA_12.ini, and gf_Camera_ManualRaw indexes the array by the current month number, so
    ''' element 0 is never loaded by this module.
    ''' </summary>
    Public T_GAIN_LIST(12) As TYPE_GAIN_LIST


    ' Create Setting of General Control Information
    '----------------------------------------------------------------
    Public Function gf_Camera_Create() As Boolean

        Try
            ' A new object is assigned on every call. Any earlier CameraPort is not stopped or
            ' closed here; that is done by gf_Camera_Dispose.
            CameraPort = New clsCamera

            CameraPort.Index = 1 ' Camera Class Index of Constructor Setting
            CameraPort.TxtBox = frmApp_Main.txtCamera

            ' The return values of the loaders are ignored, so an absent or short file is logged
            ' inside them and Create still reports success. CAMERA.ini is read first so that
            ' CameraPort holds its saved values before the month tables load.
            gf_Camera_Load()
            ' Each month file loads independently. A failure in one file leaves that element
            ' unchanged from the failing line onward, which means zeros and Nothing strings on
            ' first run, and the remaining months still load.
            gf_Camera_LumaLoad(1)
            gf_Camera_LumaLoad(2)
            gf_Camera_LumaLoad(3)
            gf_Camera_LumaLoad(4)
            gf_Camera_LumaLoad(5)
            gf_Camera_LumaLoad(6)
            gf_Camera_LumaLoad(7)
            gf_Camera_LumaLoad(8)
            gf_Camera_LumaLoad(9)
            gf_Camera_LumaLoad(10)
            gf_Camera_LumaLoad(11)
            gf_Camera_LumaLoad(12)

            gf_Log_Keep(SectionName, "카메라 생성에 성공하였습니다.")
            Return True

        Catch ex As Exception
            ' The load calls catch their own errors, so this handler only sees failures from the
            ' construction or from the two property assignments.
            gf_Log_Keep(SectionName, "카메라 생성에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False

        End Try

    End Function


    ' Dispose Setting of General Control Information
    '----------------------------------------------------------------
    Public Function gf_Camera_Dispose() As Boolean

        Try
            ' Only an open camera is stopped and closed, with the trigger stopped before the
            ' close. A Nothing CameraPort raises NullReferenceException here, which is logged as a
            ' failure.
            If CameraPort.CameraStatus = True Then
                CameraPort.CameraTriggerStop()
                CameraPort.CameraClose()
            End If

            gf_Log_Keep(SectionName, "카메라 소멸에 성공하였습니다.")
            Return True

        Catch ex As Exception
            gf_Log_Keep(SectionName, "카메라 소멸에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False

        End Try

    End Function


    ' Save Setting of General Control Information
    '----------------------------------------------------------------
    Public Function gf_Camera_Save() As Boolean

        Dim f_WriteLine As String = String.Empty
        Dim f_Path As String = String.Empty
        Dim f_Name As String = String.Empty
        Dim f_Index As Integer = 0

        Dim List As New ArrayList

        Try
            ' The path is built by plain concatenation, so gsAppPath has to end with a separator
            ' for the file to land inside its Ini folder.
            f_Path = gsAppPath & "Ini\"
            f_Name = "CAMERA.ini"
            f_WriteLine = f_Path & f_Name

            ' Nine values go to nine lines in the fixed order that gf_Camera_Load reads back by
            ' position. Inserting or reordering an entry here shifts every later position there.
            With CameraPort                                   ' 저장할 값을 돌리면서 넣어주는 문
                List.Add(.CameraCode)
                List.Add(.SerialCode)
                List.Add(CStr(.GainMode))                        ' Camera Gain Mode
                List.Add(CStr(.GainTime))                        ' Camera Gain Time
                List.Add(CStr(.GainRaw))
                List.Add(CStr(.ExposureTimeAbs))
                List.Add(CStr(.ExposureTimeRaw))
                List.Add(CStr(.LumaMin))
                List.Add(CStr(.LumaMax))
            End With

            ' StreamWriter creates the file or fully overwrites it. If the Ini folder does not
            ' exist, the constructor raises DirectoryNotFoundException and the Catch logs it.
            Dim SW As New StreamWriter(f_WriteLine) ' 해당 정보의 데이터를 파일로 경로 왼 StreamWriter 해당 경로상에 파일로 간주
            ' A Nothing CameraCode or SerialCode is written as an empty line, so the later values
            ' keep their positions.
            For f_Index = 0 To List.Count - 1
                SW.WriteLine(List(f_Index)) ' 파일로 전환된 객채에 값 입력
            Next
            SW.Close()

            gf_Log_Keep(SectionName, "카메라 저장에 성공하였습니다.")
            Return True

        Catch ex As Exception
            gf_Log_Keep(SectionName, "카메라 저장에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False

        End Try

    End Function


    ' Load Setting of General Control Information
    '----------------------------------------------------------------
    Public Function gf_Camera_Load() As Boolean

        Dim f_ReadLine As String = String.Empty
        Dim f_Path As String = String.Empty
        Dim f_Name As String = String.Empty
        Dim f_Index As Integer = -1

        Dim List As New ArrayList

        Try
            f_Path = gsAppPath & "Ini\"
            f_Name = "CAMERA.ini"
            f_ReadLine = f_Path & f_Name

            ' When CAMERA.ini does not exist the constructor raises FileNotFoundException. The
            ' Catch logs it, and CameraPort keeps whatever values it already had.
            Dim SR As New StreamReader(f_ReadLine)

            ' The loop adds the final Nothing from ReadLine as well, so List holds one more item
            ' than the file has lines. A nine-line file gives ten items, numbered 0 to 9.
            Do
                f_ReadLine = SR.ReadLine
                List.Add(f_ReadLine)
            Loop Until f_ReadLine Is Nothing

            SR.Close()

            ' Gain and exposure go into locals first because they are copied to CameraPort only
            ' under the GainMode check below.
            Dim f_GainRaw As Integer = 0
            Dim f_ExposeTimeRaw As Integer = 0
            Dim f_ExposeTimeAbs As Integer = 0

            With CameraPort
                ' Starting at -1 and incrementing before every read makes the first read position
                ' 0.
                f_Index = -1
                f_Index = f_Index + 1
                ' Every field is read by fixed position. A file of exactly eight lines does not
                ' fail: position 8 is the trailing Nothing, and CInt(Nothing) gives LumaMax 0.
                ' Shorter files raise ArgumentOutOfRangeException partway through, and non-numeric
                ' numeric lines raise InvalidCastException. In both cases the fields assigned
                ' before the failure keep their new values.
                .CameraCode = CStr(List.Item(f_Index))         ' 0번째에 저장된 데이터를 호출 List.ltem(n)에서 n의 값을 변환 하면 다른 순서의 숫자를 호출.
                f_Index = f_Index + 1
                .SerialCode = CStr(List.Item(f_Index))         ' 배열이기 때문에 0부터 시작해서 순차적으로 값이 증가하기 때문에 여기서 설정을 잘못하면 다른 데이터가 호출 될 수 있다. 
                f_Index = f_Index + 1                          ' 값을 추가할때는 List.ltem( ) 저장 할 때는 List.add로 추가로 값을 추가를 해주어야 한다. 이때는 List에서 맨 마지막 칸에 위치하게 되며 맨 마지막 칸의 숫자 값에 추가로 들어갔다가 리스트가 순차적으로 증가하기 때문에 저장과 불러오기를 
                .GainMode = CInt(List.Item(f_Index))           ' 맨 뒤에다가 하거나 중간에 위치시키고자 한다면 그 다음 첫번째 칸부터 맨 마지막 칸까지 숫자의 순서가 변경되기 때문에 불러오기를 다시 조절해 주어야 한다.
                f_Index = f_Index + 1
                .GainTime = CInt(List.Item(f_Index))
                f_Index = f_Index + 1
                ' Positions 5 and 6 hold ExposureTimeAbs and ExposureTimeRaw as written by
                ' gf_Camera_Save. Positions 0 to 8 must stay in step with the List.Add order there.
                f_GainRaw = CInt(List.Item(f_Index))
                f_Index = f_Index + 1
                f_ExposeTimeAbs = CInt(List.Item(f_Index))
                f_Index = f_Index + 1
                f_ExposeTimeRaw = CInt(List.Item(f_Index))
                f_Index = f_Index + 1
                .LumaMin = CInt(List.Item(f_Index))
                f_Index = f_Index + 1
                .LumaMax = CInt(List.Item(f_Index))
                ' The saved gain and exposure are applied only when GainMode is 3. In any other
                ' mode CameraPort keeps its current values, but those three lines are still read
                ' and still have to be numeric.
                If .GainMode = 3 Then
                    .GainRaw = f_GainRaw
                    .ExposureTimeAbs = f_ExposeTimeAbs
                    .ExposureTimeRaw = f_ExposeTimeRaw
                End If

            End With

            Return True

        Catch ex As Exception
            gf_Log_Keep(SectionName, "카메라 불러오기에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False

        End Try

    End Function

    ' Setting Save Luma (Hanwha Built-In Camera)
    Public Function gf_Camera_LumaSave(Index As Integer) As Boolean


        Dim f_WriteLine As String = String.Empty
        Dim f_Path As String = String.Empty
        Dim f_Name As String = String.Empty
        Dim f_Index As Integer = 0

        Dim List As New ArrayList

        Try
            f_Path = gsAppPath & "Ini\"
            ' Index selects both the file and the table element, so LUMA_5.ini pairs with
            ' T_GAIN_LIST(5). An Index outside 0 to 12 raises IndexOutOfRangeException at the With
            ' below, and the Catch logs it.
            f_Name = "LUMA_" & Index.ToString() & ".ini"
            f_WriteLine = f_Path & f_Name


            ' Forty lines are written in structure order: ten gains, ten absolute exposures, ten
            ' raw exposures, five start times and five end times. gf_Camera_LumaLoad reads them
            ' back by these exact positions.
            With T_GAIN_LIST(Index)                               ' 저장할 값을 돌리면서 넣어주는 문
                List.Add(CStr(.GainRaw1))                         ' GainRaw 값
                List.Add(CStr(.GainRaw2))                         ' GainRaw 값
                List.Add(CStr(.GainRaw3))                         ' GainRaw 값
                List.Add(CStr(.GainRaw4))                         ' GainRaw 값
                List.Add(CStr(.GainRaw5))                         ' GainRaw 값
                List.Add(CStr(.GainRaw6))                         ' GainRaw 값
                List.Add(CStr(.GainRaw7))                         ' GainRaw 값
                List.Add(CStr(.GainRaw8))                         ' GainRaw 값
                List.Add(CStr(.GainRaw9))                         ' GainRaw 값
                List.Add(CStr(.GainRaw10))                        ' GainRaw 값
                List.Add(CStr(.ExposureTimeAbs1))                 ' ExposureTime 값
                List.Add(CStr(.ExposureTimeAbs2))                 ' ExposureTime 값
                List.Add(CStr(.ExposureTimeAbs3))                 ' ExposureTime 값
                List.Add(CStr(.ExposureTimeAbs4))                 ' ExposureTime 값
                List.Add(CStr(.ExposureTimeAbs5))                 ' ExposureTime 값
                List.Add(CStr(.ExposureTimeAbs6))                 ' ExposureTime 값
                List.Add(CStr(.ExposureTimeAbs7))                 ' ExposureTime 값
                List.Add(CStr(.ExposureTimeAbs8))                 ' ExposureTime 값
                List.Add(CStr(.ExposureTimeAbs9))                 ' ExposureTime 값
                List.Add(CStr(.ExposureTimeAbs10))                ' ExposureTime 값
                List.Add(CStr(.ExposureTimeRaw1))                 ' ExposureTime 값
                List.Add(CStr(.ExposureTimeRaw2))                 ' ExposureTime 값
                List.Add(CStr(.ExposureTimeRaw3))                 ' ExposureTime 값
                List.Add(CStr(.ExposureTimeRaw4))                 ' ExposureTime 값
                List.Add(CStr(.ExposureTimeRaw5))                 ' ExposureTime 값
                List.Add(CStr(.ExposureTimeRaw6))                 ' ExposureTime 값
                List.Add(CStr(.ExposureTimeRaw7))                 ' ExposureTime 값
                List.Add(CStr(.ExposureTimeRaw8))                 ' ExposureTime 값
                List.Add(CStr(.ExposureTimeRaw9))                 ' ExposureTime 값
                List.Add(CStr(.ExposureTimeRaw10))                ' ExposureTime 값
                ' Time strings that are Nothing, as in a never-loaded element, are written as
                ' empty lines. gf_Camera_LumaLoad reads them back as empty strings.
                List.Add(.GainSTime1)                             ' GainStime 값
                List.Add(.GainSTime2)                             ' GainStime 값
                List.Add(.GainSTime3)                             ' GainStime 값
                List.Add(.GainSTime4)                             ' GainStime 값
                List.Add(.GainSTime5)                             ' GainStime 값
                List.Add(.GainETime1)                             ' GainEtime 값
                List.Add(.GainETime2)                             ' GainEtime 값
                List.Add(.GainETime3)                             ' GainEtime 값
                List.Add(.GainETime4)                             ' GainEtime 값
                List.Add(.GainETime5)                             ' GainEtime 값
            End With

            ' Overwrites this month's file completely. The writer is closed only after all forty
            ' lines are written.
            Dim SW As New StreamWriter(f_WriteLine) ' 해당 정보의 데이터를 파일로 경로 왼 StreamWriter 해당 경로상에 파일로 간주
            For f_Index = 0 To List.Count - 1
                SW.WriteLine(List(f_Index)) ' 파일로 전환된 객채에 값 입력
            Next
            SW.Close()

            gf_Log_Keep(SectionName, "카메라 조도 저장에 성공하였습니다.")
            Return True

        Catch ex As Exception
            gf_Log_Keep(SectionName, "카메라 조도 저장에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False

        End Try

    End Function

    ' Setting Load Luma (Hanwha Built-In Camera)
    Public Function gf_Camera_LumaLoad(Index As Integer) As Boolean

        Dim f_ReadLine As String = String.Empty
        Dim f_Path As String = String.Empty
        Dim f_Name As String = String.Empty
        Dim f_Index As Integer = -1

        Dim List As New ArrayList

        Try
            f_Path = gsAppPath & "Ini\"
            f_Name = "LUMA_" & Index.ToString() & ".ini"
            f_ReadLine = f_Path & f_Name

            ' When the month file does not exist the constructor raises. The Catch logs it, and
            ' the element keeps its previous values.
            Dim SR As New StreamReader(f_ReadLine)

            ' This is the same read loop as in gf_Camera_Load, so List ends with an extra Nothing
            ' item: forty lines give forty-one items.
            Do
                f_ReadLine = SR.ReadLine
                List.Add(f_ReadLine)
            Loop Until f_ReadLine Is Nothing

            SR.Close()

            ' Fields are filled from position 0 upward. If a short file or a non-numeric gain or
            ' exposure line stops the load, the earlier fields of this element are updated and the
            ' later ones are not. A file of exactly thirty-nine lines does not fail, because
            ' position 39 is the trailing Nothing, which leaves GainETime5 without text.
            With T_GAIN_LIST(Index)

                f_Index = -1
                f_Index = f_Index + 1
                .GainRaw1 = CInt(List.Item(f_Index))                        ' GainRaw 값
                f_Index = f_Index + 1
                .GainRaw2 = CInt(List.Item(f_Index))                        ' GainRaw 값
                f_Index = f_Index + 1
                .GainRaw3 = CInt(List.Item(f_Index))                        ' GainRaw 값
                f_Index = f_Index + 1
                .GainRaw4 = CInt(List.Item(f_Index))                        ' GainRaw 값
                f_Index = f_Index + 1
                .GainRaw5 = CInt(List.Item(f_Index))                        ' GainRaw 값
                f_Index = f_Index + 1
                .GainRaw6 = CInt(List.Item(f_Index))                        ' GainRaw 값
                f_Index = f_Index + 1
                .GainRaw7 = CInt(List.Item(f_Index))                        ' GainRaw 값
                f_Index = f_Index + 1
                .GainRaw8 = CInt(List.Item(f_Index))                        ' GainRaw 값
                f_Index = f_Index + 1
                .GainRaw9 = CInt(List.Item(f_Index))                        ' GainRaw 값
                f_Index = f_Index + 1
                .GainRaw10 = CInt(List.Item(f_Index))                       ' GainRaw 값
                f_Index = f_Index + 1
                .ExposureTimeAbs1 = CInt(List.Item(f_Index))                ' ExposeTimeAbs 값
                f_Index = f_Index + 1
                .ExposureTimeAbs2 = CInt(List.Item(f_Index))                ' ExposeTimeAbs 값
                f_Index = f_Index + 1
                .ExposureTimeAbs3 = CInt(List.Item(f_Index))                ' ExposeTimeAbs 값
                f_Index = f_Index + 1
                .ExposureTimeAbs4 = CInt(List.Item(f_Index))                ' ExposeTimeAbs 값
                f_Index = f_Index + 1
                .ExposureTimeAbs5 = CInt(List.Item(f_Index))                ' ExposeTimeAbs 값
                f_Index = f_Index + 1
                .ExposureTimeAbs6 = CInt(List.Item(f_Index))                ' ExposeTimeAbs 값
                f_Index = f_Index + 1
                .ExposureTimeAbs7 = CInt(List.Item(f_Index))                ' ExposeTimeAbs 값
                f_Index = f_Index + 1
                .ExposureTimeAbs8 = CInt(List.Item(f_Index))                ' ExposeTimeAbs 값
                f_Index = f_Index + 1
                .ExposureTimeAbs9 = CInt(List.Item(f_Index))                ' ExposeTimeAbs 값
                f_Index = f_Index + 1
                .ExposureTimeAbs10 = CInt(List.Item(f_Index))               ' ExposeTimeAbs 값
                f_Index = f_Index + 1
                .ExposureTimeRaw1 = CInt(List.Item(f_Index))                ' ExposeTimeRaw 값
                f_Index = f_Index + 1
                .ExposureTimeRaw2 = CInt(List.Item(f_Index))                ' ExposeTimeRaw 값
                f_Index = f_Index + 1
                .ExposureTimeRaw3 = CInt(List.Item(f_Index))                ' ExposeTimeRaw 값
                f_Index = f_Index + 1
                .ExposureTimeRaw4 = CInt(List.Item(f_Index))                ' ExposeTimeRaw 값
                f_Index = f_Index + 1
                .ExposureTimeRaw5 = CInt(List.Item(f_Index))                ' ExposeTimeRaw 값
                f_Index = f_Index + 1
                .ExposureTimeRaw6 = CInt(List.Item(f_Index))                ' ExposeTimeRaw 값
                f_Index = f_Index + 1
                .ExposureTimeRaw7 = CInt(List.Item(f_Index))                ' ExposeTimeRaw 값
                f_Index = f_Index + 1
                .ExposureTimeRaw8 = CInt(List.Item(f_Index))                ' ExposeTimeRaw 값
                f_Index = f_Index + 1
                .ExposureTimeRaw9 = CInt(List.Item(f_Index))                ' ExposeTimeRaw 값
                f_Index = f_Index + 1
                .ExposureTimeRaw10 = CInt(List.Item(f_Index))               ' ExposeTimeRaw 값
                f_Index = f_Index + 1
                ' Time strings are stored as read, without any check. They are only parsed later,
                ' by f_Camera_ManualRawTime.
                .GainSTime1 = CStr(List.Item(f_Index))                      ' GainSTime 값
                f_Index = f_Index + 1
                .GainSTime2 = CStr(List.Item(f_Index))                      ' GainSTime 값
                f_Index = f_Index + 1
                .GainSTime3 = CStr(List.Item(f_Index))                      ' GainSTime 값
                f_Index = f_Index + 1
                .GainSTime4 = CStr(List.Item(f_Index))                      ' GainSTime 값
                f_Index = f_Index + 1
                .GainSTime5 = CStr(List.Item(f_Index))                      ' GainSTime 값
                f_Index = f_Index + 1
                .GainETime1 = CStr(List.Item(f_Index))                      ' GainETime 값
                f_Index = f_Index + 1
                .GainETime2 = CStr(List.Item(f_Index))                      ' GainETime 값
                f_Index = f_Index + 1
                .GainETime3 = CStr(List.Item(f_Index))                      ' GainETime 값
                f_Index = f_Index + 1
                .GainETime4 = CStr(List.Item(f_Index))                      ' GainETime 값
                f_Index = f_Index + 1
                .GainETime5 = CStr(List.Item(f_Index))                      ' GainETime 값

            End With

            Return True

        Catch ex As Exception
            gf_Log_Keep(SectionName, "카메라 조도 불러오기에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False

        End Try

    End Function

    ' Auto Luma
    Public Function gf_Camera_LumaAuto() As Boolean

        ' This read happens before the Try, so a Nothing CameraPort raises to the caller instead
        ' of being logged.
        Dim sPath As String = CameraPort.FilePath
        Dim Luma As Long
        Dim srcImage As Image = Nothing
        Dim srcBitmap As Bitmap = Nothing

        Try

            ' In Visual Basic, Len of Nothing is 0, so both an unset path and an empty path return
            ' False before anything is logged.
            If Len(sPath) < 1 Then Return False
            gf_Log_Keep(SectionName, "카메라 자동 밝기 측정을 실행하였습니다.")

            ' Image.FromFile keeps the file open until srcImage is disposed. The pixels are read
            ' from the srcBitmap copy.
            srcImage = Image.FromFile(sPath)

            srcBitmap = New Bitmap(srcImage)

            ' Lock the bitmap's bits.  
            Dim rect As New Rectangle(0, 0, srcBitmap.Width, srcBitmap.Height)
            ' LockBits is asked for Format24bppRgb, so GDI+ returns three bytes per pixel whatever
            ' the bitmap's own format is.
            Dim bmpData As System.Drawing.Imaging.BitmapData =
            srcBitmap.LockBits(rect, System.Drawing.Imaging.ImageLockMode.ReadWrite,
            System.Drawing.Imaging.PixelFormat.Format24bppRgb)

            ' Get the address of the first line.
            Dim ptr As IntPtr = bmpData.Scan0

            ' Declare an array to hold the bytes of the bitmap.
            Dim bytes As Integer = bmpData.Stride * srcBitmap.Height
            ' Stride is the row length in bytes, padded to a multiple of four. A 101-pixel row
            ' holds 303 bytes of colour and has a Stride of 304.
            Dim rgbValues(0 To bytes) As Byte

            ' Copy the RGB values into the array.
            System.Runtime.InteropServices.Marshal.Copy(ptr, rgbValues, 0, bytes)
            ' The bytes are copied out before UnlockBits, so the loops below read only rgbValues.
            ' The Stride value read from bmpData stays valid after unlocking.
            srcBitmap.UnlockBits(bmpData)


            Dim iW As Integer = 0
            Dim Y As Integer = 0
            Dim R1, G1, B1 As Integer
            Dim LumaSum As Long = 0
            Dim LumaTmp As Integer = 0
            Dim nTemp_Size As Integer = 0
            ' The bounds of grPlateArea are used directly as pixel coordinates and are inclusive
            ' at both ends. An area reaching past the image makes the byte index run beyond
            ' rgbValues, and the resulting IndexOutOfRangeException ends in the Catch.
            Dim Top As Integer = grPlateArea.Top
            Dim Bottom As Integer = grPlateArea.Bottom
            Dim Left As Integer = grPlateArea.Left
            Dim Right As Integer = grPlateArea.Right

            ' An all-zero area means no region is set, so the whole frame is averaged. For a 640
            ' by 480 image that covers rows 0 to 479 and columns 0 to 639.
            If Top = 0 And Bottom = 0 And Left = 0 And Right = 0 Then
                Top = 0
                Bottom = srcBitmap.Height - 1
                Left = 0
                Right = srcBitmap.Width - 1
            End If

            ' Each row starts at Stride times Y rather than at Width times 3 times Y, so the
            ' padding bytes at the end of every row are skipped.
            For Y = Top To Bottom
                nTemp_Size = bmpData.Stride * Y
                For iW = Left To Right

                    ' A 24-bit pixel is stored blue, green, red.
                    B1 = rgbValues(nTemp_Size + iW * 3 + 0)
                    G1 = rgbValues(nTemp_Size + iW * 3 + 1)
                    R1 = rgbValues(nTemp_Size + iW * 3 + 2)
                    ' Weighted sum of red, green and blue. Red 100, green 150, blue 200 give
                    ' 30 + 88.5 + 22 = 140.5, which CInt rounds to even, so 140.
                    LumaTmp = CInt((R1 * 0.3 + G1 * 0.59 + B1 * 0.11))
                    ' Each LumaTmp is at most 255 because the weights add up to 1.0. The Long sum
                    ' avoids the overflow an Integer would hit above about 8.4 million full-white
                    ' pixels.
                    LumaSum = LumaSum + LumaTmp
                Next
            Next
            ' The "/" is floating point and CLng rounds the result. The bounds are inclusive, so
            ' for Top 100, Bottom 200, Left 50, Right 350 the sum is divided by the 101 * 301
            ' pixels summed.
            Luma = CLng(LumaSum / ((Math.Abs((Bottom - Top)) + 1) * (Math.Abs((Right - Left)) + 1)))
            ' gf_Camera_AutoRaw and gf_Camera_ManualRaw compare this value with LumaMin and
            ' LumaMax, so the measurement has to run before either of them.
            CameraPort.Luma = CInt(Luma)


            ' Disposing srcImage releases the file that Image.FromFile held open.
            srcImage.Dispose()
            srcBitmap.Dispose()

            gf_Log_Keep(SectionName, "카메라 자동 밝기 측정을 종료하였습니다.")
            Return True


        Catch ex As Exception
            ' Unlike the other handlers, which log ex.Message, ex.ToString also puts the exception
            ' type and the stack trace in the log.
            gf_Log_Keep(SectionName, "카메라 자동 밝기 측정에 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
            ' The null-conditional calls dispose whichever images were created before the failure
            ' and skip those that are still Nothing.
            srcImage?.Dispose()
            srcBitmap?.Dispose()
            Return False
        End Try

    End Function

    ' Auto Raw (Hanwha Built-In Camera) GainRaw,ExposeTime Setting
    Public Function gf_Camera_AutoRaw() As Boolean

        Dim f_Update As Boolean = False

        ' The function works on local copies and writes CameraPort only at the end, and only when
        ' the gain or the raw exposure differs. These reads sit outside the Try, so a Nothing
        ' CameraPort raises to the caller.
        Dim f_Luma As Integer = CameraPort.Luma
        Dim f_LumaMin As Integer = CameraPort.LumaMin
        Dim f_LumaMax As Integer = CameraPort.LumaMax
        Dim f_GainRaw As Integer = CameraPort.GainRaw
        Dim f_ExposeTimeAbs As Integer = CameraPort.ExposureTimeAbs
        Dim f_ExposeTimeRaw As Integer = CameraPort.ExposureTimeRaw


        Try

            gf_Log_Keep(SectionName, "카메라 자동 밝기 설정을 실행하였습니다.")

            ' Any raw exposure outside 2000 to 3000 resets both exposure values to 2000 before
            ' stepping. A value strictly between them, such as 2500, is kept, but no step branch
            ' below matches it, so only the band mapping applies to it.
            Select Case f_ExposeTimeRaw

                Case 2000 To 3000

                Case Else
                    f_ExposeTimeAbs = 2000
                    f_ExposeTimeRaw = 2000

            End Select

            ' When the image is too dark at 2000, gain rises by 100 up to a ceiling of 800, and
            ' exposure moves to 3000 only once gain is already 800. Example: gain 750 becomes 850
            ' and is clamped to 800, and the next dark call switches exposure to 3000.
            If f_Luma < f_LumaMin Then ' Luma가 기준 밝기보다 낮다면

                Select Case f_ExposeTimeRaw
                    Case 2000
                        If f_GainRaw = 800 Then
                            f_GainRaw = 800
                            f_ExposeTimeAbs = 3000
                            f_ExposeTimeRaw = 3000
                        Else
                            f_GainRaw = f_GainRaw + 100
                            If f_GainRaw > 800 Then
                                f_GainRaw = 800
                            End If
                        End If

                    ' At 3000, gain keeps rising to the 800 ceiling. Exposure never goes above
                    ' 3000.
                    Case 3000
                        If f_GainRaw = 800 Then
                        Else
                            f_GainRaw = f_GainRaw + 100
                            If f_GainRaw > 800 Then
                                f_GainRaw = 800
                            End If
                        End If

                End Select

            End If

            ' The too-bright case mirrors the dark one: gain falls by 100 to a floor of 100, and
            ' at 3000 a gain already at 100 drops exposure back to 2000. Both checks run in
            ' sequence, so if LumaMin is above LumaMax one call can step up and then down.
            If f_Luma > f_LumaMax Then ' Luma가 기준 밝기보다 높다면

                Select Case f_ExposeTimeRaw
                    Case 2000
                        If f_GainRaw = 100 Then

                        Else
                            f_GainRaw = f_GainRaw - 100
                            If f_GainRaw < 100 Then
                                f_GainRaw = 100
                            End If
                        End If

                    Case 3000
                        If f_GainRaw = 100 Then
                            f_GainRaw = 100
                            f_ExposeTimeAbs = 2000
                            f_ExposeTimeRaw = 2000
                        Else
                            f_GainRaw = f_GainRaw - 100
                            If f_GainRaw < 100 Then
                                f_GainRaw = 100
                            End If
                        End If
                End Select
            End If

            ' A run that ends at 3000 with a gain of 100 to 700 on the 100 grid is folded back to
            ' 2000 with gain one step higher. Example: dark at 3000 with gain 500 steps to 600,
            ' and this block then makes it 700 at 2000. Only gain 800 or an off-grid gain keeps
            ' 3000.
            If f_ExposeTimeRaw = 3000 Then
                Select Case f_GainRaw

                    Case 700
                        f_GainRaw = 800
                        f_ExposeTimeAbs = 2000
                        f_ExposeTimeRaw = 2000
                    Case 600
                        f_GainRaw = 700
                        f_ExposeTimeAbs = 2000
                        f_ExposeTimeRaw = 2000
                    Case 500
                        f_GainRaw = 600
                        f_ExposeTimeAbs = 2000
                        f_ExposeTimeRaw = 2000
                    Case 400
                        f_GainRaw = 500
                        f_ExposeTimeAbs = 2000
                        f_ExposeTimeRaw = 2000
                    Case 300
                        f_GainRaw = 400
                        f_ExposeTimeAbs = 2000
                        f_ExposeTimeRaw = 2000
                    Case 200
                        f_GainRaw = 300
                        f_ExposeTimeAbs = 2000
                        f_ExposeTimeRaw = 2000
                    Case 100
                        f_GainRaw = 200
                        f_ExposeTimeAbs = 2000
                        f_ExposeTimeRaw = 2000
                End Select
            End If

            ' The final gain sets the band that gf_Camera_ManualRaw starts from on its next call.
            ' A gain outside the four ranges, such as 250 or 0, leaves Weather unchanged.
            Select Case f_GainRaw
                Case 100 To 200
                    CameraPort.Weather = 3
                Case 300 To 400
                    CameraPort.Weather = 1
                Case 500 To 600
                    CameraPort.Weather = 2
                Case 700 To 800
                    CameraPort.Weather = 4
            End Select


            ' ExposureTimeAbs is written here but not compared. The return value tells the caller
            ' whether the gain or the raw exposure of CameraPort changed.
            If (CameraPort.GainRaw <> f_GainRaw) Or (CameraPort.ExposureTimeRaw <> f_ExposeTimeRaw) Then
                CameraPort.GainRaw = f_GainRaw
                CameraPort.ExposureTimeAbs = f_ExposeTimeAbs
                CameraPort.ExposureTimeRaw = f_ExposeTimeRaw
                f_Update = True
            Else
                f_Update = False
            End If

            gf_Log_Keep(SectionName, "카메라 자동 밝기 설정을 종료하였습니다.")
            Return f_Update

        Catch ex As Exception
            gf_Log_Keep(SectionName, "카메라 자동 밝기 설정에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False

        End Try

    End Function

    ' Manual Raw (Hanwha Built-In Camera) GainRaw,ExposeTime Setting
    Public Function gf_Camera_ManualRaw() As Boolean

        Dim f_Update As Boolean = False

        ' Format with "MM" gives 01 to 12, which CInt turns into 1 to 12. That number picks the
        ' T_GAIN_LIST element filled from the matching LUMA_n.ini file.
        Dim nSNTime As Integer = CInt(Microsoft.VisualBasic.Format(Now, "MM"))
        ' Like the other CameraPort reads here, this runs before the Try, so a Nothing CameraPort
        ' raises to the caller instead of being logged.
        Dim nWeather As Integer = CameraPort.Weather
        Dim nLuma As Integer = CameraPort.Luma
        Dim nLumaMin As Integer = CameraPort.LumaMin
        Dim nLumaMax As Integer = CameraPort.LumaMax

        Dim nDay1GainRaw As Integer = 0
        Dim nDay2GainRaw As Integer = 0
        Dim nDay3GainRaw As Integer = 0
        Dim nDay4GainRaw As Integer = 0
        Dim nDay5GainRaw As Integer = 0

        Dim nDay1ExposeAbs As Integer = 0
        Dim nDay2ExposeAbs As Integer = 0
        Dim nDay3ExposeAbs As Integer = 0
        Dim nDay4ExposeAbs As Integer = 0
        Dim nDay5ExposeAbs As Integer = 0

        Dim nDay1ExposeRaw As Integer = 0
        Dim nDay2ExposeRaw As Integer = 0
        Dim nDay3ExposeRaw As Integer = 0
        Dim nDay4ExposeRaw As Integer = 0
        Dim nDay5ExposeRaw As Integer = 0

        Dim sDay1STime As String = String.Empty
        Dim sDay2STime As String = String.Empty
        Dim sDay3STime As String = String.Empty
        Dim sDay4STime As String = String.Empty
        Dim sDay5STime As String = String.Empty
        Dim sDay1ETime As String = String.Empty
        Dim sDay2ETime As String = String.Empty
        Dim sDay3ETime As String = String.Empty
        Dim sDay4ETime As String = String.Empty
        Dim sDay5ETime As String = String.Empty

        Try

            gf_Log_Keep(SectionName, "카메라 수동 밝기 설정을 실행하였습니다.")

            CameraPort.Season = nSNTime

            ' Moves the band one step per call. Too dark follows the chain 3 to 1 to 2 to 4, and
            ' too bright follows 4 to 2 to 1 to 3; band 4 has no dark step and band 3 no bright
            ' step. Example: band 1 below LumaMin becomes 2. A Weather outside 1 to 4, such as 0,
            ' is left alone.
            Select Case nWeather ' 현재 카메라 타입
                Case 1
                    If nLuma < nLumaMin Then nWeather = 2
                    If nLuma > nLumaMax Then nWeather = 3
                Case 2
                    If nLuma < nLumaMin Then nWeather = 4
                    If nLuma > nLumaMax Then nWeather = 1
                Case 3
                    If nLuma < nLumaMin Then nWeather = 1
                    If nLuma > nLumaMax Then
                    End If
                Case 4
                    If nLuma > nLumaMax Then nWeather = 2
            End Select

            ' The new band is stored before the table lookup, so the next call steps from it.
            CameraPort.Weather = nWeather

            ' Band 1 uses columns 1 to 5 as stored and band 2 columns 6 to 10. Band 3 lowers gains
            ' 1 to 5 by 100, and band 4 raises gains 6 to 10 by 100 and uses exposures 1 to 5. The
            ' offsets are not clamped, so GainRaw6 of 600 gives 700 in band 4 and a stored 100
            ' gives 0 in band 3. Any other band leaves every gain and exposure at 0.
            Select Case nWeather

                Case 1
                    nDay1GainRaw = T_GAIN_LIST(nSNTime).GainRaw1
                    nDay2GainRaw = T_GAIN_LIST(nSNTime).GainRaw2
                    nDay3GainRaw = T_GAIN_LIST(nSNTime).GainRaw3
                    nDay4GainRaw = T_GAIN_LIST(nSNTime).GainRaw4
                    nDay5GainRaw = T_GAIN_LIST(nSNTime).GainRaw5
                    nDay1ExposeAbs = T_GAIN_LIST(nSNTime).ExposureTimeAbs1
                    nDay2ExposeAbs = T_GAIN_LIST(nSNTime).ExposureTimeAbs2
                    nDay3ExposeAbs = T_GAIN_LIST(nSNTime).ExposureTimeAbs3
                    nDay4ExposeAbs = T_GAIN_LIST(nSNTime).ExposureTimeAbs4
                    nDay5ExposeAbs = T_GAIN_LIST(nSNTime).ExposureTimeAbs5
                    nDay1ExposeRaw = T_GAIN_LIST(nSNTime).ExposureTimeRaw1
                    nDay2ExposeRaw = T_GAIN_LIST(nSNTime).ExposureTimeRaw2
                    nDay3ExposeRaw = T_GAIN_LIST(nSNTime).ExposureTimeRaw3
                    nDay4ExposeRaw = T_GAIN_LIST(nSNTime).ExposureTimeRaw4
                    nDay5ExposeRaw = T_GAIN_LIST(nSNTime).ExposureTimeRaw5

                Case 2
                    nDay1GainRaw = T_GAIN_LIST(nSNTime).GainRaw6
                    nDay2GainRaw = T_GAIN_LIST(nSNTime).GainRaw7
                    nDay3GainRaw = T_GAIN_LIST(nSNTime).GainRaw8
                    nDay4GainRaw = T_GAIN_LIST(nSNTime).GainRaw9
                    nDay5GainRaw = T_GAIN_LIST(nSNTime).GainRaw10
                    nDay1ExposeAbs = T_GAIN_LIST(nSNTime).ExposureTimeAbs6
                    nDay2ExposeAbs = T_GAIN_LIST(nSNTime).ExposureTimeAbs7
                    nDay3ExposeAbs = T_GAIN_LIST(nSNTime).ExposureTimeAbs8
                    nDay4ExposeAbs = T_GAIN_LIST(nSNTime).ExposureTimeAbs9
                    nDay5ExposeAbs = T_GAIN_LIST(nSNTime).ExposureTimeAbs10
                    nDay1ExposeRaw = T_GAIN_LIST(nSNTime).ExposureTimeRaw6
                    nDay2ExposeRaw = T_GAIN_LIST(nSNTime).ExposureTimeRaw7
                    nDay3ExposeRaw = T_GAIN_LIST(nSNTime).ExposureTimeRaw8
                    nDay4ExposeRaw = T_GAIN_LIST(nSNTime).ExposureTimeRaw9
                    nDay5ExposeRaw = T_GAIN_LIST(nSNTime).ExposureTimeRaw10

                Case 3
                    nDay1GainRaw = T_GAIN_LIST(nSNTime).GainRaw1 - 100
                    nDay2GainRaw = T_GAIN_LIST(nSNTime).GainRaw2 - 100
                    nDay3GainRaw = T_GAIN_LIST(nSNTime).GainRaw3 - 100
                    nDay4GainRaw = T_GAIN_LIST(nSNTime).GainRaw4 - 100
                    nDay5GainRaw = T_GAIN_LIST(nSNTime).GainRaw5 - 100
                    nDay1ExposeAbs = T_GAIN_LIST(nSNTime).ExposureTimeAbs1
                    nDay2ExposeAbs = T_GAIN_LIST(nSNTime).ExposureTimeAbs2
                    nDay3ExposeAbs = T_GAIN_LIST(nSNTime).ExposureTimeAbs3
                    nDay4ExposeAbs = T_GAIN_LIST(nSNTime).ExposureTimeAbs4
                    nDay5ExposeAbs = T_GAIN_LIST(nSNTime).ExposureTimeAbs5
                    nDay1ExposeRaw = T_GAIN_LIST(nSNTime).ExposureTimeRaw1
                    nDay2ExposeRaw = T_GAIN_LIST(nSNTime).ExposureTimeRaw2
                    nDay3ExposeRaw = T_GAIN_LIST(nSNTime).ExposureTimeRaw3
                    nDay4ExposeRaw = T_GAIN_LIST(nSNTime).ExposureTimeRaw4
                    nDay5ExposeRaw = T_GAIN_LIST(nSNTime).ExposureTimeRaw5

                Case 4
                    nDay1GainRaw = T_GAIN_LIST(nSNTime).GainRaw6 + 100
                    nDay2GainRaw = T_GAIN_LIST(nSNTime).GainRaw7 + 100
                    nDay3GainRaw = T_GAIN_LIST(nSNTime).GainRaw8 + 100
                    nDay4GainRaw = T_GAIN_LIST(nSNTime).GainRaw9 + 100
                    nDay5GainRaw = T_GAIN_LIST(nSNTime).GainRaw10 + 100
                    nDay1ExposeAbs = T_GAIN_LIST(nSNTime).ExposureTimeAbs1
                    nDay2ExposeAbs = T_GAIN_LIST(nSNTime).ExposureTimeAbs2
                    nDay3ExposeAbs = T_GAIN_LIST(nSNTime).ExposureTimeAbs3
                    nDay4ExposeAbs = T_GAIN_LIST(nSNTime).ExposureTimeAbs4
                    nDay5ExposeAbs = T_GAIN_LIST(nSNTime).ExposureTimeAbs5
                    nDay1ExposeRaw = T_GAIN_LIST(nSNTime).ExposureTimeRaw1
                    nDay2ExposeRaw = T_GAIN_LIST(nSNTime).ExposureTimeRaw2
                    nDay3ExposeRaw = T_GAIN_LIST(nSNTime).ExposureTimeRaw3
                    nDay4ExposeRaw = T_GAIN_LIST(nSNTime).ExposureTimeRaw4
                    nDay5ExposeRaw = T_GAIN_LIST(nSNTime).ExposureTimeRaw5

            End Select

            ' 시간 입력
            sDay1STime = T_GAIN_LIST(nSNTime).GainSTime1
            ' The times come from this month's element whatever the band, so all four bands share
            ' the same five windows.
            sDay2STime = T_GAIN_LIST(nSNTime).GainSTime2
            sDay3STime = T_GAIN_LIST(nSNTime).GainSTime3
            sDay4STime = T_GAIN_LIST(nSNTime).GainSTime4
            sDay5STime = T_GAIN_LIST(nSNTime).GainSTime5
            sDay1ETime = T_GAIN_LIST(nSNTime).GainETime1
            sDay2ETime = T_GAIN_LIST(nSNTime).GainETime2
            sDay3ETime = T_GAIN_LIST(nSNTime).GainETime3
            sDay4ETime = T_GAIN_LIST(nSNTime).GainETime4
            sDay5ETime = T_GAIN_LIST(nSNTime).GainETime5

            ' 시간내 정보로 설정
            If f_Camera_ManualRawTime(nDay1GainRaw, nDay1ExposeAbs, nDay1ExposeRaw, sDay1STime, sDay1ETime) = True Then
                ' This branch is reached for the first window, trying 1 to 5 in order, that both
                ' contains the current time and changes CameraPort. A window that matches but
                ' already equals CameraPort returns False, so the chain goes on and an overlapping
                ' later window can still overwrite.
                f_Update = True

            ElseIf f_Camera_ManualRawTime(nDay2GainRaw, nDay2ExposeAbs, nDay2ExposeRaw, sDay2STime, sDay2ETime) = True Then
                f_Update = True

            ElseIf f_Camera_ManualRawTime(nDay3GainRaw, nDay3ExposeAbs, nDay3ExposeRaw, sDay3STime, sDay3ETime) = True Then
                f_Update = True

            ElseIf f_Camera_ManualRawTime(nDay4GainRaw, nDay4ExposeAbs, nDay4ExposeRaw, sDay4STime, sDay4ETime) = True Then
                f_Update = True

            ElseIf f_Camera_ManualRawTime(nDay5GainRaw, nDay5ExposeAbs, nDay5ExposeRaw, sDay5STime, sDay5ETime) = True Then
                f_Update = True

            End If

            gf_Log_Keep(SectionName, "카메라 수동 밝기 설정을 종료하였습니다.")
            ' Returns True only when one window changed CameraPort. If no window matches the
            ' clock, or nothing changed, it returns False.
            Return f_Update

        Catch ex As Exception
            gf_Log_Keep(SectionName, "카메라 수동 밝기 설정에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Writes the given gain and exposure to CameraPort when the local time lies strictly inside
    ''' the window from asSTime to asETime and the values differ, and returns True only in that
    ''' case. Parsing errors are swallowed and returned as False without logging.
    ''' </summary>
    Private Function f_Camera_ManualRawTime(ByVal nGainRaw As Integer, ByVal nExposureTimeAbs As Integer, ByVal nExposureTimeRaw As Integer, _
                            ByVal asSTime As String, ByVal asETime As String) As Boolean

        Dim f_Update As Boolean = False

        Dim dtStartTime As DateTime = Now
        Dim dtEndTime As DateTime = Now
        Dim dtCurrentTime As DateTime = Now

        Try
            ' The bounds are compared as integers after the colons are removed, so both strings
            ' need the same layout. For example, 08:00:00 and 17:30:00 compare as 80000 and
            ' 173000, which gives a window entirely within today.
            If gf_Str_StrToInteger(Replace(asSTime, ":", "")) < gf_Str_StrToInteger(Replace(asETime, ":", "")) Then
                ' Convert.ToDateTime parses the date followed by the time text using the current
                ' culture. An unparsable time raises, and the Catch returns False.
                dtStartTime = Convert.ToDateTime(Microsoft.VisualBasic.Format(Now, "yyyy-MM-dd") & Space(1) & asSTime)
                dtEndTime = Convert.ToDateTime(Microsoft.VisualBasic.Format(Now, "yyyy-MM-dd") & Space(1) & asETime)
            ElseIf gf_Str_StrToInteger(Replace(asSTime, ":", "")) = gf_Str_StrToInteger(Replace(asETime, ":", "")) Then
                ' When start and end are equal, the window runs from today's start time to the
                ' same time tomorrow, a full 24 hours.
                dtStartTime = Convert.ToDateTime(Microsoft.VisualBasic.Format(Now, "yyyy-MM-dd") & Space(1) & asSTime)
                dtEndTime = Convert.ToDateTime(Microsoft.VisualBasic.Format(DateAdd("d", 1, Now), "yyyy-MM-dd") & Space(1) & asETime)
            Else
                ' Start above end means the window crosses midnight. The start is compared with
                ' the clock as HHmmss: for 22:00:00 to 06:00:00 at 23:00 the window becomes today
                ' 22:00 to tomorrow 06:00, and at 01:00 it becomes yesterday 22:00 to today 06:00.
                If gf_Str_StrToInteger(Replace(asSTime, ":", "")) <= gf_Str_StrToInteger(Microsoft.VisualBasic.Format(Now, "HHmmss")) Then
                    dtStartTime = Convert.ToDateTime(Microsoft.VisualBasic.Format(Now, "yyyy-MM-dd") & Space(1) & asSTime)
                    dtEndTime = Convert.ToDateTime(Microsoft.VisualBasic.Format(DateAdd("d", 1, Now), "yyyy-MM-dd") & Space(1) & asETime)
                Else
                    dtStartTime = Convert.ToDateTime(Microsoft.VisualBasic.Format(DateAdd("d", -1, Now), "yyyy-MM-dd") & Space(1) & asSTime)
                    dtEndTime = Convert.ToDateTime(Microsoft.VisualBasic.Format(Now, "yyyy-MM-dd") & Space(1) & asETime)
                End If
            End If
            ' Both bounds are exclusive, so at exactly the start or the end time the window does
            ' not match.
            If dtCurrentTime > dtStartTime And dtCurrentTime < dtEndTime Then
                ' As in gf_Camera_AutoRaw, ExposureTimeAbs is written along with the other values
                ' but is not part of the comparison.
                If (CameraPort.GainRaw <> nGainRaw) Or (CameraPort.ExposureTimeRaw <> nExposureTimeRaw) Then
                    CameraPort.GainRaw = nGainRaw
                    CameraPort.ExposureTimeAbs = nExposureTimeAbs
                    CameraPort.ExposureTimeRaw = nExposureTimeRaw
                    f_Update = True
                End If
            End If
            Return f_Update
        Catch ex As Exception
            Return False
        End Try

    End Function

    ' Setting Image of Camera CameraPort
    Public Function gf_Camera_SetLamp(ByVal Obj As Object) As Boolean

        Try
            ' A Nothing CameraPort, or an Obj that is not a PictureBox, raises here and is logged
            ' as a failure.
            Dim Status As Boolean = CameraPort.CameraStatus()
            Dim PicBox As PictureBox = CType(Obj, PictureBox)


            ' The lamp images are taken from picIco4 and picIco1 on the main form, so those
            ' picture boxes have to hold the images to show.
            If Status = True Then
                PicBox.Image = frmApp_Main.picIco4.Image
            Else
                PicBox.Image = frmApp_Main.picIco1.Image
            End If


            Return True


        Catch ex As Exception
            gf_Log_Keep(SectionName, "카메라 연결램프 설정에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False


        End Try

    End Function

    ' Setting Status of Camera Button
    Public Function gf_Camera_SetButton(ByVal Obj1 As Object, ByVal Obj2 As Object) As Boolean

        Try
            Dim Status As Boolean = CameraPort.CameraStatus()
            ' Obj1 is enabled only while CameraStatus is False and Obj2 only while it is True, so
            ' after a successful call exactly one of them is enabled.
            Dim Button1 As Button = CType(Obj1, Button) ' Obj1을 button형식으로 변환(Open)


            If Status = True Then
                Button1.Enabled = False
            Else
                Button1.Enabled = True
            End If

            ' If Obj2 is not a Button the cast raises here, after Obj1 has already been updated.
            Dim Button2 As Button = CType(Obj2, Button) ' Obj2을 button형식으로 변환(Close)

            If Status = True Then
                Button2.Enabled = True
            Else
                Button2.Enabled = False
            End If


            Return True


        Catch ex As Exception
            gf_Log_Keep(SectionName, "카메라 연결버튼 설정에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False


        End Try

    End Function

    ' Setting of Camera DefaultSetting ComboBox
    '----------------------------------------------------------------
    Public Function gf_Camera_SetGain(ByVal Obj As Object) As Boolean

        Try
            Dim f_ComboBox As ComboBox = CType(Obj, ComboBox)

            f_ComboBox.Items.Clear()
            ' Offers 100 to 1000 in steps of 100, which covers the 100 to 800 range that
            ' gf_Camera_AutoRaw steps through. Index 0, the value 100, is selected.
            For f_Index As Integer = 1 To 10
                f_ComboBox.Items.Add(CStr(100 * f_Index))
            Next
            f_ComboBox.SelectedIndex = 0

            Return True


        Catch ex As Exception
            gf_Log_Keep(SectionName, "카메라 밝기 속성 설정에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False


        End Try

    End Function

    ' Setting of Camera DefaultSetting ComboBox
    '----------------------------------------------------------------
    Public Function gf_Camera_SetShutter(ByVal Obj As Object) As Boolean

        Try
            Dim f_ComboBox As ComboBox = CType(Obj, ComboBox)

            f_ComboBox.Items.Clear()
            ' Offers 1000 to 10000 in steps of 1000, with 1000 selected.
            For f_Index As Integer = 1 To 10
                f_ComboBox.Items.Add(CStr(1000 * f_Index))
            Next
            f_ComboBox.SelectedIndex = 0

            Return True


        Catch ex As Exception
            gf_Log_Keep(SectionName, "카메라 셔터 속성 설정에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False


        End Try

    End Function

    ' Setting of Camera DefaultSetting ComboBox
    '----------------------------------------------------------------
    Public Function gf_Camera_SetLuma(ByVal Obj As Object) As Boolean

        Try
            Dim f_ComboBox As ComboBox = CType(Obj, ComboBox)

            f_ComboBox.Items.Clear()
            ' Offers twenty choices from 10 to 200 in steps of 10, and index 0 selects 10.
            For f_Index As Integer = 1 To 20
                f_ComboBox.Items.Add(CStr(10 * f_Index))
            Next
            f_ComboBox.SelectedIndex = 0

            Return True


        Catch ex As Exception
            gf_Log_Keep(SectionName, "카메라 명암 속성 설정에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False


        End Try

    End Function

    ' Setting of Engine PlateRange Setting ComboBox
    '----------------------------------------------------------------
    Public Function gf_Camera_SetPlateRange(ByVal Obj As Object) As Boolean

        Try
            Dim f_ComboBox As ComboBox = CType(Obj, ComboBox)

            f_ComboBox.Items.Clear()
            ' Each item ends with 100 spaces and a two-digit code, 00 or 01, so a caller can take
            ' the code from the last two characters of the item text. The first item is selected.
            f_ComboBox.Items.Add("전체영역" & Space(100) & "00")
            f_ComboBox.Items.Add("지정영역" & Space(100) & "01")
            f_ComboBox.SelectedIndex = 0

            Return True


        Catch ex As Exception
            gf_Log_Keep(SectionName, "번호판 인식범위 속성 설정에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False


        End Try

    End Function

    ' Setting of Engine PlateMode Setting ComboBox
    '----------------------------------------------------------------
    Public Function gf_Camera_SetPlateMode(ByVal Obj As Object) As Boolean

        Try
            Dim f_ComboBox As ComboBox = CType(Obj, ComboBox)

            f_ComboBox.Items.Clear()
            ' Uses the same text, padding and code layout. Index 1, the item ending in 01, is the
            ' default.
            f_ComboBox.Items.Add("전체인식 (한글포함)" & Space(100) & "00")
            f_ComboBox.Items.Add("숫자인식 (한글제외)" & Space(100) & "01")
            f_ComboBox.SelectedIndex = 1

            Return True


        Catch ex As Exception
            gf_Log_Keep(SectionName, "번호판 인식방식 속성 설정에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False


        End Try

    End Function

    ' Setting of Engine DeleteDate Setting ComboBox
    '----------------------------------------------------------------
    Public Function gf_Camera_SetPlateDate(ByVal Obj As Object) As Boolean

        Try
            Dim f_ComboBox As ComboBox = CType(Obj, ComboBox)

            f_ComboBox.Items.Clear()
            For f_Index As Integer = 1 To 60
                ' Format with "0" gives plain integers 1 to 60. SelectedIndex 14 selects 15.
                f_ComboBox.Items.Add(Microsoft.VisualBasic.Format(f_Index, "0"))
            Next
            f_ComboBox.SelectedIndex = 14

            Return True


        Catch ex As Exception
            gf_Log_Keep(SectionName, "번호판 인식기간 속성 설정에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False


        End Try

    End Function

    ' Setting of Engine Saving Setting ComboBox
    '----------------------------------------------------------------
    Public Function gf_Camera_SetAging(ByVal Obj As Object) As Boolean

        Try
            Dim f_ComboBox As ComboBox = CType(Obj, ComboBox)

            f_ComboBox.Items.Clear()
            For f_Index As Integer = 1 To 60
                f_ComboBox.Items.Add(CStr(f_Index))
            Next
            ' Index 9 selects 10 from the choices 1 to 60.
            f_ComboBox.SelectedIndex = 9

            Return True


        Catch ex As Exception
            gf_Log_Keep(SectionName, "카메라 자동 촬영 시간 속성 설정에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False


        End Try

    End Function

End Module
