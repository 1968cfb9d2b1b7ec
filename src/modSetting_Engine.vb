' Wraps a native licence-plate recognition library: it opens and closes the engine, runs
' recognition on a JPEG path and keeps the settings and the latest result in public module fields
' that the rest of the program reads directly. gf_Engine_Create allocates the drawing bitmap and
' pen, zeroes state with gf_Engine_Init, reads ENGINE.ini with gf_Engine_Load and then opens the
' engine; gf_Engine_Dispose frees those objects and closes it. A recognition runs through
' gf_Engine_FileOCR, which fills the result fields from the native call and derives type and usage
' labels, and then gf_Engine_FileShow, which draws the search area and the found rectangle onto
' the image and puts it in the main form's picture box. gf_Engine_Save and gf_Engine_Load keep the
' settings as a fixed sequence of lines, so both must list the fields in the same order. Every
' function with a body catches its own exceptions, logs them through gf_Log_Keep and returns False
' instead of throwing.
Imports System.Text
Imports System.IO
Imports System.Math
Imports System.Drawing.Printing
Imports Basler.Pylon

''' <summary>
''' The module holds one copy of all engine state, so each open, recognition or save overwrites what
''' the previous one left, and callers pick up results from these public fields rather than from
''' return values.
''' </summary>
Module modSetting_Engine
#Region "번호판 엔진 제어 함수"
    ''' <summary>
    ''' gf_Engine_Open counts a return of 0 as success and logs any other value as a failure.
    ''' </summary>
    Public Declare Function NgisCarOpen Lib "NgisCar.dll" () As Integer
    ''' <summary>
    ''' gf_Engine_Close reads the return value the same way: 0 is success and anything else is
    ''' logged as a failure.
    ''' </summary>
    Public Declare Function NgisCarClose Lib "NgisCar.dll" () As Integer
    ''' <summary>
    ''' Within this module only gf_Engine_FileOCR calls this, always with option 0. Plate_Area
    ''' carries the search region in by reference, Plate_Result is a StringBuilder the engine writes
    ''' the recognised text into, and Plate_Rect receives the rectangle that was found. A Declare
    ''' with no Ansi or Unicode keyword marshals the path and the result text as ANSI strings.
    ''' gf_Engine_FileOCR treats a return of 1 to 9999 as a recognition and uses the same value as
    ''' the plate type code.
    ''' </summary>
    Public Declare Function NgisCarOcrVB _
    Lib "NgisCar.dll" ( _
    ByVal Plate_Path As String, _
    ByVal Plate_Option As Integer, _
    ByRef Plate_Area As RECT, _
    ByVal Plate_Result As StringBuilder, _
    ByRef Plate_Rect As RECT, _
    ByVal Plate_XDeg As Integer, _
    ByVal Plate_YDeg As Integer, _
    ByVal Plate_XRatio As Integer, _
    ByVal Plate_YRatio As Integer _
    ) As Integer
#End Region

#Region "번호판 엔진 전역번수"
    ''' <summary>
    ''' Section name passed to gf_Log_Keep with every message this module writes.
    ''' </summary>
    Private SectionName As String = "SETTING_ENGINE"
    ''' <summary>
    ''' gf_Engine_Create allocates it at 1280x960, but each gf_Engine_FileShow replaces it with the
    ''' image loaded from disk, which is also the object set as the picture box image;
    ''' gf_Engine_Dispose disposes whichever bitmap it holds at that moment.
    ''' </summary>
    Private grabBitmap As Bitmap
    ''' <summary>
    ''' Created from the current bitmap in each gf_Engine_FileShow and disposed there once both
    ''' rectangles have been drawn.
    ''' </summary>
    Private grabGraphic As Graphics
    ''' <summary>
    ''' Width-4 pen shared by both rectangles; gf_Engine_FileShow sets it to yellow for the search
    ''' area and then back to green for the found rectangle.
    ''' </summary>
    Private grabPen As Pen
#End Region

#Region "번호판 인식 전역변수"
    ''' <summary>
    ''' 0 means the whole image and 1 a user-chosen area, matching the two item codes in
    ''' gf_Engine_SetRange; gf_Engine_Load zeroes grPlateArea whenever this is 0.
    ''' </summary>
    Public gnPlateRange As Integer                                          '번호판 인식범위
    ''' <summary>
    ''' Saved and loaded as the second settings entry; its two values follow the item codes of
    ''' gf_Engine_SetMode.
    ''' </summary>
    Public gnPlateMode As Integer                                           '번호판 인식방식
    ''' <summary>
    ''' Third settings entry; its choices come from gf_Engine_SetDate.
    ''' </summary>
    Public gnPlateDate As Integer                                           '번호판 저장기간: 불필요

    ''' <summary>
    ''' Full path of the current image: gf_Engine_FileOpen sets it from the dialog,
    ''' gf_Engine_FileSave sets it to the copy's destination, and gf_Engine_FileOCR and
    ''' gf_Engine_FileShow read it.
    ''' </summary>
    Public gsPlateFilePath As String = String.Empty                         '번호판 사진경로
    ''' <summary>
    ''' Relative to gsImageFold after gf_Engine_FileSave, but a plain folder taken from the chosen
    ''' path after gf_Engine_FileOpen.
    ''' </summary>
    Public gsPlateFileFold As String = String.Empty                         '번호판 사진폴더
    ''' <summary>
    ''' After gf_Engine_FileSave this holds the folder part as well as the file name, because it is
    ''' built from gsPlateFileFold.
    ''' </summary>
    Public gsPlateFileName As String = String.Empty                         '번호판 사진파일

    Public PlateMouseSw As Boolean                                          '번호판 영역선택 감지
    Public PlateMouseDw, PlateMouseUp As Point                              '번호판 영역선택 좌표
    ''' <summary>
    ''' Search region in image pixels, given to the engine by reference, drawn in yellow and saved
    ''' as settings entries four to seven; width and height come from Right minus Left and Bottom
    ''' minus Top.
    ''' </summary>
    Public grPlateArea As RECT                                              '번호판 지정영역 좌표

    ''' <summary>
    ''' Last engine return code; a value from 1 to 9999 marks a recognition and doubles as the plate
    ''' type code.
    ''' </summary>
    Public gnPlateResult As Long                                            '번호판 인식결과
    ''' <summary>
    ''' A single instance the engine writes into; gf_Engine_Init and gf_Engine_Clear empty it with
    ''' Clear so the same buffer object keeps being passed to the engine.
    ''' </summary>
    Public gsPlateResult As New StringBuilder()                             '번호판 인식결과
    ''' <summary>
    ''' Rectangle returned by the engine; gf_Engine_FileOCR derives gnPlateWidth and gnPlateHeight
    ''' from it and gf_Engine_FileShow draws it in green.
    ''' </summary>
    Public grPlateRect As RECT                                              '번호판 측정영역 좌표

    ''' <summary>
    ''' The four correction values go to the engine unchanged and are saved as settings entries
    ''' eight to eleven; gf_Engine_SetDegree and gf_Engine_SetRatio supply their choices.
    ''' </summary>
    Public gnPlateXDeg As Integer                                           '번호판 보정각도 X
    Public gnPlateYDeg As Integer                                           '번호판 보정각도 Y
    Public gnPlateXRatio As Integer                                         '번호판 크기배율 X
    Public gnPlateYRatio As Integer                                         '번호판 크기배율 Y

    ''' <summary>
    ''' Raw text from the engine after a successful recognition, or "0000" after a failure or
    ''' exception; gf_Engine_FileSave puts it at the start of the saved file name.
    ''' </summary>
    Public gsPlateID As String = String.Empty                               '번호판 분석ID
    ''' <summary>
    ''' Output of gf_Str_StrToDigit for gsPlateID; its length, 6 or 7, decides which two characters
    ''' gf_Engine_FileOCR reads as the vehicle class number.
    ''' </summary>
    Public gsPlateNo As String = String.Empty                               '번호판 분석번호
    ''' <summary>
    ''' Built by gf_Engine_FileOpen as one log line summarising camera values, result code and text,
    ''' timing and plate size.
    ''' </summary>
    Public gsPlateDesc As String = String.Empty                             '번호판 분석설명
    ''' <summary>
    ''' Usage label set by the rules in gf_Engine_FileOCR; it stays empty after gf_Engine_Clear when
    ''' no rule matches.
    ''' </summary>
    Public gsPlateName As String = String.Empty                             '번호판 분석용도
    ''' <summary>
    ''' Text and number are set together from the engine return code, with 99 and "알수없음" for codes
    ''' that have no mapping.
    ''' </summary>
    Public gsPlateType As String = String.Empty                             '번호판 분석분류
    Public gnPlateType As Integer                                           '번호판 분석분류 번호
    Public gnPlateLux As Integer                                            '번호판 분석밝기
    ''' <summary>
    ''' Milliseconds spent in the native recognition call, measured with Environment.TickCount.
    ''' </summary>
    Public gnPlateTime As Integer                                           '번호판 분석시간
    ''' <summary>
    ''' Size of grPlateRect in pixels, computed after a successful recognition only.
    ''' </summary>
    Public gnPlateWidth As Integer                                          '번호판 분석너비
    Public gnPlateHeight As Integer                                         '번호판 분석높이

    ''' <summary>
    ''' Ten strings stored as settings entries twelve to twenty-one in exactly this order;
    ''' gf_Engine_Init and gf_Engine_Clear do not reset them, so they survive between recognitions.
    ''' </summary>
    Public gsPlatePass0101 As String = String.Empty                         '비밀번호 1페이지 1줄
    Public gsPlatePass0102 As String = String.Empty                         '비밀번호 1페이지 2줄
    Public gsPlatePass0103 As String = String.Empty                         '비밀번호 1페이지 3줄
    Public gsPlatePass0104 As String = String.Empty                         '비밀번호 1페이지 4줄
    Public gsPlatePass0201 As String = String.Empty                         '비밀번호 2페이지 1줄
    Public gsPlatePass0202 As String = String.Empty                         '비밀번호 2페이지 2줄
    Public gsPlatePass0203 As String = String.Empty                         '비밀번호 2페이지 3줄
    Public gsPlatePass0204 As String = String.Empty                         '비밀번호 2페이지 4줄
    Public gsPlatePass0301 As String = String.Empty                         '비밀번호 3페이지 1줄
    Public gsPlatePass0302 As String = String.Empty                         '비밀번호 3페이지 2줄
#End Region

#Region "번호판 엔진 기본함수: gf_Engine_Init(), gf_Engine_Clear(), gf_Engine_Create(), gf_Engine_Dispose()"
    '<범 례>
    '은행번호: 000
    '최근갱신: 2017-11-30

    '[번호판 엔진 초기화 함수]
    Public Function gf_Engine_Init() As Boolean
        ' Resets every setting and result field except the ten password strings and the
        ' mouse-selection fields. gf_Engine_Create runs it just before gf_Engine_Load, so if
        ' loading stops partway, the fields after the failing entry keep these zero values rather
        ' than stale ones.
        Dim Result As Boolean = Nothing                                     '함수 처리결과

        Try
            '------------------------------------------------------------------------------------------------------------------------
            'Step.01 번호판 인식속성 배열 설정
            gnPlateRange = 0                                                '번호판 인식범위
            gnPlateMode = 0                                                 '번호판 인식방식
            gnPlateDate = 0                                                 '번호판 저장기간: 불필요

            gsPlateFilePath = String.Empty                                  '번호판 사진경로
            gsPlateFileFold = String.Empty                                  '번호판 사진폴더
            gsPlateFileName = String.Empty                                  '번호판 사진파일

            ' The StringBuilder is cleared instead of replaced so the engine keeps receiving the
            ' same buffer object that other code reads.
            gnPlateResult = 0                                               '번호판 인식결과
            gsPlateResult.Clear()
            gnPlateXDeg = 0                                                 '번호판 보정각도 X
            gnPlateYDeg = 0                                                 '번호판 보정각도 Y
            gnPlateXRatio = 0                                               '번호판 크기배율 X
            gnPlateYRatio = 0                                               '번호판 크기배율 Y

            gsPlateID = String.Empty                                        '번호판 분석ID
            gsPlateNo = String.Empty                                        '번호판 분석번호
            gsPlateDesc = String.Empty                                      '번호판 분석설명
            gsPlateName = String.Empty                                      '번호판 분석용도
            gsPlateType = String.Empty                                      '번호판 분석분류
            gnPlateType = 0                                                 '번호판 분석유형
            gnPlateLux = 0                                                  '번호판 분석밝기
            gnPlateTime = 0                                                 '번호판 분석시간
            gnPlateWidth = 0                                                '번호판 분석너비
            gnPlateHeight = 0                                               '번호판 분석높이

            grPlateArea.Left = 0                                            '번호판 지정영역 좌표
            grPlateArea.Top = 0
            grPlateArea.Right = 0
            grPlateArea.Bottom = 0

            grPlateRect.Left = 0                                            '번호판 측정영역 좌표
            grPlateRect.Top = 0
            grPlateRect.Right = 0
            grPlateRect.Bottom = 0

            '------------------------------------------------------------------------------------------------------------------------
            'Step.02 번호판 인식속성 로그정보 생성
            gf_Log_Keep(SectionName, "번호판 엔진 초기화 성공하였습니다.")
            ' Reached only when every reset above completed; the catch below reports False
            ' instead.
            Result = True

        Catch ex As Exception
            gf_Log_Keep(SectionName, "번호판 엔진 초기화 실패하였습니다.(원인: " & ex.Message & ")")
            Result = False
        End Try

        '함수결과 반환
        gf_Engine_Init = Result
    End Function

    '[번호판 엔진 제어 함수]
    Public Function gf_Engine_Clear() As Boolean
        ' Resets only the result fields and leaves range, mode, search area, correction values,
        ' file path and passwords in place, so the next recognition runs with the same
        ' configuration. gf_Engine_FileOpen calls it before each recognition so that labels such
        ' as gsPlateName from an earlier image do not stay visible when the next one fails.
        Dim Result As Boolean = Nothing                                     '함수 처리결과

        Try
            '------------------------------------------------------------------------------------------------------------------------
            'Step.01 번호판 인식결과
            gnPlateResult = 0                                               '번호판 인식결과
            gsPlateResult.Clear()
            gsPlateID = String.Empty                                        '번호판 분석ID
            gsPlateNo = String.Empty                                        '번호판 분석번호
            gsPlateDesc = String.Empty                                      '번호판 분석설명
            gsPlateName = String.Empty                                      '번호판 분석용도
            gsPlateType = String.Empty                                      '번호판 분석분류
            gnPlateType = 0                                                 '번호판 분석유형
            gnPlateLux = 0                                                  '번호판 분석밝기
            gnPlateTime = 0                                                 '번호판 분석시간
            gnPlateWidth = 0                                                '번호판 분석너비
            gnPlateHeight = 0                                               '번호판 분석높이

            ' The found rectangle is zeroed but grPlateArea is not, because the search area is a
            ' setting rather than a result.
            grPlateRect.Left = 0                                            '번호판 측정영역 좌표
            grPlateRect.Top = 0
            grPlateRect.Right = 0
            grPlateRect.Bottom = 0

            '------------------------------------------------------------------------------------------------------------------------
            'Step.02 번호판 인식속성 로그정보 생성
            gf_Log_Keep(SectionName, "번호판 엔진 초기화에 성공하였습니다.")
            Result = True

        Catch ex As Exception
            gf_Log_Keep(SectionName, "번호판 엔진 초기화에 실패하였습니다.(원인: " & ex.Message & ")")
            Result = False
        End Try

        '함수결과 반환
        gf_Engine_Clear = Result
    End Function

    '[번호판 엔진 생성 함수]
    Public Function gf_Engine_Create() As Boolean
        ' Order matters here: the bitmap and pen must exist before gf_Engine_FileShow or
        ' gf_Engine_Dispose use them, and gf_Engine_Init must zero state before gf_Engine_Load
        ' fills it from ENGINE.ini.
        Dim Result As Boolean = Nothing                                     '함수 처리결과

        Try
            '------------------------------------------------------------------------------------------------------------------------
            'Step.01 번호판 엔진 생성
            grabBitmap = New Bitmap(1280, 960, Imaging.PixelFormat.Format32bppRgb)
            grabPen = New Pen(Color.Green, 4)

            'Step.02 번호판 엔진 생성
            Call gf_Engine_Init()
            ' The load result is kept but does not stop the engine from being opened.
            Result = gf_Engine_Load()
            ' VB's Or evaluates both operands, and gf_Engine_Open is the first one, so the engine
            ' is opened whether or not loading succeeded. If either step fails, Exit Try skips the
            ' success log and the function returns False without closing the engine.
            If (gf_Engine_Open() = False) Or (Result = False) Then Result = False : Exit Try

            ''------------------------------------------------------------------------------------------------------------------------
            ''Step.04 번호판 엔진 로그정보 생성
            gf_Log_Keep(SectionName, "번호판 엔진 생성에 성공하였습니다.")
            Result = True

        Catch ex As Exception
            gf_Log_Keep(SectionName, "번호판 엔진 생성에 실패하였습니다.(원인: " & ex.Message & ")")
            Result = False
        End Try

        '함수결과 반환
        gf_Engine_Create = Result
    End Function

    '[번호판 엔진 소멸 함수]
    Public Function gf_Engine_Dispose() As Boolean
        ' If gf_Engine_Create never ran, grabBitmap is Nothing, the first Dispose throws, the
        ' catch logs it and returns False, and gf_Engine_Close is not reached.
        Dim Result As Boolean = Nothing                                     '함수 처리결과

        Try
            '------------------------------------------------------------------------------------------------------------------------
            'Step.01 번호판 엔진 소멸
            grabBitmap.Dispose()
            grabPen.Dispose()
            ' The result of gf_Engine_Close is not checked, so this function returns True even
            ' when the engine reports a nonzero code on close.
            Call gf_Engine_Close()

            ''------------------------------------------------------------------------------------------------------------------------
            ''Step.04 번호판 엔진 로그정보 생성
            gf_Log_Keep(SectionName, "번호판 엔진 소멸에 성공하였습니다.")
            Result = True

        Catch ex As Exception
            gf_Log_Keep(SectionName, "번호판 엔진 소멸에 실패하였습니다.(원인: " & ex.Message & ")")
            Result = False
        End Try

        '함수결과 반환
        gf_Engine_Dispose = Result
    End Function
#End Region

#Region "번호판 엔진 속성함수: gf_Engine_Save(), gf_Engine_Load()"
    '<범 례>
    '은행번호: 000
    '최근갱신: 2017-11-30

    '[번호판 엔진 속성저장 함수]
    Public Function gf_Engine_Save() As Boolean
        ' Writes twenty-one lines: range, mode and retention period, the four search-area
        ' coordinates, the two angles and two ratios, then the ten password strings.
        ' gf_Engine_Load reads the same positions back, so adding or moving a field here requires
        ' the same change there.
        Dim Result As Boolean = Nothing                                     '함수 처리결과
        Dim LinePath As String = String.Empty                               'INI파일 전체경로
        Dim LineFold As String = String.Empty                               'INI파일 설정폴더
        Dim LineFile As String = String.Empty                               'INI파일 설정파일
        Dim Index As Integer = Nothing                                      'INI파일 처리순번
        Dim LineList As New ArrayList()                                     'INI파일 설정목록

        Try
            '------------------------------------------------------------------------------------------------------------------------
            'Step.01 번호판 인식속성 설정파일 생성
            LineFold = gsAppPath & "Ini\"                                                                   'INI파일 설정폴더
            LineFile = "ENGINE.ini"                                                                         'INI파일 설정파일
            LinePath = LineFold & LineFile                                                                  'INI파일 전체경로

            'Step.02 번호판 인식속성 설정배열 설정

            LineList.Add(gnPlateRange.ToString)                                                             '번호판 인식범위
            LineList.Add(gnPlateMode.ToString)                                                              '번호판 인식방식
            LineList.Add(gnPlateDate.ToString)                                                              '번호판 저장기간: 불필요

            LineList.Add(grPlateArea.Left.ToString)                                                         '번호판 지정영역 좌표
            LineList.Add(grPlateArea.Top.ToString)
            LineList.Add(grPlateArea.Right.ToString)
            LineList.Add(grPlateArea.Bottom.ToString)

            LineList.Add(gnPlateXDeg.ToString)                                                              '번호판 보정각도 X
            LineList.Add(gnPlateYDeg.ToString)                                                              '번호판 보정각도 Y
            LineList.Add(gnPlateXRatio.ToString)                                                            '번호판 크기배율 X
            LineList.Add(gnPlateYRatio.ToString)                                                            '번호판 크기배율 Y

            LineList.Add(gsPlatePass0101)                                                                   '비밀번호 1페이지 1줄
            LineList.Add(gsPlatePass0102)                                                                   '비밀번호 1페이지 2줄
            LineList.Add(gsPlatePass0103)                                                                   '비밀번호 1페이지 3줄
            LineList.Add(gsPlatePass0104)                                                                   '비밀번호 1페이지 4줄
            LineList.Add(gsPlatePass0201)                                                                   '비밀번호 2페이지 1줄
            LineList.Add(gsPlatePass0202)                                                                   '비밀번호 2페이지 2줄
            LineList.Add(gsPlatePass0203)                                                                   '비밀번호 2페이지 3줄
            LineList.Add(gsPlatePass0204)                                                                   '비밀번호 2페이지 4줄
            LineList.Add(gsPlatePass0301)                                                                   '비밀번호 3페이지 1줄
            LineList.Add(gsPlatePass0302)                                                                   '비밀번호 3페이지 2줄

            '번호판 인식속성 설정파일 작성
            Dim File As New StreamWriter(LinePath)

            ' One value per line, so a password string containing a line break would shift every
            ' later entry when the file is read back.
            For Index = 0 To LineList.Count - 1
                File.WriteLine(LineList.Item(Index))
            Next

            ' Closing flushes the buffered lines; if it is skipped the file can be left empty or
            ' cut short.
            File.Close()
            File = Nothing

            ''------------------------------------------------------------------------------------------------------------------------
            ''Step.05 설정정보 로그정보 생성
            gf_Log_Keep(SectionName, "번호판 엔진 저장에 성공하였습니다.")
            Result = True

        Catch ex As Exception
            gf_Log_Keep(SectionName, "번호판 엔진 저장에 실패하였습니다.(원인: " & ex.Message & ")")
            Result = False
        End Try

        '함수결과 반환
        gf_Engine_Save = Result
    End Function

    '[번호판 엔진 속성로드 함수]
    Public Function gf_Engine_Load() As Boolean
        ' Reads ENGINE.ini as a list of lines and assigns them by position in the order
        ' gf_Engine_Save writes them. A missing file makes the StreamReader constructor throw,
        ' which is logged and returns False with no field changed. Unlike the other functions
        ' here, it logs nothing on success.
        Dim Result As Boolean = Nothing                                     '함수 처리결과
        Dim LinePath As String = String.Empty                               'INI파일 전체경로
        Dim LineFold As String = String.Empty                               'INI파일 설정폴더
        Dim LineFile As String = String.Empty                               'INI파일 설정파일
        Dim LineTemp As String = String.Empty                               'INI파일 임시라인
        Dim Index As Integer = -1                                           'INI파일 처리순번
        Dim LineList As New ArrayList()                                     'INI파일 설정목록

        Try
            '------------------------------------------------------------------------------------------------------------------------
            'Step.01 번호판 인식속성 설정파일 읽기
            LineFold = gsAppPath & "Ini\"                                                                   'INI파일 설정폴더
            LineFile = "ENGINE.ini"                                                                         'INI파일 설정파일
            LinePath = LineFold & LineFile                                                                  'INI파일 전체경로

            '번호판 인식속성 설정파일 읽기
            Dim File As New StreamReader(LinePath)

            ' The loop adds the Nothing that ReadLine returns at end of file before it stops, so a
            ' file with 21 lines gives a list of 22 entries whose last one is Nothing.
            Do
                LineTemp = File.ReadLine
                LineList.Add(LineTemp)
            Loop Until LineTemp Is Nothing

            File.Close()
            File = Nothing

            'Step.02 번호판 인식속성 설정배열 설정

            Index = -1

            ' CType on a non-numeric line throws InvalidCastException, which returns False with
            ' the fields before that entry already overwritten. The trailing Nothing converts to 0
            ' or to Nothing: a 20-line file sets gsPlatePass0302 to Nothing, while a 19-line file
            ' fails with an index out of range on the last read.
            Index += 1 : gnPlateRange = CType(LineList.Item(Index), Integer)                                '번호판 인식범위
            Index += 1 : gnPlateMode = CType(LineList.Item(Index), Integer)                                 '번호판 인식방식
            Index += 1 : gnPlateDate = CType(LineList.Item(Index), Integer)                                 '번호판 저장기간: 불필요

            Index += 1 : grPlateArea.Left = CType(LineList.Item(Index), Integer)                            '번호판 지정영역 좌표
            Index += 1 : grPlateArea.Top = CType(LineList.Item(Index), Integer)
            Index += 1 : grPlateArea.Right = CType(LineList.Item(Index), Integer)
            Index += 1 : grPlateArea.Bottom = CType(LineList.Item(Index), Integer)

            Index += 1 : gnPlateXDeg = CType(LineList.Item(Index), Integer)                                 '번호판 보정각도 X
            Index += 1 : gnPlateYDeg = CType(LineList.Item(Index), Integer)                                 '번호판 보정각도 Y
            Index += 1 : gnPlateXRatio = CType(LineList.Item(Index), Integer)                               '번호판 크기배율 X
            Index += 1 : gnPlateYRatio = CType(LineList.Item(Index), Integer)                               '번호판 크기배율 Y

            ' Password entries are read as stored, with no trimming or checking.
            Index += 1 : gsPlatePass0101 = CType(LineList.Item(Index), String)                              '비밀번호 1페이지 1줄
            Index += 1 : gsPlatePass0102 = CType(LineList.Item(Index), String)                              '비밀번호 1페이지 2줄
            Index += 1 : gsPlatePass0103 = CType(LineList.Item(Index), String)                              '비밀번호 1페이지 3줄
            Index += 1 : gsPlatePass0104 = CType(LineList.Item(Index), String)                              '비밀번호 1페이지 4줄
            Index += 1 : gsPlatePass0201 = CType(LineList.Item(Index), String)                              '비밀번호 2페이지 1줄
            Index += 1 : gsPlatePass0202 = CType(LineList.Item(Index), String)                              '비밀번호 2페이지 2줄
            Index += 1 : gsPlatePass0203 = CType(LineList.Item(Index), String)                              '비밀번호 2페이지 3줄
            Index += 1 : gsPlatePass0204 = CType(LineList.Item(Index), String)                              '비밀번호 2페이지 4줄
            Index += 1 : gsPlatePass0301 = CType(LineList.Item(Index), String)                              '비밀번호 3페이지 1줄
            Index += 1 : gsPlatePass0302 = CType(LineList.Item(Index), String)                              '비밀번호 3페이지 2줄

            ' Range 0 means the whole image, so the stored coordinates are replaced with zeros;
            ' for example, a stored area of 100, 50, 600, 300 with range 0 reaches the engine as
            ' 0, 0, 0, 0.
            If (gnPlateRange = 0) Then
                grPlateArea.Left = 0                                                                        '번호판 지정영역 좌표
                grPlateArea.Top = 0
                grPlateArea.Right = 0
                grPlateArea.Bottom = 0
            End If

            '------------------------------------------------------------------------------------------------------------------------
            'Step.03 설정정보 처리결과
            Result = True

        Catch ex As Exception
            gf_Log_Keep(SectionName, "번호판 엔진 불러오기에 실패하였습니다.(원인: " & ex.Message & ")")
            Result = False
        End Try

        '함수결과 반환
        gf_Engine_Load = Result
    End Function
#End Region

#Region "번호판 엔진 연결함수: gf_Engine_Open(), gf_Engine_Close()"
    '<범 례>
    '은행번호: 000
    '최근갱신: 2017-11-30

    '[번호판 엔진 연결함수]
    Public Function gf_Engine_Open() As Boolean
        ' Returns True only when the native open call returns 0. A missing or unloadable library
        ' throws inside the Try, so it is logged with the full exception text and reported as
        ' False.
        Dim Result As Boolean                                               '함수처리 결과
        Dim Temp As Long                                                    '번호판 응답코드

        Try
            ' The Integer return widens into the Long held in Temp; only the comparison with 0 is
            ' used.
            Temp = NgisCarOpen()

            If (Temp = 0) Then
                gf_Log_Keep(SectionName, "번호판 엔진 연결에 완료하였습니다.")
                Result = True
            Else
                gf_Log_Keep(SectionName, "번호판 엔진 연결에 실패하였습니다.")
                Result = False
            End If

        Catch ex As Exception
            gf_Log_Keep(SectionName, "번호판 엔진 연결에 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
            Result = False
            Exit Try
        End Try

        '함수결과 반환
        gf_Engine_Open = Result
    End Function

    '[번호판 엔진 끊기함수]
    Public Function gf_Engine_Close() As Boolean
        Dim Result As Boolean                                               '함수처리 결과
        Dim Temp As Long                                                    '번호판 응답코드

        Try
            ' Same shape as gf_Engine_Open: only a return of 0 counts as a successful close.
            Temp = NgisCarClose()

            If (Temp = 0) Then
                gf_Log_Keep(SectionName, "번호판 엔진 끊기에 완료하였습니다.")
                Result = True
            Else
                gf_Log_Keep(SectionName, "번호판 엔진 끊기에 실패하였습니다.")
                Result = False
            End If

        Catch ex As Exception
            gf_Log_Keep(SectionName, "번호판 엔진 끊기에 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
            Result = False
            Exit Try
        End Try

        '함수결과 반환
        gf_Engine_Close = Result
    End Function
#End Region

#Region "번호판 엔진 파일함수: gf_Engine_FileOpen(), gf_Engine_FileSave()"
    '<범 례>
    '은행번호: 000
    '최근갱신: 2017-11-30

    '[번호판 파일 열기함수]
    Public Function gf_Engine_FileOpen() As Boolean
        ' Lets the user choose a JPEG and then runs the whole chain on it: clear the previous
        ' result, set the path fields, recognise, draw, build the description, log it and ask the
        ' main form to show the data. Cancelling the dialog changes no state and returns False.
        Dim Result As Boolean                                               '함수처리 결과

        Try
            Dim Address As New OpenFileDialog()                             '번호판 파일주소
            Dim Temp As String = String.Empty                               '번호판 임시경로

            ' Only files with a .jpg extension are listed in the dialog.
            Address.Filter = "JPEG File(*.jpg)|*.jpg"
            ' "." is resolved against the process's current directory, not the application folder.
            Address.InitialDirectory = "."

            If (Address.ShowDialog = DialogResult.OK) Then
                ' Do ... Loop Until True runs exactly once; it exists so Exit Do can end the
                ' success path early.
                Do
                    Temp = Address.FileName
                    ' An empty name returns False before any state is cleared.
                    If (Len(Temp) < 1) Then Result = False : Exit Try

                    'Step.01 번호판 인식결과 삭제
                    Call gf_Engine_Clear()

                    'Step.02 번호판 경로처리
                    gsPlateFilePath = Temp
                    ' gf_File_Fold and gf_File_Name split the chosen path using a backslash
                    ' separator.
                    gsPlateFileFold = gf_File_Fold(Temp, "\")
                    gsPlateFileName = gf_File_Name(Temp, "\")

                    'Step.03 번호판 파일확인
                    Call gf_Engine_FileOCR()
                    Call gf_Engine_FileShow()

                    'Step.04 번호판 인식결과
                    gsPlateDesc = ""
                    gsPlateDesc = gsPlateDesc & "(밝기: " & CameraPort.GainRaw & " / 셔터: " & CameraPort.ExposureTimeAbs & ")" & Space(1) '번호판 인식밝기
                    gsPlateDesc = gsPlateDesc & "(결과: " & gnPlateResult.ToString & " / " & gsPlateResult.ToString & ")" & Space(1) '번호판 인식결과
                    gsPlateDesc = gsPlateDesc & "(속도: " & gnPlateTime & "ms / " & CameraPort.Watch & "ms)" & Space(1)              '번호판 인식속도

                    gsPlateDesc = gsPlateDesc & "(크기: " & gnPlateWidth & " / " & gnPlateHeight & " pixel)" & Space(1)             '번호판 인식크기
                    gf_Log_Keep(SectionName, gsPlateDesc & "(파일: " & gsPlateFilePath & ")")
                    '번호판 인식결과 표시
                    frmApp_Main.lf_Access_Data("SHOW")

                    gf_Log_Keep(SectionName, "번호판 사진 열기에 성공하였습니다." & Space(1) & "(경로 : " & gsPlateFilePath & ")")
                    Result = True
                    Exit Do
                Loop Until True
            Else
                gf_Log_Keep(SectionName, "번호판 사진 열기에 성공하였습니다." & Space(1) & "(경로 : " & gsPlateFilePath & ")")
                Result = False
                Exit Try
            End If

        Catch ex As Exception
            gf_Log_Keep(SectionName, "번호판 사진 열기에 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
            Result = False
            Exit Try
        End Try

        '함수결과 반환
        gf_Engine_FileOpen = Result
    End Function

    '[번호판 파일 저장함수]
    Public Function gf_Engine_FileSave() As Boolean
        ' Copies the file named by CameraPort.FilePath into gsImageFold under a folder named after
        ' the site code and the current day, naming the copy after gsPlateID and the current time.
        ' Success and failure depend on gf_File_Copy, and the path fields are updated even when
        ' the copy fails.
        Dim Result As Boolean                                               '함수처리 결과
        Dim Temp As String = String.Empty                                   '번호판 임시경로
        Dim TempID As Integer                                               '번호판 지점코드

        Try
            Temp = CameraPort.FilePath

            ' An empty gsLookCode gives folder "0"; a non-numeric code makes CInt throw, which is
            ' logged and returns False.
            If (Len(gsLookCode) > 0) Then TempID = CInt(gsLookCode)

            ' Runs once; the loop only provides Exit Do for the success path.
            Do
                '번호판 사진폴더 설정
                gsPlateFileFold = TempID.ToString & "\" & Format(Now(), "yyyyMMdd") & "\"

                '번호판 사진경로 확인
                If gf_Fold_Exists(gsImageFold & gsPlateFileFold) = False Then
                    Call gf_Fold_Create(gsImageFold & gsPlateFileFold)
                End If

                '번호판 사진파일 설정
                gsPlateFileName = gsPlateFileFold & gsPlateID & "_00_" & Format(Now(), "HHmmss") & ".jpg"
                ' gsPlateFilePath is the full destination path, while gsPlateFileName keeps the
                ' part relative to gsImageFold.
                gsPlateFilePath = gsImageFold & gsPlateFileName

                '번호판 사진파일 생성
                If gf_File_Copy(Temp, gsPlateFilePath) Then
                    gf_Log_Keep(SectionName, "번호판 사진 저장에 성공하였습니다." & Space(1) & "(경로 : " & gsPlateFileName & ")")
                    Result = True
                    Exit Do
                Else
                    gf_Log_Keep(SectionName, "번호판 사진 저장에 실패하였습니다." & Space(1) & "(경로 : " & gsPlateFileName & ")")
                    Result = False
                    Exit Try
                End If
            Loop Until True

        Catch ex As Exception
            gf_Log_Keep(SectionName, "번호판 사진 저장에 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
            Result = False
            Exit Try
        End Try

        '함수결과 반환
        gf_Engine_FileSave = Result
    End Function
#End Region

#Region "번호판 엔진 인식분석함수: gf_Engine_FileOCR(), gf_Engine_FileShow()"
    '<범 례>
    '은행번호: 000
    '최근갱신: 2018-04-12

    '[번호판 인식함수]
    Public Function gf_Engine_FileOCR() As Boolean
        ' Runs the native recognition on gsPlateFilePath with the current area and correction
        ' settings, times it, and on success derives gsPlateNo, the type code and text, a usage
        ' label and the plate size. It returns True only for engine codes 1 to 9999. It does not
        ' clear old results itself; gf_Engine_FileOpen runs gf_Engine_Clear first.
        Dim Result As Boolean                                               '함수처리 결과
        Dim Flag As Boolean = False                                         '번호판 인식결과

        Dim Temp As Long                                                    '번호판 응답코드
        Dim TickStart As Integer = 0                                        '번호판 타임시작
        Dim TickEnd As Integer = 0                                          '번호판 타임종료
        Dim TempNo As String = String.Empty                                 '번호판 비교번호

        Try
            ' TickCount is sampled directly around the native call, so gnPlateTime covers only the
            ' engine's work.
            TickStart = Environment.TickCount()
            ' grPlateArea is passed by reference and grPlateRect is filled by the engine;
            ' gsPlateResult receives the text.
            Temp = NgisCarOcrVB(gsPlateFilePath, 0, grPlateArea, gsPlateResult, grPlateRect, gnPlateXDeg, gnPlateYDeg, gnPlateXRatio, gnPlateYRatio)
            TickEnd = Environment.TickCount()
            gnPlateResult = Temp

            gnPlateTime = TickEnd - TickStart                               '번호판 인식속도

            ' For example, a return of 3 counts as a recognition, while 0, negative codes or 10000
            ' and above store "0000" as the ID and skip all labelling below.
            Select Case Temp
                Case 1 To 9999                                              '번호판 인식코드
                    Flag = True
                    gsPlateID = gsPlateResult.ToString()
                    gf_Log_Keep(SectionName, "번호판 엔진 인식에 성공하였습니다." & Space(1) & "(결과 : " & Temp.ToString & " / " & gsPlateResult.ToString & ")")
                Case Else
                    Flag = False
                    gsPlateID = "0000"
                    gf_Log_Keep(SectionName, "번호판 엔진 인식에 실패하였습니다." & Space(1) & "(결과 : " & Temp.ToString & " / " & gsPlateResult.ToString & ")")
            End Select
            '------------------------------------------------------------------------------------------------------------------------
            'Step.02 번호판 인식번호 설정
            If Flag Then
                ' Every label below is derived from gsPlateNo and gsPlateID.
                gsPlateNo = gf_Str_StrToDigit(gsPlateID)

                ' This first type mapping is applied again further down, where codes 5 and 14 also
                ' set gsPlateName; the later mapping's values are the ones kept.
                Select Case Temp
                    Case 1
                        gnPlateType = 1 : gsPlateType = "지역번호판"
                    Case 2
                        gnPlateType = 2 : gsPlateType = "구형번호판"
                    Case 3
                        gnPlateType = 3 : gsPlateType = "신형번호판"
                    Case 4
                        gnPlateType = 4 : gsPlateType = "신형번호판"
                    Case 5
                        gnPlateType = 5 : gsPlateType = "특장번호판"
                    Case 7
                        gnPlateType = 7 : gsPlateType = "신규번호판"
                    Case Else
                        gnPlateType = 99 : gsPlateType = "알수없음"
                End Select

                ' The class number sits in the first two digits of a 6-digit number and in the
                ' second and third of a 7-digit one: "123456" gives "12" and "1234567" gives "23".
                ' Any other length leaves TempNo empty.
                Select Case Len(gsPlateNo)
                    Case 6
                        TempNo = Mid(gsPlateNo, 1, 2)
                    Case 7
                        TempNo = Mid(gsPlateNo, 2, 2)
                End Select

                ' If gf_Str_StrToInteger returns text that is not numeric, the CInt calls below
                ' throw and the catch stores "0000" as the ID.
                TempNo = gf_Str_StrToInteger(TempNo)

                ' Class 12 gives 승용차, 75 gives 승합차, 85 gives 화물차 and 98 gives 특수차; 0 or values
                ' above 99 leave gsPlateName unchanged, which is empty after gf_Engine_Clear.
                Select Case CInt(TempNo)
                    Case 1 To 69
                        gsPlateName = "승용차"
                    Case 70 To 79
                        gsPlateName = "승합차"
                    Case 80 To 97
                        gsPlateName = "화물차"
                    Case 98 To 99
                        gsPlateName = "특수차"
                End Select

                ' InStr returns a position or 0, and Or combines the positions bitwise, so a test
                ' is true when any listed character appears anywhere in the ID.
                Select Case CInt(TempNo)
                    Case 1 To 69
                        ' The taxi test runs after this one, so an ID containing both a rental and
                        ' a taxi character ends up labelled 택시.
                        If (InStr(gsPlateID, "하") Or InStr(gsPlateID, "허") Or InStr(gsPlateID, "호")) Then
                            gsPlateName = "렌트"
                        End If

                        If (InStr(gsPlateID, "아") Or InStr(gsPlateID, "바") Or InStr(gsPlateID, "사") Or InStr(gsPlateID, "자")) Then
                            gsPlateName = "택시"
                        End If

                    ' Each match overwrites the previous one, so the last test that matches wins:
                    ' an ID containing both 자 and 배 is labelled 택배.
                    Case 80 To 97
                        If (InStr(gsPlateID, "자")) Then
                            gsPlateName = "용달"
                        End If

                        If (InStr(gsPlateID, "바")) Then
                            gsPlateName = "개별"
                        End If

                        If (InStr(gsPlateID, "사")) Then
                            gsPlateName = "특수"
                        End If

                        If (InStr(gsPlateID, "배")) Then
                            gsPlateName = "택배"
                        End If
                End Select

                ' From here on each matching rule overwrites gsPlateName, so the last rule that
                ' matches wins, except that the military rule leaves 국기 as it is. Reordering these
                ' blocks changes the result for IDs that match more than one.
                If (InStr(gsPlateID, "영사")) Then
                    gsPlateName = "영사"
                End If

                If (InStr(gsPlateID, "준영")) Then
                    gsPlateName = "준영"
                End If

                If (InStr(gsPlateID, "준외")) Then
                    gsPlateName = "준외"
                End If

                If (InStr(gsPlateID, "외교") Or InStr(gsPlateID, "협정") Or InStr(gsPlateID, "현정") Or InStr(gsPlateID, "대표")) Then
                    gsPlateName = "외교"
                End If

                ' 국기 must be tested before the single-character military test because its 국 would
                ' otherwise match that test too.
                If (InStr(gsPlateID, "국기")) Then
                    gsPlateName = "국기"
                ElseIf (InStr(gsPlateID, "국") Or InStr(gsPlateID, "합") Or InStr(gsPlateID, "육") Or InStr(gsPlateID, "해") Or InStr(gsPlateID, "공")) Then
                    gsPlateName = "군용"
                End If

                ' This mapping runs after the usage rules, so code 5 replaces any usage label with
                ' 특장차 and code 14 with 임시; codes 6, 8 to 13 and 15 to 9999 become type 99.
                Select Case Temp
                    Case 1
                        gnPlateType = 1 : gsPlateType = "지역번호판"
                    Case 2
                        gnPlateType = 2 : gsPlateType = "구형번호판"
                    Case 3
                        gnPlateType = 3 : gsPlateType = "신형번호판"
                    Case 4
                        gnPlateType = 4 : gsPlateType = "신형번호판"
                    Case 5
                        gnPlateType = 5 : gsPlateType = "특장번호판" : gsPlateName = "특장차"
                    Case 7
                        gnPlateType = 7 : gsPlateType = "신규번호판"
                    Case 14
                        gnPlateType = 14 : gsPlateType = "임시번호판" : gsPlateName = "임시"
                    Case Else
                        gnPlateType = 99 : gsPlateType = "알수없음"
                End Select


                ' Only 7-digit numbers qualify: "9981234" and "9991234" become 긴급 in both type
                ' text and usage label, while gnPlateType keeps its numeric code.
                If Len(gsPlateNo) = 7 Then
                    Select Case Mid(gsPlateNo, 1, 3)
                        Case "998"
                            gsPlateType = "긴급번호판" : gsPlateName = "긴급"
                        Case "999"
                            gsPlateType = "긴급번호판" : gsPlateName = "긴급"
                    End Select
                End If

                ' For example, Left 300 and Right 520 give a width of 220 pixels.
                gnPlateWidth = grPlateRect.Right - grPlateRect.Left         '번호판 인식크기
                gnPlateHeight = grPlateRect.Bottom - grPlateRect.Top
            End If

            'Step.04 번호판 인식결과 리턴
            Result = Flag

        Catch ex As Exception
            ' Fields already set before the exception keep their new values; only the ID is forced
            ' to the failure value.
            gsPlateID = "0000"
            gf_Log_Keep(SectionName, "번호판 엔진 인식에 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
            Result = False
            Exit Try
        End Try

        '함수결과 반환
        gf_Engine_FileOCR = Result
    End Function

    '[번호판 파일 표시함수]
    Public Function gf_Engine_FileShow() As Boolean
        ' Loads gsPlateFilePath, draws the search area in yellow and the found rectangle in green
        ' on that loaded image, and hands the image to the main form's picture box. The file on
        ' disk is not changed; only the in-memory copy carries the rectangles.
        Dim Result As Boolean                                               '함수처리 결과

        Try
            ' Without a path nothing is loaded and the picture box keeps its current image.
            If (Len(gsPlateFilePath) < 1) Then Result = False : Exit Try

            ' Image.FromFile keeps the source file locked for as long as the image exists, which
            ' here means while the picture box shows it.
            grabBitmap = Image.FromFile(gsPlateFilePath)
            grabGraphic = Graphics.FromImage(grabBitmap)

            grabPen.Color = Color.Yellow
            grabGraphic.DrawRectangle(grabPen, grPlateArea.Left, grPlateArea.Top, grPlateArea.Right - grPlateArea.Left, grPlateArea.Bottom - grPlateArea.Top)

            grabPen.Color = Color.Green
            grabGraphic.DrawRectangle(grabPen, grPlateRect.Left, grPlateRect.Top, grPlateRect.Right - grPlateRect.Left, grPlateRect.Bottom - grPlateRect.Top)
            ' The Graphics object is disposed here, but the bitmap is not, because the picture box
            ' goes on using it.
            grabGraphic.Dispose()


            ' The previous image is disposed before the new one is assigned; since it is normally
            ' the bitmap from the previous call, this releases that image and its file lock.
            With frmApp_Main.picCamera
                If .Image IsNot Nothing Then
                    .Image.Dispose()
                    .Image = Nothing
                    .BackgroundImage = Nothing
                End If
                ' From here grabBitmap and picCamera.Image refer to the same object, which
                ' gf_Engine_Dispose later disposes.
                .Image = grabBitmap
            End With

            Result = True

        Catch ex As Exception
            gf_Log_Keep(SectionName, "번호판 사진 표시에 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
            Result = False
            Exit Try
        End Try

        '함수결과 반환
        gf_Engine_FileShow = Result
    End Function

    '[번호판 분리함수]
    Public Function gf_Engine_Split(ByVal asPlateID As String, _
                                        ByRef asPlateNo1 As String, ByRef asPlateNo2 As String, ByRef asPlateNo3 As String, ByRef asPlateNo4 As String) As Boolean
        ' Splits a plate ID into four parts (region, class number, letter, serial) by matching a
        ' mask of character kinds. Inputs that match no pattern and are not 4, 5, 7 or 8
        ' characters long leave all four ByRef outputs unchanged, and the function still returns
        ' True, so callers see whatever the parts held before.
        Dim Result As Boolean                                               '함수처리 결과
        Dim Point As Integer = 0                                            '문자열 처리순번
        Dim TempID As String = String.Empty                                 '문자열 분석ID

        Dim Temp As String = String.Empty                                   '분석문자

        Try
            Point = 0
            TempID = String.Empty

            ' Builds the mask one character at a time: characters from "0" to "9" become "0",
            ' anything else "1"; "서울12가3456" gives "110010000".
            For Point = 1 To Len(asPlateID)
                Temp = Mid(asPlateID, Point, 1)
                If (Temp >= "0" AndAlso Temp <= "9") Then
                    TempID = TempID & "0"
                Else
                    TempID = TempID & "1"
                End If
            Next

            Do
                ' For "서울12가3456" the parts are "서울", "12", "가" and "3456".
                If (TempID = "110010000") Then
                    asPlateNo1 = Mid(asPlateID, 1, 2)
                    asPlateNo2 = Mid(asPlateID, 3, 2)
                    asPlateNo3 = Mid(asPlateID, 5, 1)
                    asPlateNo4 = Mid(asPlateID, 6, 4)
                    Exit Do
                End If

                If (TempID = "11010000") Then
                    asPlateNo1 = Mid(asPlateID, 1, 2)
                    asPlateNo2 = Mid(asPlateID, 3, 1)
                    asPlateNo3 = Mid(asPlateID, 4, 1)
                    asPlateNo4 = Mid(asPlateID, 5, 4)
                    Exit Do
                End If

                ' For "12가3456" the region part is empty and the rest are "12", "가" and "3456".
                If (TempID = "0010000") Then
                    asPlateNo1 = String.Empty
                    asPlateNo2 = Mid(asPlateID, 1, 2)
                    asPlateNo3 = Mid(asPlateID, 3, 1)
                    asPlateNo4 = Mid(asPlateID, 4, 4)
                    Exit Do
                End If

                ' For "123가4567" the class number takes three digits: "123", "가" and "4567".
                If (TempID = "00010000") Then
                    asPlateNo1 = String.Empty
                    asPlateNo2 = Mid(asPlateID, 1, 3)
                    asPlateNo3 = Mid(asPlateID, 4, 1)
                    asPlateNo4 = Mid(asPlateID, 5, 4)
                    Exit Do
                End If

                ' When no mask matched, 8 or 7 characters are split at the same positions as the
                ' two masks above, whatever kind the characters are; the two length tests cannot
                ' both be true.
                If (Len(asPlateID) = 8) Then
                    asPlateNo1 = String.Empty
                    asPlateNo2 = Mid(asPlateID, 1, 3)
                    asPlateNo3 = Mid(asPlateID, 4, 1)
                    asPlateNo4 = Mid(asPlateID, 5, 4)
                End If

                If (Len(asPlateID) = 7) Then
                    asPlateNo1 = String.Empty
                    asPlateNo2 = Mid(asPlateID, 1, 2)
                    asPlateNo3 = Mid(asPlateID, 3, 1)
                    asPlateNo4 = Mid(asPlateID, 4, 4)
                End If

                ' For 4- or 5-character input only the last four characters are kept, as the
                ' serial part.
                If (Len(asPlateID) = 5) Or (Len(asPlateID) = 4) Then
                    asPlateNo1 = String.Empty
                    asPlateNo2 = String.Empty
                    asPlateNo3 = String.Empty
                    asPlateNo4 = Right(asPlateID, 4)
                End If
            Loop Until True

            'Step.02 번호판 설정리턴
            Result = True

        Catch ex As Exception
            gf_Log_Keep(SectionName, "번호판 번호 추출에 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
            Result = False
            Exit Try
        End Try

        '함수결과 반환
        gf_Engine_Split = Result
    End Function
#End Region

#Region "번호판 엔진 지원함수: gf_Engine_SetRange(), gf_Engine_SetMode(), gf_Engine_SetDegree()"
    '<범 례>
    '은행번호: 000
    '최근갱신: 2017-04-06

    '[번호판 인식범위 설정함수]
    Public Function gf_Engine_SetRange(ByVal Obj As Object) As Boolean
        ' Fills a combo box with the two range choices. Each item keeps its two-digit code at the
        ' end of the text after 100 spaces, and the item index equals that code: 0 is the whole
        ' image and 1 a chosen area, the values gf_Engine_Load tests in gnPlateRange. Passing
        ' anything other than a ComboBox makes CType throw, which is logged and returns False.
        Dim Result As Boolean = Nothing                                     '함수 처리결과

        Try
            With CType(Obj, ComboBox)
                '------------------------------------------------------------------------------------------------------------------------
                'Step.01 번호판 인식범위 목록 설정
                .Items.Clear()
                .Items.Add("전체영역" & Space(100) & "00")                    '   0
                .Items.Add("지정영역" & Space(100) & "01")                    '   1

                'Step.02 번호판 인식범위
                .SelectedIndex = 0
            End With

            '------------------------------------------------------------------------------------------------------------------------
            'Step.03 처리결과 설정
            Result = True

        Catch ex As Exception
            gf_Log_Keep(SectionName, "번호판 인식범위 속성 설정에 실패하였습니다.(원인: " & ex.Message & ")")
            Result = False
        End Try

        '함수결과 반환
        gf_Engine_SetRange = Result
    End Function

    '[번호판 인식방식 설정함수]
    Public Function gf_Engine_SetMode(ByVal Obj As Object) As Boolean
        ' Same item layout as gf_Engine_SetRange, with codes 00 for full recognition and 01 for
        ' digits only; index 1 is selected as the initial choice.
        Dim Result As Boolean = Nothing                                     '함수 처리결과

        Try
            With CType(Obj, ComboBox)
                '------------------------------------------------------------------------------------------------------------------------
                'Step.01 번호판 인식방식 목록 설정
                .Items.Clear()
                .Items.Add("전체인식 (한글포함)" & Space(100) & "00")         '   0
                .Items.Add("숫자인식 (한글제외)" & Space(100) & "01")         '   1

                'Step.02 번호판 인식방식
                .SelectedIndex = 1
            End With

            '------------------------------------------------------------------------------------------------------------------------
            'Step.03 처리결과 설정
            Result = True

        Catch ex As Exception
            gf_Log_Keep(SectionName, "번호판 인식방식 속성 설정에 실패하였습니다.(원인: " & ex.Message & ")")
            Result = False
        End Try

        '함수결과 반환
        gf_Engine_SetMode = Result
    End Function

    '[번호판 저장기간 설정함수]
    Public Function gf_Engine_SetDate(ByVal Obj As Object) As Boolean
        ' Adds the values 1 to 60 as text, so the item index is always the value minus 1;
        ' selecting index 14 shows "15".
        Dim Result As Boolean = Nothing                                     '함수 처리결과
        Dim Index As Integer = Nothing

        Try
            With CType(Obj, ComboBox)
                '------------------------------------------------------------------------------------------------------------------------
                'Step.01 번호판 인식기간 목록 설정
                .Items.Clear()
                For Index = 1 To 60                                         '1~60
                    .Items.Add(Format(Index, "0"))
                Next

                'Step.02 번호판 인식기간
                .SelectedIndex = 14
            End With

            ''------------------------------------------------------------------------------------------------------------------------
            ''Step.03 처리결과 설정
            Result = True

        Catch ex As Exception
            gf_Log_Keep(SectionName, "번호판 인식기간 속성 설정에 실패하였습니다.(원인: " & ex.Message & ")")
            Result = False
        End Try

        '함수결과 반환
        gf_Engine_SetDate = Result
    End Function

    '[번호판 보정각도 설정함수]
    Public Function gf_Engine_SetDegree(ByVal Obj As Object) As Boolean
        ' 0 to 36000 in steps of 100 gives 361 items, and an item's index times 100 is its value;
        ' index 0 selects "0".
        Dim Result As Boolean = Nothing                                     '함수 처리결과
        Dim Index As Integer = Nothing

        Try
            With CType(Obj, ComboBox)
                '------------------------------------------------------------------------------------------------------------------------
                'Step.01 번호판 보정각도 목록 설정
                .Items.Clear()
                For Index = 0 To 36000 Step 100                             '0~36000, 100주기
                    .Items.Add(Index.ToString)
                Next

                'Step.02 번호판 보정각도
                .SelectedIndex = 0
            End With

            ''------------------------------------------------------------------------------------------------------------------------
            ''Step.03 처리결과 설정
            Result = True

        Catch ex As Exception
            gf_Log_Keep(SectionName, "번호판 보정각도 속성 설정에 실패하였습니다.(원인: " & ex.Message & ")")
            Result = False
        End Try

        '함수결과 반환
        gf_Engine_SetDegree = Result
    End Function

    '[번호판 크기배율 설정함수]
    Public Function gf_Engine_SetRatio(ByVal Obj As Object) As Boolean
        ' 0 to 200 in steps of 10 gives 21 items, and an item's index times 10 is its value; index
        ' 0 selects "0".
        Dim Result As Boolean = Nothing                                     '함수 처리결과
        Dim Index As Integer = Nothing

        Try
            With CType(Obj, ComboBox)
                '------------------------------------------------------------------------------------------------------------------------
                'Step.01 번호판 크기배율 목록 설정
                .Items.Clear()
                For Index = 0 To 200 Step 10                                '0~200, 10주기
                    .Items.Add(Index.ToString)
                Next

                'Step.02 번호판 크기배율
                .SelectedIndex = 0
            End With

            ''------------------------------------------------------------------------------------------------------------------------
            ''Step.03 처리결과 설정
            Result = True

        Catch ex As Exception
            gf_Log_Keep(SectionName, "번호판 크기배율 속성 설정에 실패하였습니다.(원인: " & ex.Message & ")")
            Result = False
        End Try

        '함수결과 반환
        gf_Engine_SetRatio = Result
    End Function
#End Region

    '[번호판 영역 좌표 구조체]
    Public Structure RECT
        ''' <summary>
        ''' The four Integers are laid out sequentially in this field order, and that layout is what
        ''' the engine receives for Plate_Area and Plate_Rect; width and height are computed
        ''' elsewhere as Right minus Left and Bottom minus Top.
        ''' </summary>
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer
    End Structure

End Module
