' Connects to one pylon camera by serial number, applies one of three fixed parameter sets, and
' runs either a hardware-triggered save loop or a live display loop on a background thread.
' CameraFind lists the cameras it finds in a ListBox, and CameraSetCode takes the selected entry's
' serial, which CameraOpen needs before it can create the Camera. Most other public methods need
' an open connection and check it through CameraStatus first. CameraTriggerStart and
' CameraLiveStart set grabFlag, configure the camera and start grabThread; the matching stop
' methods clear grabFlag and reapply the capture settings, and the loop exits once it sees the
' cleared flag. Gain and exposure values set through properties feed every configuration write,
' every caught failure is logged through gf_Log_Keep under SectionName, and methods report the
' outcome as a Boolean.
Imports Basler.Pylon
Imports System.Threading

Public Class clsCamera

#Region "변수 선언"

    ''' <summary>
    ''' Passed as the first argument of every gf_Log_Keep call in the class, so all log lines from
    ''' any camera instance carry the same section tag and are told apart only by the camera index
    ''' in the message text.
    ''' </summary>
    Private SectionName As String = "CLASS_CAMERA"

    ''' <summary> 카메라 번호 </summary>
    Private lnCameraIndex As Integer = 0
    ''' <summary> 카메라 코드 </summary>
    Private lsCameraCode As String = String.Empty
    ''' <summary> 카메라 시리얼 </summary>
    Private lsSerialCode As String = String.Empty

    ''' <summary> 카메라 연결 객체 </summary>
    Private grabCamera As Camera

    ''' <summary> 트리거 스레드 객체 </summary>
    Private grabThread As Thread

    ''' <summary> 트리거 활성화 여부 </summary>
    Private grabFlag As Boolean = False

    ''' <summary> 그랩 모드 </summary>
    Private grabMode As String = String.Empty

    ''' <summary> 그랩 소요시간 </summary>
    Private grabWatch As Integer = 0

    ''' <summary> 이미지 휘도값 </summary>
    Private grabLuma As Integer = 0

    ''' <summary> 이미지 최소 휘도값 </summary>
    Private grabLumaMin As Integer = 60

    ''' <summary> 이미지 최대 휘도값 </summary>
    Private grabLumaMax As Integer = 130

    ''' <summary> 이미지 출력용 텍스트 박스 </summary>
    Private grabtxtBox As TextBox

    ''' <summary> 이미지 저장경로 </summary>
    Private grabFilePath As String = String.Empty

    ''' <summary> 계절 </summary>
    Private lnSeason As Integer = 1
    ''' <summary> 날씨 </summary>
    Private lnWeather As Integer = 1
    ''' <summary> 게인 모드(자동/수동) </summary>
    Private lnGainMode As Integer = 0
    ''' <summary> 게인 타임, 노출 시간 </summary>
    Private lnGainTime As Integer = 10
    ''' <summary> 게인 조회 횟수 </summary>
    Private lnGainCount As Integer = 0
    ''' <summary> 게인 레벨 </summary>
    Private lnGainRaw As Integer = 300
    ''' <summary> 노출 시간 Abs </summary>
    Private lnExposureTimeAbs As Integer = 2000
    ''' <summary> 노출 시간 Raw </summary>
    Private lnExposureTimeRaw As Integer = 2000

#End Region

#Region "생성자"

    ''' <summary>
    ''' New runs after the field initializers, so where both set a field the constructor's value is
    ''' the one that holds. lnGainMode therefore starts at 1 although its declaration says 0,
    ''' grabMode starts at "SAVE" instead of empty, and grabLuma starts at 100. lnGainCount, the
    ''' file path, the text box, the camera object and the thread are not touched here and keep
    ''' their declared or default values.
    ''' </summary>
    Public Sub New()
        lnCameraIndex = 0
        lsCameraCode = String.Empty
        lsSerialCode = String.Empty
        grabFlag = False
        grabMode = "SAVE"
        grabWatch = 0
        grabLuma = 100
        grabLumaMin = 60
        grabLumaMax = 130
        lnSeason = 1
        lnWeather = 1
        lnGainMode = 1
        lnGainTime = 10
        lnGainRaw = 300
        lnExposureTimeAbs = 2000
        lnExposureTimeRaw = 2000
    End Sub

#End Region

#Region "속성"

    ''' <summary>
    ''' The index is used only to build log text, e.g. an index of 2 makes messages start with "카메라
    ''' 2번". It plays no part in choosing which device is opened; that is decided by SerialCode
    ''' alone.
    ''' </summary>
    Public Property Index As Integer
        Set(value As Integer)
            lnCameraIndex = value
        End Set
        Get
            Return lnCameraIndex
        End Get
    End Property

    ''' <summary>
    ''' Holds the whole string CameraSetCode derives from the selected list entry. Assigning it
    ''' directly does not update SerialCode, so the two can disagree unless both are set.
    ''' </summary>
    Public Property CameraCode As String
        Set(value As String)
            lsCameraCode = value
        End Set
        Get
            Return lsCameraCode
        End Get
    End Property

    ''' <summary>
    ''' The only identity CameraOpen uses to create the Camera. An empty value makes CameraOpen
    ''' return False before the library is touched. Changing it while a camera is open has no effect
    ''' until the next CameraOpen.
    ''' </summary>
    Public Property SerialCode As String
        Set(value As String)
            lsSerialCode = value
        End Set
        Get
            Return lsSerialCode
        End Get
    End Property

    ''' <summary>
    ''' Must be set before triggering starts. After each saved frame the trigger loop checks
    ''' InvokeRequired on this box; if it is Nothing that check throws, and the loop ends through
    ''' its Catch with the grabber stopped.
    ''' </summary>
    Public Property TxtBox As TextBox
        Set(value As TextBox)
            grabtxtBox = value
        End Set
        Get
            Return grabtxtBox
        End Get
    End Property

    ''' <summary>
    ''' The trigger loop overwrites this with each saved frame's full path. Reading it after the
    ''' text box reports a frame therefore gives the most recent JPEG, or a later one if another
    ''' frame has arrived since.
    ''' </summary>
    Public Property FilePath As String
        Set(value As String)
            grabFilePath = value
        End Set
        Get
            Return grabFilePath
        End Get
    End Property

    ''' <summary>
    ''' The text that the next saved trigger frame reports in the text box. OnCameraSave shows it
    ''' and then resets it to "SAVE", so a value set here is reported for one frame only.
    ''' </summary>
    Public Property Grab As String
        Set(value As String)
            grabMode = value
        End Set
        Get
            Return grabMode
        End Get
    End Property

    ''' <summary>
    ''' Written by the trigger loop as the milliseconds the last JPEG save took. Grabbing and UI
    ''' reporting are outside the measured span.
    ''' </summary>
    Public Property Watch As Integer
        Set(value As Integer)
            grabWatch = value
        End Set
        Get
            Return grabWatch
        End Get
    End Property

    Public Property Luma As Integer
        Set(value As Integer)
            grabLuma = value
        End Set
        Get
            Return grabLuma
        End Get
    End Property

    Public Property LumaMin As Integer
        Set(value As Integer)
            grabLumaMin = value
        End Set
        Get
            Return grabLumaMin
        End Get
    End Property

    Public Property LumaMax As Integer
        Set(value As Integer)
            grabLumaMax = value
        End Set
        Get
            Return grabLumaMax
        End Get
    End Property

    Public Property Season As Integer
        Set(value As Integer)
            lnSeason = value
        End Set
        Get
            Return lnSeason
        End Get
    End Property

    Public Property Weather As Integer
        Set(value As Integer)
            lnWeather = value
        End Set
        Get
            Return lnWeather
        End Get
    End Property

    ''' <summary>
    ''' Maps Weather values 1 to 4 to four fixed labels: clear, cloudy, bright and dark. Any other
    ''' value, including 0 or a negative number, gives an empty string rather than an error.
    ''' </summary>
    Public ReadOnly Property WeatherDesc As String
        Get
            Select Case lnWeather
                Case 1 : Return "맑음"
                Case 2 : Return "흐림"
                Case 3 : Return "밝음"
                Case 4 : Return "어둠"
                Case Else : Return String.Empty
            End Select
        End Get
    End Property

    Public Property GainMode As Integer
        Set(value As Integer)
            lnGainMode = value
        End Set
        Get
            Return lnGainMode
        End Get
    End Property

    Public Property GainTime As Integer
        Set(value As Integer)
            lnGainTime = value
        End Set
        Get
            Return lnGainTime
        End Get
    End Property

    Public Property GainCount As Integer
        Set(value As Integer)
            lnGainCount = value
        End Set
        Get
            Return lnGainCount
        End Get
    End Property

    ''' <summary>
    ''' Written to the camera by all three configuration methods, and again before every frame in
    ''' the trigger loop. A change made here therefore takes effect at the next configure call or
    ''' the next trigger. In live mode GainAuto is Continuous, so the camera starts from this value
    ''' and then adjusts gain itself.
    ''' </summary>
    Public Property GainRaw As Integer
        Set(value As Integer)
            lnGainRaw = value
        End Set
        Get
            Return lnGainRaw
        End Get
    End Property

    ''' <summary>
    ''' Both exposure values are written one after the other on every configure call and every
    ''' trigger frame. TrySetValue returns false instead of throwing for a parameter the camera
    ''' lacks or refuses, so either write may silently fail to apply.
    ''' </summary>
    Public Property ExposureTimeAbs As Integer
        Set(value As Integer)
            lnExposureTimeAbs = value
        End Set
        Get
            Return lnExposureTimeAbs
        End Get
    End Property

    ''' <summary>
    ''' OnConfigLive does not write either exposure value, because ExposureAuto is Continuous there.
    ''' These fields only matter in capture and trigger modes.
    ''' </summary>
    Public Property ExposureTimeRaw As Integer
        Set(value As Integer)
            lnExposureTimeRaw = value
        End Set
        Get
            Return lnExposureTimeRaw
        End Get
    End Property
#End Region

#Region "공통 함수"

    ''' <summary> 카메라 연결 </summary>
    Public Function CameraOpen() As Boolean
        ' Builds a new Camera for lsSerialCode, subscribes the event handlers, opens the device
        ' and sets a heartbeat timeout. Returns True on success. Any exception from these steps is
        ' logged and returns False.
        Try
            ' An empty serial returns False without a log line. SerialCode or CameraSetCode must
            ' supply the serial first.
            If lsSerialCode = String.Empty Then Return False

            grabCamera = New Camera(lsSerialCode)
            ' The handlers are attached before Open, so the opening and opened events that Open
            ' raises reach them.
            AddHandler grabCamera.CameraOpening, AddressOf OnCameraOpening
            ' pylon's Configuration.AcquireContinuous runs when the camera opens and applies its
            ' continuous-acquisition setup. The class's own configuration methods later overwrite
            ' the parameters they cover.
            AddHandler grabCamera.CameraOpened, AddressOf Configuration.AcquireContinuous
            AddHandler grabCamera.CameraClosing, AddressOf OnCameraClosing
            AddHandler grabCamera.CameraClosed, AddressOf OnCameraClosed
            AddHandler grabCamera.ConnectionLost, AddressOf OnConnectionLost

            grabCamera.Open()
            ' The heartbeat is set only after Open, because device parameters can only be reached
            ' on an open camera. IntegerValueCorrection.Nearest rounds 1000 to the closest value
            ' the device accepts instead of failing.
            grabCamera.Parameters(PLTransportLayer.HeartbeatTimeout).TrySetValue(1000, IntegerValueCorrection.Nearest)

            gf_Log_Keep(SectionName, "카메라 " & lnCameraIndex & "번 연결에 완료하였습니다.")
            Return True

        Catch ex As Exception
            gf_Log_Keep(SectionName, "카메라 " & lnCameraIndex & "번 연결에 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
            Return False
        End Try
    End Function

    ''' <summary> 카메라 연결 해제 </summary>
    Public Function CameraClose() As Boolean
        ' Close runs first, while the handlers are still subscribed, so the closing and closed
        ' events get logged. The handlers are then removed and the camera disposed. If no camera
        ' was ever opened, grabCamera is Nothing, the first call throws, and the method logs and
        ' returns False.
        Try
            grabCamera.Close()

            RemoveHandler grabCamera.CameraOpening, AddressOf OnCameraOpening
            RemoveHandler grabCamera.CameraOpened, AddressOf OnCameraOpened
            RemoveHandler grabCamera.CameraClosing, AddressOf OnCameraClosing
            RemoveHandler grabCamera.CameraClosed, AddressOf OnCameraClosed
            RemoveHandler grabCamera.ConnectionLost, AddressOf OnConnectionLost

            grabCamera.Dispose()

            ' The null-conditional call skips this step when no trigger or live loop has ever been
            ' started.
            grabThread?.Abort()

            gf_Log_Keep(SectionName, "카메라 " & lnCameraIndex & "번 끊기에 완료하였습니다.")
            Return True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "카메라 " & lnCameraIndex & "번 끊기에 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
            Return False
        End Try
    End Function

    ''' <summary> 카메라 연결 상태 확인 </summary>
    Public Function CameraStatus() As Boolean
        ' Serves as the guard for CameraInfo, CameraCapture and the trigger and live start
        ' methods. Before any CameraOpen, grabCamera is Nothing and reading IsConnected throws.
        ' The caller then gets False plus a log line instead of an exception.
        Try
            If grabCamera.IsConnected Then Return True

            Return False
        Catch ex As Exception
            gf_Log_Keep(SectionName, "카메라 " & lnCameraIndex & "번 연결 확인에 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
            Return False
        End Try
    End Function

    ''' <summary> 연결 가능한 카메라 조회 </summary>
    Public Function CameraFind(Obj As Object) As Boolean
        ' Fills the ListBox passed as Obj with one line per camera that CameraFinder.Enumerate
        ' reports, then selects the first line. The result is True only when at least one camera
        ' was listed.
        Dim lsTemp As String = String.Empty
        Dim CameraList As List(Of ICameraInfo)
        Dim CameraListBox As ListBox

        Try
            CameraList = CameraFinder.Enumerate

            ' Obj is converted to ListBox on assignment, so passing any other control type throws
            ' and gives False.
            CameraListBox = Obj
            CameraListBox.Items.Clear()

            For Each camInfo As ICameraInfo In CameraList
                lsTemp = ""
                lsTemp = lsTemp & camInfo(CameraInfoKey.ModelName).ToString
                lsTemp = lsTemp & " (" & camInfo(CameraInfoKey.SerialNumber).ToString & ") "
                lsTemp = lsTemp & camInfo(CameraInfoKey.DeviceIpAddress).ToString & Space(100)
                lsTemp = lsTemp & camInfo(CameraInfoKey.ModelName).ToString & "/"
                lsTemp = lsTemp & camInfo(CameraInfoKey.SerialNumber).ToString & "/"
                lsTemp = lsTemp & camInfo(CameraInfoKey.DeviceIpAddress).ToString & "/"

                CameraListBox.Items.Add(lsTemp)
            Next

            ' When no camera is found the list is empty and setting SelectedIndex to 0 throws. An
            ' empty enumeration therefore returns False with a log line, after the list has
            ' already been cleared.
            CameraListBox.SelectedIndex = 0
            CameraListBox = Nothing

            Return True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "카메라 찾기에 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
            Return False
        End Try
    End Function

    ''' <summary> 코드 설정 </summary>
    Public Function CameraSetCode(Obj As Object) As Boolean
        ' Reads the current selection of the ListBox filled by CameraFind. With nothing selected
        ' the index is -1 and the method returns False without logging.
        Try
            Dim CameraListBox As ListBox

            CameraListBox = Obj

            If CameraListBox.SelectedIndex < 0 Then Return False

            ' The selected text goes through gf_Str_StrToCode into lsCameraCode, and field 1 of
            ' that string split on "/" becomes lsSerialCode, the value CameraOpen will open. Only
            ' these two fields change; a camera that is already open is left as it is.
            lsCameraCode = gf_Str_StrToCode(CameraListBox.SelectedItem.ToString)
            lsSerialCode = gf_Str_Split(lsCameraCode, "/", 1)

            CameraListBox = Nothing

            Return True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "카메라 코드설정에 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
            Return False
        End Try
    End Function


    ''' <summary> 카메라 정보 </summary>
    Public Function CameraInfo(Obj As Object) As Boolean
        ' The connection is checked before the list is touched, so a closed or never-opened camera
        ' leaves the ListBox as it was.
        If CameraStatus() = False Then Return False

        Dim CameraListBox As ListBox

        Try
            CameraListBox = Obj
            ' After clearing, one "label : value" row is added per device-info key and per camera
            ' parameter, in roughly the order the configuration methods write them. If any read
            ' throws, the rows added so far stay in the list and the method returns False.
            CameraListBox.Items.Clear()

            CameraListBox.Items.Add("Device Vendor Name              : " & grabCamera.CameraInfo(CameraInfoKey.VendorName))
            CameraListBox.Items.Add("Device Type                     : " & grabCamera.CameraInfo(CameraInfoKey.DeviceType))
            CameraListBox.Items.Add("Device Factory                  : " & grabCamera.CameraInfo(CameraInfoKey.DeviceFactory))
            CameraListBox.Items.Add("Device Model Name               : " & grabCamera.CameraInfo(CameraInfoKey.ModelName))
            CameraListBox.Items.Add("Device Serial Number            : " & grabCamera.CameraInfo(CameraInfoKey.SerialNumber))
            CameraListBox.Items.Add("Device Version                  : " & grabCamera.CameraInfo(CameraInfoKey.DeviceVersion))
            CameraListBox.Items.Add("Device Friendly Name            : " & grabCamera.CameraInfo(CameraInfoKey.FriendlyName))
            CameraListBox.Items.Add("Device Full Name                : " & grabCamera.CameraInfo(CameraInfoKey.FullName))
            CameraListBox.Items.Add("Device Current IP Address       : " & grabCamera.CameraInfo(CameraInfoKey.DeviceCurrentIpConfiguration))
            CameraListBox.Items.Add("Device MAC Address              : " & grabCamera.CameraInfo(CameraInfoKey.DeviceMacAddress))
            CameraListBox.Items.Add("Device IP Address               : " & grabCamera.CameraInfo(CameraInfoKey.DeviceIpAddress))
            CameraListBox.Items.Add("Device Socket Address           : " & grabCamera.CameraInfo(CameraInfoKey.DeviceSocketAddress))
            CameraListBox.Items.Add("Device Remote IP Address        : " & grabCamera.CameraInfo(CameraInfoKey.NetworkInterfaceIpAddress))
            CameraListBox.Items.Add("Device Gateway                  : " & grabCamera.CameraInfo(CameraInfoKey.DefaultGateway))
            CameraListBox.Items.Add("Device Subnet Mask              : " & grabCamera.CameraInfo(CameraInfoKey.SubnetMask))
            CameraListBox.Items.Add("GainAuto                        : " & grabCamera.Parameters(PLCamera.GainAuto).GetValue())
            CameraListBox.Items.Add("GainSelector                    : " & grabCamera.Parameters(PLCamera.GainSelector).GetValue())
            CameraListBox.Items.Add("GainRaw                         : " & grabCamera.Parameters(PLCamera.GainRaw).GetValue())
            CameraListBox.Items.Add("BlackLevelSelector              : " & grabCamera.Parameters(PLCamera.BlackLevelSelector).GetValue())
            CameraListBox.Items.Add("BlackLevelRaw                   : " & grabCamera.Parameters(PLCamera.BlackLevelRaw).GetValue())
            CameraListBox.Items.Add("GammaEnable                     : " & grabCamera.Parameters(PLCamera.GammaEnable).GetValue())
            CameraListBox.Items.Add("DigitalShift                    : " & grabCamera.Parameters(PLCamera.DigitalShift).GetValue())
            CameraListBox.Items.Add("PixelFormat                     : " & grabCamera.Parameters(PLCamera.PixelFormat).GetValue())
            CameraListBox.Items.Add("ReverseX                        : " & grabCamera.Parameters(PLCamera.ReverseX).GetValue())
            CameraListBox.Items.Add("TestImageSelector               : " & grabCamera.Parameters(PLCamera.TestImageSelector).GetValue())
            CameraListBox.Items.Add("Width                           : " & grabCamera.Parameters(PLCamera.Width).GetValue())
            CameraListBox.Items.Add("Height                          : " & grabCamera.Parameters(PLCamera.Height).GetValue())
            CameraListBox.Items.Add("OffsetX                         : " & grabCamera.Parameters(PLCamera.OffsetX).GetValue())
            CameraListBox.Items.Add("OffsetY                         : " & grabCamera.Parameters(PLCamera.OffsetY).GetValue())
            CameraListBox.Items.Add("CenterX                         : " & grabCamera.Parameters(PLCamera.CenterX).GetValue())
            CameraListBox.Items.Add("CenterY                         : " & grabCamera.Parameters(PLCamera.CenterY).GetValue())
            CameraListBox.Items.Add("BinningHorizontal               : " & grabCamera.Parameters(PLCamera.BinningHorizontal).GetValue())
            CameraListBox.Items.Add("BinningVertical                 : " & grabCamera.Parameters(PLCamera.BinningVertical).GetValue())
            CameraListBox.Items.Add("AcquisitionFrameCount           : " & grabCamera.Parameters(PLCamera.AcquisitionFrameCount).GetValue())
            CameraListBox.Items.Add("TriggerSelector                 : " & grabCamera.Parameters(PLCamera.TriggerSelector).GetValue())
            CameraListBox.Items.Add("TriggerMode                     : " & grabCamera.Parameters(PLCamera.TriggerMode).GetValue())
            CameraListBox.Items.Add("TriggerSource                   : " & grabCamera.Parameters(PLCamera.TriggerSource).GetValue())
            CameraListBox.Items.Add("TriggerActivation               : " & grabCamera.Parameters(PLCamera.TriggerActivation).GetValue())
            CameraListBox.Items.Add("TriggerDelayAbs                 : " & grabCamera.Parameters(PLCamera.TriggerDelayAbs).GetValue())
            CameraListBox.Items.Add("ExposureMode                    : " & grabCamera.Parameters(PLCamera.ExposureMode).GetValue())
            CameraListBox.Items.Add("ExposureAuto                    : " & grabCamera.Parameters(PLCamera.ExposureAuto).GetValue())
            CameraListBox.Items.Add("ExposureTimeAbs                 : " & grabCamera.Parameters(PLCamera.ExposureTimeAbs).GetValue())
            CameraListBox.Items.Add("ExposureTimeRaw                 : " & grabCamera.Parameters(PLCamera.ExposureTimeRaw).GetValue())
            CameraListBox.Items.Add("AcquisitionStatusSelector       : " & grabCamera.Parameters(PLCamera.AcquisitionStatusSelector).GetValue())
            CameraListBox.Items.Add("LineSelector                    : " & grabCamera.Parameters(PLCamera.LineSelector).GetValue())
            CameraListBox.Items.Add("LineMode                        : " & grabCamera.Parameters(PLCamera.LineMode).GetValue())
            CameraListBox.Items.Add("LineFormat                      : " & grabCamera.Parameters(PLCamera.LineFormat).GetValue())
            CameraListBox.Items.Add("LineInverter                    : " & grabCamera.Parameters(PLCamera.LineInverter).GetValue())
            CameraListBox.Items.Add("UserOutputSelector              : " & grabCamera.Parameters(PLCamera.UserOutputSelector).GetValue())
            CameraListBox.Items.Add("TimerDelayTimebaseAbs           : " & grabCamera.Parameters(PLCamera.TimerDelayTimebaseAbs).GetValue())
            CameraListBox.Items.Add("TimerDurationTimebaseAbs        : " & grabCamera.Parameters(PLCamera.TimerDurationTimebaseAbs).GetValue())
            CameraListBox.Items.Add("TimerSelector                   : " & grabCamera.Parameters(PLCamera.TimerSelector).GetValue())
            CameraListBox.Items.Add("TimerDelayAbs                   : " & grabCamera.Parameters(PLCamera.TimerDelayAbs).GetValue())
            CameraListBox.Items.Add("TimerDelayRaw                   : " & grabCamera.Parameters(PLCamera.TimerDelayRaw).GetValue())
            CameraListBox.Items.Add("TimerDurationAbs                : " & grabCamera.Parameters(PLCamera.TimerDurationAbs).GetValue())
            CameraListBox.Items.Add("TimerDurationRaw                : " & grabCamera.Parameters(PLCamera.TimerDurationRaw).GetValue())
            CameraListBox.Items.Add("TimerTriggerSource              : " & grabCamera.Parameters(PLCamera.TimerTriggerSource).GetValue())
            CameraListBox.Items.Add("TimerTriggerActivation          : " & grabCamera.Parameters(PLCamera.TimerTriggerActivation).GetValue())
            CameraListBox.Items.Add("CounterSelector                 : " & grabCamera.Parameters(PLCamera.CounterSelector).GetValue())
            CameraListBox.Items.Add("CounterEventSource              : " & grabCamera.Parameters(PLCamera.CounterEventSource).GetValue())
            CameraListBox.Items.Add("CounterResetSource              : " & grabCamera.Parameters(PLCamera.CounterResetSource).GetValue())
            CameraListBox.Items.Add("LUTEnable                       : " & grabCamera.Parameters(PLCamera.LUTEnable).GetValue())
            CameraListBox.Items.Add("ChunkModeActive                 : " & grabCamera.Parameters(PLCamera.ChunkModeActive).GetValue())
            CameraListBox.Items.Add("EventSelector                   : " & grabCamera.Parameters(PLCamera.EventSelector).GetValue())
            CameraListBox.Items.Add("EventNotification               : " & grabCamera.Parameters(PLCamera.EventNotification).GetValue())
            CameraListBox.Items.Add("GevSCPSPacketSize               : " & grabCamera.Parameters(PLCamera.GevSCPSPacketSize).GetValue())
            CameraListBox.Items.Add("GevSCPD                         : " & grabCamera.Parameters(PLCamera.GevSCPD).GetValue())
            CameraListBox.Items.Add("GevSCFTD                        : " & grabCamera.Parameters(PLCamera.GevSCFTD).GetValue())
            CameraListBox.Items.Add("GevSCBWR                        : " & grabCamera.Parameters(PLCamera.GevSCBWR).GetValue())
            CameraListBox.Items.Add("GevSCBWRA                       : " & grabCamera.Parameters(PLCamera.GevSCBWRA).GetValue())
            CameraListBox.Items.Add("GevSCPSDoNotFragment            : " & grabCamera.Parameters(PLCamera.GevSCPSDoNotFragment).GetValue())
            CameraListBox.Items.Add("AutoTargetValue                 : " & grabCamera.Parameters(PLCamera.AutoTargetValue).GetValue())
            CameraListBox.Items.Add("AutoGainRawLowerLimit           : " & grabCamera.Parameters(PLCamera.AutoGainRawLowerLimit).GetValue())
            CameraListBox.Items.Add("AutoGainRawUpperLimit           : " & grabCamera.Parameters(PLCamera.AutoGainRawUpperLimit).GetValue())
            CameraListBox.Items.Add("AutoExposureTimeAbsLowerLimit   : " & grabCamera.Parameters(PLCamera.AutoExposureTimeAbsLowerLimit).GetValue())
            CameraListBox.Items.Add("AutoExposureTimeAbsUpperLimit   : " & grabCamera.Parameters(PLCamera.AutoExposureTimeAbsUpperLimit).GetValue())
            CameraListBox.Items.Add("AutoFunctionProfile             : " & grabCamera.Parameters(PLCamera.AutoFunctionProfile).GetValue())
            CameraListBox.Items.Add("AutoFunctionAOISelector         : " & grabCamera.Parameters(PLCamera.AutoFunctionAOISelector).GetValue())
            CameraListBox.Items.Add("AutoFunctionAOIWidth            : " & grabCamera.Parameters(PLCamera.AutoFunctionAOIWidth).GetValue())
            CameraListBox.Items.Add("AutoFunctionAOIHeight           : " & grabCamera.Parameters(PLCamera.AutoFunctionAOIHeight).GetValue())
            CameraListBox.Items.Add("AutoFunctionAOIOffsetX          : " & grabCamera.Parameters(PLCamera.AutoFunctionAOIOffsetX).GetValue())
            CameraListBox.Items.Add("AutoFunctionAOIOffsetY          : " & grabCamera.Parameters(PLCamera.AutoFunctionAOIOffsetY).GetValue())
            CameraListBox.Items.Add("AutoFunctionAOIUsageIntensity   : " & grabCamera.Parameters(PLCamera.AutoFunctionAOIUsageIntensity).GetValue())
            CameraListBox.Items.Add("AutoFunctionAOIUsageWhiteBalance: " & grabCamera.Parameters(PLCamera.AutoFunctionAOIUsageWhiteBalance).GetValue())
            CameraListBox.Items.Add("ParameterSelector               : " & grabCamera.Parameters(PLCamera.ParameterSelector).GetValue())
            CameraListBox.Items.Add("RemoveLimits                    : " & grabCamera.Parameters(PLCamera.RemoveLimits).GetValue())
            CameraListBox.Items.Add("AcquisitionMode                 : " & grabCamera.Parameters(PLCamera.AcquisitionMode).GetValue())
            ' The last four camera rows report access flags of TriggerSoftware and GammaEnable
            ' instead of parameter values.
            CameraListBox.Items.Add("TriggerSoftware writable        : " & grabCamera.Parameters(PLCamera.TriggerSoftware).IsWritable)
            CameraListBox.Items.Add("GammaEnable writable            : " & grabCamera.Parameters(PLCamera.GammaEnable).IsWritable)
            CameraListBox.Items.Add("GammaEnable readable            : " & grabCamera.Parameters(PLCamera.GammaEnable).IsReadable)
            CameraListBox.Items.Add("GammaEnable empty               : " & grabCamera.Parameters(PLCamera.GammaEnable).IsEmpty)
            ' act is a freshly constructed ActionCommandTrigger that is never linked to
            ' grabCamera. The three rows that follow show that object's own values, not settings
            ' read from the camera.
            Dim act As ActionCommandTrigger = New ActionCommandTrigger
            CameraListBox.Items.Add("Action Trigger > Group Mask     : " & act.GroupMask.ToString)
            CameraListBox.Items.Add("Action Trigger > Group Key      : " & act.GroupKey.ToString)
            CameraListBox.Items.Add("Action Trigger > Device Key     : " & act.DeviceKey.ToString)

            ' Selecting the first row scrolls the list back to the top after it is refilled.
            CameraListBox.SelectedIndex = 0
            gf_Log_Keep(SectionName, "카메라 " & lnCameraIndex & "번 정보 확인에 완료하였습니다.")

            Return True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "카메라 " & lnCameraIndex & "번 정보 확인에 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
            Return False
        End Try
    End Function

#End Region

#Region "촬영 함수"
    ''' <summary> 캡쳐 </summary>
    Public Function CameraCapture() As Boolean
        ' No frame is grabbed here; the method only reapplies the free-running capture parameter
        ' set. OnConfigCapture catches its own errors and returns False rather than throwing, so
        ' this method logs completion and returns True whenever the camera is connected.
        If CameraStatus() = False Then Return False

        Try
            OnConfigCapture()
            gf_Log_Keep(SectionName, "카메라 " & lnCameraIndex & "번 캡쳐를 완료하였습니다.")
            Return True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "카메라 " & lnCameraIndex & "번 캡쳐에 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
            Return False
        End Try
    End Function

    ''' <summary> 트리거 시작 </summary>
    Public Function CameraTriggerStart() As Boolean
        ' The flag is set before the thread starts, so the loop's first While test passes.
        ' Configuration finishes on the calling thread before the worker exists.
        If CameraStatus() = False Then Return False

        Try
            grabFlag = True
            OnConfigTrigger()
            ' A new thread is created on every start and replaces the reference in grabThread.
            ' IsBackground keeps a loop that is still waiting for a trigger from holding the
            ' process open at exit.
            grabThread = New Thread(Sub() OnCameraTrigger())
            grabThread.IsBackground = True
            grabThread.Start()

            gf_Log_Keep(SectionName, "카메라 " & lnCameraIndex & "번 트리거 시작하였습니다.")
            Return True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "카메라 " & lnCameraIndex & "번 트리거 시작에 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
            Return False
        End Try
    End Function

    ''' <summary> 트리거 중지 </summary>
    Public Function CameraTriggerStop() As Boolean
        ' Clears the flag first, then OnConfigCapture turns FrameStart triggering off. This lets
        ' the camera produce a frame without a Line1 pulse, so a RetrieveResult waiting in the
        ' trigger loop can return, see the cleared flag and exit. Join then waits for that exit.
        ' Without the reconfigure, Join would wait for the next line pulse or the very long grab
        ' timeout.
        If CameraStatus() = False Then Return False

        Try
            grabFlag = False
            OnConfigCapture()
            ' If no loop was ever started, grabThread is Nothing and Join throws. The method then
            ' returns False, although the flag and camera settings have already been changed.
            grabThread.Join()
            gf_Log_Keep(SectionName, "카메라 " & lnCameraIndex & "번 트리거 정지하였습니다.")
            Return True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "카메라 " & lnCameraIndex & "번 트리거 정지에 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
            Return False
        End Try
    End Function

    ''' <summary> 라이브 시작 </summary>
    Public Function CameraLiveStart() As Boolean
        ' Follows the same order as trigger start, using the live parameter set and the live loop:
        ' the flag is set, the camera is configured, then the background thread starts.
        If CameraStatus() = False Then Return False

        Try
            grabFlag = True
            OnConfigLive()
            grabThread = New Thread(Sub() OnCameraLive())
            grabThread.IsBackground = True
            grabThread.Start()
            gf_Log_Keep(SectionName, "카메라 " & lnCameraIndex & "번 라이브 시작하였습니다.")
            Return True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "카메라 " & lnCameraIndex & "번 라이브 시작에 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
            Return False
        End Try
    End Function

    ''' <summary> 라이브 중지 </summary>
    Public Function CameraLiveStop() As Boolean
        ' Unlike the trigger stop, this method neither checks the connection nor joins the thread.
        ' It returns as soon as the flag is cleared and the capture settings are reapplied; the
        ' live thread stops at its next frame or its 5000 ms timeout and closes the display window
        ' itself. On a camera that was never opened, OnConfigCapture logs its own failure and this
        ' still returns True.
        Try
            grabFlag = False
            OnConfigCapture()
            gf_Log_Keep(SectionName, "카메라 " & lnCameraIndex & "번 라이브 정지하였습니다.")
            Return True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "카메라 " & lnCameraIndex & "번 라이브 정지에 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
            Return False
        End Try
    End Function


#End Region

#Region "내부 함수"

    ''' <summary> 카메라 트리거 </summary>
    Private Function OnCameraTrigger() As Boolean

        ' 측정 시작 시간
        Dim lnStartTime As Integer = 0

        ' 측정 종료 시간
        Dim lnEndTime As Integer = 0

        ' Runs on grabThread. Each pass rewrites gain and exposure, starts the grabber, waits for
        ' one frame, saves it as JPEG, reports to the UI, then stops the grabber, so the grabber
        ' runs only while a frame is awaited. The Boolean result is discarded by the thread lambda
        ' that calls it.
        Try
            While (grabFlag)

                ' Gain and exposure are written again before every frame, so changes made through
                ' GainRaw, ExposureTimeAbs and ExposureTimeRaw while triggering apply from the next
                ' trigger on.
                grabCamera.Parameters(PLCamera.GainRaw).TrySetValue(lnGainRaw)                             ' 게인 설정
                grabCamera.Parameters(PLCamera.ExposureTimeAbs).TrySetValue(lnExposureTimeAbs)
                grabCamera.Parameters(PLCamera.ExposureTimeRaw).TrySetValue(lnExposureTimeRaw)

                ' The buffer count is set on every pass while the grabber is stopped, just before
                ' Start.
                grabCamera.Parameters(PLCameraInstance.MaxNumBuffer).SetValue(5)

                grabCamera.StreamGrabber.Start()
                ' The timeout is 2,100,000,000 ms, about 24 days, so in practice the call waits
                ' for a Line1 pulse, or for a free-run frame after a stop request, rather than
                ' timing out. A timeout or a grab error throws into the Catch.
                Dim grabResult As IGrabResult = grabCamera.StreamGrabber.RetrieveResult(2100000000, TimeoutHandling.ThrowException)

                ' A frame that arrives after the stop request is neither saved nor reported.
                If grabFlag = False Then Exit While

                If grabResult.GrabSucceeded Then

                    ' The timing covers only the JPEG save. For example, TickCount 50000 before
                    ' and 50042 after gives a Watch of 42 ms.
                    lnStartTime = Environment.TickCount

                    ' The file name is the current second as two digits, in a res folder under the
                    ' application's base directory. A frame at hh:mm:07 goes to res\07.jpg, so
                    ' there are at most 60 names, and a later frame in the same second of any
                    ' minute overwrites the earlier file.
                    grabFilePath = AppDomain.CurrentDomain.BaseDirectory & "res\" & Format(Now, "ss") & ".jpg"

                    ImagePersistence.Save(ImageFileFormat.Jpeg, grabFilePath, grabResult)

                    lnEndTime = Environment.TickCount

                    grabWatch = lnEndTime - lnStartTime

                    ' Invoke runs OnCameraSave on the text box's UI thread and blocks this loop
                    ' until it returns. When InvokeRequired is False, that frame is saved but not
                    ' reported.
                    If grabtxtBox.InvokeRequired Then
                        grabtxtBox.Invoke(New MethodInvoker(Sub() OnCameraSave()))
                    End If
                End If

                ' The grab result is released and the grabber stopped at the end of each pass, so
                ' the next pass begins with parameter writes on a stopped grabber.
                grabResult.Dispose()
                grabCamera.StreamGrabber.Stop()
            End While

            ' The normal exit and the error exit both leave the flag False and the grabber
            ' stopped, so a later start begins from the same state. Only the error path logs.
            grabFlag = False
            grabCamera.StreamGrabber.Stop()
            Return True
        Catch ex As Exception
            grabFlag = False
            grabCamera.StreamGrabber.Stop()
            gf_Log_Keep(SectionName, "카메라 " & lnCameraIndex & "번 트리거중 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
            Return False
        End Try
    End Function


    ''' <summary> 라이브 영상 실행 </summary>
    Private Function OnCameraLive() As Boolean
        ' Runs on grabThread. Unlike the trigger loop, the grabber is started once and runs
        ' continuously, and each good frame is shown in pylon's image window 0 rather than saved.
        Try

            grabCamera.Parameters(PLCameraInstance.MaxNumBuffer).SetValue(5)

            grabCamera.StreamGrabber.Start()

            While (grabFlag)
                ' With a 5000 ms timeout and ThrowException, a gap of more than 5 s between frames
                ' throws into the Catch. That ends live view with the grabber stopped and a log
                ' line.
                Dim grabResult As IGrabResult = grabCamera.StreamGrabber.RetrieveResult(5000, TimeoutHandling.ThrowException)

                If grabFlag = False Then Exit While

                If (grabResult.GrabSucceeded) Then
                    ImageWindow.DisplayImage(0, grabResult)
                End If
                grabResult.Dispose()
            End While

            ' The display window is closed only on this normal exit path; the Catch does not close
            ' it.
            ImageWindow.Close(0)
            grabFlag = False
            grabCamera.StreamGrabber.Stop()

            Return True
        Catch ex As Exception
            ' As in the trigger loop, an error ends live view with the grabber stopped.
            grabFlag = False
            grabCamera.StreamGrabber.Stop()
            gf_Log_Keep(SectionName, "카메라 " & lnCameraIndex & "번 라이브중 오류가 발생하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
            Return False
        End Try
    End Function

    ''' <summary> 트리거 후 이미지 파일 화면 출력 </summary>
    Private Function OnCameraSave() As Boolean
        ' Runs on the UI thread through Invoke from the trigger loop, after the JPEG has already
        ' been written. Its only work is the mode hand-off and the text box update.
        Try
            ' The mode falls back to "SAVE" before the text box shows it, so a value set through Grab
            ' is reported for one saved frame only, and one set while the report is handled holds.
            Dim lsMode As String = grabMode
            grabMode = "SAVE"
            grabtxtBox.Text = lsMode
            Return True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "카메라 " & lnCameraIndex & "번 촬영 저장중 오류가 발생하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
            Return False
        End Try
    End Function

    ''' <summary> 단일 캡쳐 설정 </summary>
    Private Function OnConfigCapture() As Boolean
        ' Writes the full free-running parameter set: both the AcquisitionStart and FrameStart
        ' triggers off, gain and exposure auto off, and gain and exposure taken from the fields.
        ' TrySetValue returns false instead of throwing for a parameter the device lacks or
        ' refuses, so a partly applied set goes unnoticed. Only a thrown exception, such as one
        ' from grabCamera being Nothing, reaches the Catch.
        Try

            grabCamera.Parameters(PLCamera.GainAuto).TrySetValue("Off")
            grabCamera.Parameters(PLCamera.GainSelector).TrySetValue("All")
            grabCamera.Parameters(PLCamera.GainRaw).TrySetValue(lnGainRaw)
            grabCamera.Parameters(PLCamera.BlackLevelSelector).TrySetValue("All")
            grabCamera.Parameters(PLCamera.BlackLevelRaw).TrySetValue(0)
            grabCamera.Parameters(PLCamera.GammaEnable).TrySetValue(False)
            grabCamera.Parameters(PLCamera.DigitalShift).TrySetValue(0)
            grabCamera.Parameters(PLCamera.PixelFormat).TrySetValue("Mono8")
            grabCamera.Parameters(PLCamera.ReverseX).TrySetValue(False)
            grabCamera.Parameters(PLCamera.TestImageSelector).TrySetValue("Off")
            grabCamera.Parameters(PLCamera.Width).TrySetValue(1280)
            grabCamera.Parameters(PLCamera.Height).TrySetValue(960)
            grabCamera.Parameters(PLCamera.OffsetX).TrySetValue(0)
            grabCamera.Parameters(PLCamera.OffsetY).TrySetValue(0)
            grabCamera.Parameters(PLCamera.CenterX).TrySetValue(True)
            grabCamera.Parameters(PLCamera.CenterY).TrySetValue(True)
            grabCamera.Parameters(PLCamera.BinningHorizontal).TrySetValue(1)
            grabCamera.Parameters(PLCamera.BinningVertical).TrySetValue(1)
            grabCamera.Parameters(PLCamera.AcquisitionFrameCount).TrySetValue(1)
            ' Each TriggerMode, TriggerSource, TriggerActivation and TriggerDelayAbs write applies
            ' to whichever trigger the preceding TriggerSelector chose, so the selector must come
            ' first. The same rule holds below for LineSelector, EventSelector and
            ' AutoFunctionAOISelector groups.
            grabCamera.Parameters(PLCamera.TriggerSelector).TrySetValue("AcquisitionStart")
            grabCamera.Parameters(PLCamera.TriggerMode).TrySetValue("Off")
            grabCamera.Parameters(PLCamera.TriggerSource).TrySetValue("Line1")
            grabCamera.Parameters(PLCamera.TriggerActivation).TrySetValue("RisingEdge")
            grabCamera.Parameters(PLCamera.TriggerDelayAbs).TrySetValue(0)
            grabCamera.Parameters(PLCamera.TriggerSelector).TrySetValue("FrameStart")
            grabCamera.Parameters(PLCamera.TriggerMode).TrySetValue("Off")
            grabCamera.Parameters(PLCamera.TriggerSource).TrySetValue("Line1")
            grabCamera.Parameters(PLCamera.TriggerActivation).TrySetValue("RisingEdge")
            grabCamera.Parameters(PLCamera.TriggerDelayAbs).TrySetValue(0)
            grabCamera.Parameters(PLCamera.ExposureMode).TrySetValue("Timed")
            grabCamera.Parameters(PLCamera.ExposureAuto).TrySetValue("Off")
            grabCamera.Parameters(PLCamera.ExposureTimeAbs).TrySetValue(lnExposureTimeAbs)
            grabCamera.Parameters(PLCamera.ExposureTimeRaw).TrySetValue(lnExposureTimeRaw)
            grabCamera.Parameters(PLCamera.AcquisitionStatusSelector).TrySetValue("FrameTriggerWait")
            ' Line1 becomes a debounced opto-coupled input, the source the trigger set uses for
            ' FrameStart. Out1 becomes an output driven by ExposureActive, so it follows the
            ' exposure.
            grabCamera.Parameters(PLCamera.LineSelector).TrySetValue("Line1")
            grabCamera.Parameters(PLCamera.LineMode).TrySetValue("Input")
            grabCamera.Parameters(PLCamera.LineFormat).TrySetValue("OptoCoupled")
            grabCamera.Parameters(PLCamera.LineInverter).TrySetValue(False)
            grabCamera.Parameters(PLCamera.LineDebouncerTimeAbs).TrySetValue(1000)
            grabCamera.Parameters(PLCamera.LineSelector).TrySetValue("Out1")
            grabCamera.Parameters(PLCamera.LineMode).TrySetValue("Output")
            grabCamera.Parameters(PLCamera.LineFormat).TrySetValue("OptoCoupled")
            grabCamera.Parameters(PLCamera.LineSource).TrySetValue("ExposureActive")
            grabCamera.Parameters(PLCamera.LineInverter).TrySetValue(False)
            grabCamera.Parameters(PLCamera.UserOutputSelector).TrySetValue("UserOutput1")
            grabCamera.Parameters(PLCamera.SequenceEnable).TrySetValue(False)
            grabCamera.Parameters(PLCamera.TimerDelayTimebaseAbs).TrySetValue(1)
            grabCamera.Parameters(PLCamera.TimerDurationTimebaseAbs).TrySetValue(1)
            grabCamera.Parameters(PLCamera.TimerSelector).TrySetValue("Timer1")
            grabCamera.Parameters(PLCamera.TimerDelayAbs).TrySetValue(0)
            grabCamera.Parameters(PLCamera.TimerDelayRaw).TrySetValue(0)
            grabCamera.Parameters(PLCamera.TimerDurationAbs).TrySetValue(4095)
            grabCamera.Parameters(PLCamera.TimerDurationRaw).TrySetValue(4095)
            grabCamera.Parameters(PLCamera.TimerTriggerSource).TrySetValue("ExposureStart")
            grabCamera.Parameters(PLCamera.TimerTriggerActivation).TrySetValue("RisingEdge")
            grabCamera.Parameters(PLCamera.CounterSelector).TrySetValue("Counter1")
            grabCamera.Parameters(PLCamera.CounterEventSource).TrySetValue("FrameTrigger")
            grabCamera.Parameters(PLCamera.CounterResetSource).TrySetValue("Off")
            grabCamera.Parameters(PLCamera.LUTEnable).TrySetValue(False)
            grabCamera.Parameters(PLCamera.ChunkModeActive).TrySetValue(False)
            ' The six EventSelector and EventNotification pairs turn notification off for each
            ' listed event in turn.
            grabCamera.Parameters(PLCamera.EventSelector).TrySetValue("ExposureEnd")
            grabCamera.Parameters(PLCamera.EventNotification).TrySetValue("Off")
            grabCamera.Parameters(PLCamera.EventSelector).TrySetValue("FrameStartOvertrigger")
            grabCamera.Parameters(PLCamera.EventNotification).TrySetValue("Off")
            grabCamera.Parameters(PLCamera.EventSelector).TrySetValue("AcquisitionStartOvertrigger")
            grabCamera.Parameters(PLCamera.EventNotification).TrySetValue("Off")
            grabCamera.Parameters(PLCamera.EventSelector).TrySetValue("FrameStart")
            grabCamera.Parameters(PLCamera.EventNotification).TrySetValue("Off")
            grabCamera.Parameters(PLCamera.EventSelector).TrySetValue("AcquisitionStart")
            grabCamera.Parameters(PLCamera.EventNotification).TrySetValue("Off")
            grabCamera.Parameters(PLCamera.EventSelector).TrySetValue("EventOverrun")
            grabCamera.Parameters(PLCamera.EventNotification).TrySetValue("Off")
            ' Streaming transport settings: packet size 1500 with inter-packet and
            ' frame-transmission delays and bandwidth reserve values, and no fragmentation.
            grabCamera.Parameters(PLCamera.GevSCPSPacketSize).TrySetValue(1500)
            grabCamera.Parameters(PLCamera.GevSCPD).TrySetValue(1500)
            grabCamera.Parameters(PLCamera.GevSCFTD).TrySetValue(1500)
            grabCamera.Parameters(PLCamera.GevSCBWR).TrySetValue(10)
            grabCamera.Parameters(PLCamera.GevSCBWRA).TrySetValue(10)
            grabCamera.Parameters(PLCamera.GevSCPSDoNotFragment).TrySetValue(True)
            ' The auto-function target, limits and the two full-frame AOIs have no effect here
            ' while GainAuto and ExposureAuto are Off. They come into play in live mode, where
            ' OnConfigLive writes the same values and turns both autos on.
            grabCamera.Parameters(PLCamera.AutoTargetValue).TrySetValue(128)
            grabCamera.Parameters(PLCamera.AutoGainRawLowerLimit).TrySetValue(300)
            grabCamera.Parameters(PLCamera.AutoGainRawUpperLimit).TrySetValue(850)
            grabCamera.Parameters(PLCamera.AutoExposureTimeAbsLowerLimit).TrySetValue(16)
            grabCamera.Parameters(PLCamera.AutoExposureTimeAbsUpperLimit).TrySetValue(500000)
            grabCamera.Parameters(PLCamera.AutoFunctionProfile).TrySetValue("GainMinimum")
            grabCamera.Parameters(PLCamera.AutoFunctionAOISelector).TrySetValue("AOI1")
            grabCamera.Parameters(PLCamera.AutoFunctionAOIWidth).TrySetValue(1280)
            grabCamera.Parameters(PLCamera.AutoFunctionAOIHeight).TrySetValue(960)
            grabCamera.Parameters(PLCamera.AutoFunctionAOIOffsetX).TrySetValue(0)
            grabCamera.Parameters(PLCamera.AutoFunctionAOIOffsetY).TrySetValue(0)
            grabCamera.Parameters(PLCamera.AutoFunctionAOIUsageIntensity).TrySetValue(True)
            grabCamera.Parameters(PLCamera.AutoFunctionAOIUsageWhiteBalance).TrySetValue(False)
            grabCamera.Parameters(PLCamera.AutoFunctionAOISelector).TrySetValue("AOI2")
            grabCamera.Parameters(PLCamera.AutoFunctionAOIWidth).TrySetValue(1280)
            grabCamera.Parameters(PLCamera.AutoFunctionAOIHeight).TrySetValue(960)
            grabCamera.Parameters(PLCamera.AutoFunctionAOIOffsetX).TrySetValue(0)
            grabCamera.Parameters(PLCamera.AutoFunctionAOIOffsetY).TrySetValue(0)
            grabCamera.Parameters(PLCamera.AutoFunctionAOIUsageIntensity).TrySetValue(True)
            grabCamera.Parameters(PLCamera.AutoFunctionAOIUsageWhiteBalance).TrySetValue(False)
            grabCamera.Parameters(PLCamera.ParameterSelector).TrySetValue("Gain")
            grabCamera.Parameters(PLCamera.RemoveLimits).TrySetValue(True)
            ' All three parameter sets use Continuous acquisition mode. Capture and trigger differ
            ' only in whether frames wait for a line pulse.
            grabCamera.Parameters(PLCamera.AcquisitionMode).TrySetValue("Continuous")

            Return True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "카메라 " & lnCameraIndex & "번 캡쳐 설정에 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
            Return False
        End Try
    End Function

    ''' <summary> 다중 트리거 설정 </summary>
    Public Function OnConfigTrigger() As Boolean
        ' Identical to OnConfigCapture except for the FrameStart TriggerMode write. It is the
        ' configuration CameraTriggerStart applies before the trigger loop starts.
        Try
            grabCamera.Parameters(PLCamera.GainAuto).TrySetValue("Off")
            grabCamera.Parameters(PLCamera.GainSelector).TrySetValue("All")
            grabCamera.Parameters(PLCamera.GainRaw).TrySetValue(lnGainRaw)
            grabCamera.Parameters(PLCamera.BlackLevelSelector).TrySetValue("All")
            grabCamera.Parameters(PLCamera.BlackLevelRaw).TrySetValue(0)
            grabCamera.Parameters(PLCamera.GammaEnable).TrySetValue(False)
            grabCamera.Parameters(PLCamera.DigitalShift).TrySetValue(0)
            grabCamera.Parameters(PLCamera.PixelFormat).TrySetValue("Mono8")
            grabCamera.Parameters(PLCamera.ReverseX).TrySetValue(False)
            grabCamera.Parameters(PLCamera.TestImageSelector).TrySetValue("Off")
            grabCamera.Parameters(PLCamera.Width).TrySetValue(1280)
            grabCamera.Parameters(PLCamera.Height).TrySetValue(960)
            grabCamera.Parameters(PLCamera.OffsetX).TrySetValue(0)
            grabCamera.Parameters(PLCamera.OffsetY).TrySetValue(0)
            grabCamera.Parameters(PLCamera.CenterX).TrySetValue(True)
            grabCamera.Parameters(PLCamera.CenterY).TrySetValue(True)
            grabCamera.Parameters(PLCamera.BinningHorizontal).TrySetValue(1)
            grabCamera.Parameters(PLCamera.BinningVertical).TrySetValue(1)
            grabCamera.Parameters(PLCamera.AcquisitionFrameCount).TrySetValue(1)
            grabCamera.Parameters(PLCamera.TriggerSelector).TrySetValue("AcquisitionStart")
            grabCamera.Parameters(PLCamera.TriggerMode).TrySetValue("Off")
            grabCamera.Parameters(PLCamera.TriggerSource).TrySetValue("Line1")
            grabCamera.Parameters(PLCamera.TriggerActivation).TrySetValue("RisingEdge")
            grabCamera.Parameters(PLCamera.TriggerDelayAbs).TrySetValue(0)
            grabCamera.Parameters(PLCamera.TriggerSelector).TrySetValue("FrameStart")
            ' This single write makes each frame wait for a rising edge on Line1, debounced by
            ' 1000. That edge is what the trigger loop's RetrieveResult is waiting for; setting it
            ' back to Off, as OnConfigCapture does, lets frames run free.
            grabCamera.Parameters(PLCamera.TriggerMode).TrySetValue("On")
            grabCamera.Parameters(PLCamera.TriggerSource).TrySetValue("Line1")
            grabCamera.Parameters(PLCamera.TriggerActivation).TrySetValue("RisingEdge")
            grabCamera.Parameters(PLCamera.TriggerDelayAbs).TrySetValue(0)
            grabCamera.Parameters(PLCamera.ExposureMode).TrySetValue("Timed")
            grabCamera.Parameters(PLCamera.ExposureAuto).TrySetValue("Off")
            grabCamera.Parameters(PLCamera.ExposureTimeAbs).TrySetValue(lnExposureTimeAbs)
            grabCamera.Parameters(PLCamera.ExposureTimeRaw).TrySetValue(lnExposureTimeRaw)
            grabCamera.Parameters(PLCamera.AcquisitionStatusSelector).TrySetValue("FrameTriggerWait")
            grabCamera.Parameters(PLCamera.LineSelector).TrySetValue("Line1")
            grabCamera.Parameters(PLCamera.LineMode).TrySetValue("Input")
            grabCamera.Parameters(PLCamera.LineFormat).TrySetValue("OptoCoupled")
            grabCamera.Parameters(PLCamera.LineInverter).TrySetValue(False)
            grabCamera.Parameters(PLCamera.LineDebouncerTimeAbs).TrySetValue(1000)
            grabCamera.Parameters(PLCamera.LineSelector).TrySetValue("Out1")
            grabCamera.Parameters(PLCamera.LineMode).TrySetValue("Output")
            grabCamera.Parameters(PLCamera.LineFormat).TrySetValue("OptoCoupled")
            grabCamera.Parameters(PLCamera.LineSource).TrySetValue("ExposureActive")
            grabCamera.Parameters(PLCamera.LineInverter).TrySetValue(False)
            grabCamera.Parameters(PLCamera.UserOutputSelector).TrySetValue("UserOutput1")
            grabCamera.Parameters(PLCamera.SequenceEnable).TrySetValue(False)
            grabCamera.Parameters(PLCamera.TimerDelayTimebaseAbs).TrySetValue(1)
            grabCamera.Parameters(PLCamera.TimerDurationTimebaseAbs).TrySetValue(1)
            grabCamera.Parameters(PLCamera.TimerSelector).TrySetValue("Timer1")
            grabCamera.Parameters(PLCamera.TimerDelayAbs).TrySetValue(0)
            grabCamera.Parameters(PLCamera.TimerDelayRaw).TrySetValue(0)
            grabCamera.Parameters(PLCamera.TimerDurationAbs).TrySetValue(4095)
            grabCamera.Parameters(PLCamera.TimerDurationRaw).TrySetValue(4095)
            grabCamera.Parameters(PLCamera.TimerTriggerSource).TrySetValue("ExposureStart")
            grabCamera.Parameters(PLCamera.TimerTriggerActivation).TrySetValue("RisingEdge")
            grabCamera.Parameters(PLCamera.CounterSelector).TrySetValue("Counter1")
            grabCamera.Parameters(PLCamera.CounterEventSource).TrySetValue("FrameTrigger")
            grabCamera.Parameters(PLCamera.CounterResetSource).TrySetValue("Off")
            grabCamera.Parameters(PLCamera.LUTEnable).TrySetValue(False)
            grabCamera.Parameters(PLCamera.ChunkModeActive).TrySetValue(False)
            grabCamera.Parameters(PLCamera.EventSelector).TrySetValue("ExposureEnd")
            grabCamera.Parameters(PLCamera.EventNotification).TrySetValue("Off")
            grabCamera.Parameters(PLCamera.EventSelector).TrySetValue("FrameStartOvertrigger")
            grabCamera.Parameters(PLCamera.EventNotification).TrySetValue("Off")
            grabCamera.Parameters(PLCamera.EventSelector).TrySetValue("AcquisitionStartOvertrigger")
            grabCamera.Parameters(PLCamera.EventNotification).TrySetValue("Off")
            grabCamera.Parameters(PLCamera.EventSelector).TrySetValue("FrameStart")
            grabCamera.Parameters(PLCamera.EventNotification).TrySetValue("Off")
            grabCamera.Parameters(PLCamera.EventSelector).TrySetValue("AcquisitionStart")
            grabCamera.Parameters(PLCamera.EventNotification).TrySetValue("Off")
            grabCamera.Parameters(PLCamera.EventSelector).TrySetValue("EventOverrun")
            grabCamera.Parameters(PLCamera.EventNotification).TrySetValue("Off")
            grabCamera.Parameters(PLCamera.GevSCPSPacketSize).TrySetValue(1500)
            grabCamera.Parameters(PLCamera.GevSCPD).TrySetValue(1500)
            grabCamera.Parameters(PLCamera.GevSCFTD).TrySetValue(1500)
            grabCamera.Parameters(PLCamera.GevSCBWR).TrySetValue(10)
            grabCamera.Parameters(PLCamera.GevSCBWRA).TrySetValue(10)
            grabCamera.Parameters(PLCamera.GevSCPSDoNotFragment).TrySetValue(True)
            grabCamera.Parameters(PLCamera.AutoTargetValue).TrySetValue(128)
            grabCamera.Parameters(PLCamera.AutoGainRawLowerLimit).TrySetValue(300)
            grabCamera.Parameters(PLCamera.AutoGainRawUpperLimit).TrySetValue(850)
            grabCamera.Parameters(PLCamera.AutoExposureTimeAbsLowerLimit).TrySetValue(16)
            grabCamera.Parameters(PLCamera.AutoExposureTimeAbsUpperLimit).TrySetValue(500000)
            grabCamera.Parameters(PLCamera.AutoFunctionProfile).TrySetValue("GainMinimum")
            grabCamera.Parameters(PLCamera.AutoFunctionAOISelector).TrySetValue("AOI1")
            grabCamera.Parameters(PLCamera.AutoFunctionAOIWidth).TrySetValue(1280)
            grabCamera.Parameters(PLCamera.AutoFunctionAOIHeight).TrySetValue(960)
            grabCamera.Parameters(PLCamera.AutoFunctionAOIOffsetX).TrySetValue(0)
            grabCamera.Parameters(PLCamera.AutoFunctionAOIOffsetY).TrySetValue(0)
            grabCamera.Parameters(PLCamera.AutoFunctionAOIUsageIntensity).TrySetValue(True)
            grabCamera.Parameters(PLCamera.AutoFunctionAOIUsageWhiteBalance).TrySetValue(False)
            grabCamera.Parameters(PLCamera.AutoFunctionAOISelector).TrySetValue("AOI2")
            grabCamera.Parameters(PLCamera.AutoFunctionAOIWidth).TrySetValue(1280)
            grabCamera.Parameters(PLCamera.AutoFunctionAOIHeight).TrySetValue(960)
            grabCamera.Parameters(PLCamera.AutoFunctionAOIOffsetX).TrySetValue(0)
            grabCamera.Parameters(PLCamera.AutoFunctionAOIOffsetY).TrySetValue(0)
            grabCamera.Parameters(PLCamera.AutoFunctionAOIUsageIntensity).TrySetValue(True)
            grabCamera.Parameters(PLCamera.AutoFunctionAOIUsageWhiteBalance).TrySetValue(False)
            grabCamera.Parameters(PLCamera.ParameterSelector).TrySetValue("Gain")
            grabCamera.Parameters(PLCamera.RemoveLimits).TrySetValue(True)
            grabCamera.Parameters(PLCamera.AcquisitionMode).TrySetValue("Continuous")


            Return True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "카메라 " & lnCameraIndex & "번 트리거 설정에 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Differs from the capture set in five places. GainAuto and ExposureAuto are Continuous, so
    ''' the camera steers toward AutoTargetValue 128 within raw gain 300 to 850 and exposure 16 to
    ''' 500000, using the GainMinimum profile. No exposure values are written, CenterX and CenterY
    ''' are False, and Out1 follows UserOutput instead of ExposureActive. Triggering stays off, so
    ''' frames arrive continuously for the live loop.
    ''' </summary>
    Private Function OnConfigLive() As Boolean
        Try
            grabCamera.Parameters(PLCamera.GainAuto).TrySetValue("Continuous")
            grabCamera.Parameters(PLCamera.GainSelector).TrySetValue("All")
            grabCamera.Parameters(PLCamera.GainRaw).TrySetValue(lnGainRaw)
            grabCamera.Parameters(PLCamera.BlackLevelSelector).TrySetValue("All")
            grabCamera.Parameters(PLCamera.BlackLevelRaw).TrySetValue(0)
            grabCamera.Parameters(PLCamera.GammaEnable).TrySetValue(False)
            grabCamera.Parameters(PLCamera.DigitalShift).TrySetValue(0)
            grabCamera.Parameters(PLCamera.PixelFormat).TrySetValue("Mono8")
            grabCamera.Parameters(PLCamera.ReverseX).TrySetValue(False)
            grabCamera.Parameters(PLCamera.TestImageSelector).TrySetValue("Off")
            grabCamera.Parameters(PLCamera.Width).TrySetValue(1280)
            grabCamera.Parameters(PLCamera.Height).TrySetValue(960)
            grabCamera.Parameters(PLCamera.OffsetX).TrySetValue(0)
            grabCamera.Parameters(PLCamera.OffsetY).TrySetValue(0)
            grabCamera.Parameters(PLCamera.CenterX).TrySetValue(False)
            grabCamera.Parameters(PLCamera.CenterY).TrySetValue(False)
            grabCamera.Parameters(PLCamera.BinningHorizontal).TrySetValue(1)
            grabCamera.Parameters(PLCamera.BinningVertical).TrySetValue(1)
            grabCamera.Parameters(PLCamera.AcquisitionFrameCount).TrySetValue(1)
            grabCamera.Parameters(PLCamera.TriggerSelector).TrySetValue("AcquisitionStart")
            grabCamera.Parameters(PLCamera.TriggerMode).TrySetValue("Off")
            grabCamera.Parameters(PLCamera.TriggerSource).TrySetValue("Line1")
            grabCamera.Parameters(PLCamera.TriggerActivation).TrySetValue("RisingEdge")
            grabCamera.Parameters(PLCamera.TriggerDelayAbs).TrySetValue(0)
            grabCamera.Parameters(PLCamera.TriggerSelector).TrySetValue("FrameStart")
            grabCamera.Parameters(PLCamera.TriggerMode).TrySetValue("Off")
            grabCamera.Parameters(PLCamera.TriggerSource).TrySetValue("Line1")
            grabCamera.Parameters(PLCamera.TriggerActivation).TrySetValue("RisingEdge")
            grabCamera.Parameters(PLCamera.TriggerDelayAbs).TrySetValue(0)
            grabCamera.Parameters(PLCamera.ExposureMode).TrySetValue("Timed")
            grabCamera.Parameters(PLCamera.ExposureAuto).TrySetValue("Continuous")
            grabCamera.Parameters(PLCamera.AcquisitionStatusSelector).TrySetValue("FrameTriggerWait")
            grabCamera.Parameters(PLCamera.LineSelector).TrySetValue("Line1")
            grabCamera.Parameters(PLCamera.LineMode).TrySetValue("Input")
            grabCamera.Parameters(PLCamera.LineFormat).TrySetValue("OptoCoupled")
            grabCamera.Parameters(PLCamera.LineInverter).TrySetValue(False)
            grabCamera.Parameters(PLCamera.LineDebouncerTimeAbs).TrySetValue(1000)
            grabCamera.Parameters(PLCamera.LineSelector).TrySetValue("Out1")
            grabCamera.Parameters(PLCamera.LineMode).TrySetValue("Output")
            grabCamera.Parameters(PLCamera.LineFormat).TrySetValue("OptoCoupled")
            ' In this set Out1 follows UserOutput1 rather than the exposure signal used by the
            ' capture and trigger sets.
            grabCamera.Parameters(PLCamera.LineSource).TrySetValue("UserOutput")
            grabCamera.Parameters(PLCamera.LineInverter).TrySetValue(False)
            grabCamera.Parameters(PLCamera.UserOutputSelector).TrySetValue("UserOutput1")
            grabCamera.Parameters(PLCamera.SequenceEnable).TrySetValue(False)
            grabCamera.Parameters(PLCamera.TimerDelayTimebaseAbs).TrySetValue(1)
            grabCamera.Parameters(PLCamera.TimerDurationTimebaseAbs).TrySetValue(1)
            grabCamera.Parameters(PLCamera.TimerSelector).TrySetValue("Timer1")
            grabCamera.Parameters(PLCamera.TimerDelayAbs).TrySetValue(0)
            grabCamera.Parameters(PLCamera.TimerDelayRaw).TrySetValue(0)
            grabCamera.Parameters(PLCamera.TimerDurationAbs).TrySetValue(4095)
            grabCamera.Parameters(PLCamera.TimerDurationRaw).TrySetValue(4095)
            grabCamera.Parameters(PLCamera.TimerTriggerSource).TrySetValue("ExposureStart")
            grabCamera.Parameters(PLCamera.TimerTriggerActivation).TrySetValue("RisingEdge")
            grabCamera.Parameters(PLCamera.CounterSelector).TrySetValue("Counter1")
            grabCamera.Parameters(PLCamera.CounterEventSource).TrySetValue("FrameTrigger")
            grabCamera.Parameters(PLCamera.CounterResetSource).TrySetValue("Off")
            grabCamera.Parameters(PLCamera.LUTEnable).TrySetValue(False)
            grabCamera.Parameters(PLCamera.ChunkModeActive).TrySetValue(False)
            grabCamera.Parameters(PLCamera.EventSelector).TrySetValue("ExposureEnd")
            grabCamera.Parameters(PLCamera.EventNotification).TrySetValue("Off")
            grabCamera.Parameters(PLCamera.EventSelector).TrySetValue("FrameStartOvertrigger")
            grabCamera.Parameters(PLCamera.EventNotification).TrySetValue("Off")
            grabCamera.Parameters(PLCamera.EventSelector).TrySetValue("AcquisitionStartOvertrigger")
            grabCamera.Parameters(PLCamera.EventNotification).TrySetValue("Off")
            grabCamera.Parameters(PLCamera.EventSelector).TrySetValue("FrameStart")
            grabCamera.Parameters(PLCamera.EventNotification).TrySetValue("Off")
            grabCamera.Parameters(PLCamera.EventSelector).TrySetValue("AcquisitionStart")
            grabCamera.Parameters(PLCamera.EventNotification).TrySetValue("Off")
            grabCamera.Parameters(PLCamera.EventSelector).TrySetValue("EventOverrun")
            grabCamera.Parameters(PLCamera.EventNotification).TrySetValue("Off")
            grabCamera.Parameters(PLCamera.GevSCPSPacketSize).TrySetValue(1500)
            grabCamera.Parameters(PLCamera.GevSCPD).TrySetValue(1500)
            grabCamera.Parameters(PLCamera.GevSCFTD).TrySetValue(1500)
            grabCamera.Parameters(PLCamera.GevSCBWR).TrySetValue(10)
            grabCamera.Parameters(PLCamera.GevSCBWRA).TrySetValue(10)
            grabCamera.Parameters(PLCamera.GevSCPSDoNotFragment).TrySetValue(True)
            grabCamera.Parameters(PLCamera.AutoTargetValue).TrySetValue(128)
            grabCamera.Parameters(PLCamera.AutoGainRawLowerLimit).TrySetValue(300)
            grabCamera.Parameters(PLCamera.AutoGainRawUpperLimit).TrySetValue(850)
            grabCamera.Parameters(PLCamera.AutoExposureTimeAbsLowerLimit).TrySetValue(16)
            grabCamera.Parameters(PLCamera.AutoExposureTimeAbsUpperLimit).TrySetValue(500000)
            grabCamera.Parameters(PLCamera.AutoFunctionProfile).TrySetValue("GainMinimum")
            grabCamera.Parameters(PLCamera.AutoFunctionAOISelector).TrySetValue("AOI1")
            grabCamera.Parameters(PLCamera.AutoFunctionAOIWidth).TrySetValue(1280)
            grabCamera.Parameters(PLCamera.AutoFunctionAOIHeight).TrySetValue(960)
            grabCamera.Parameters(PLCamera.AutoFunctionAOIOffsetX).TrySetValue(0)
            grabCamera.Parameters(PLCamera.AutoFunctionAOIOffsetY).TrySetValue(0)
            grabCamera.Parameters(PLCamera.AutoFunctionAOIUsageIntensity).TrySetValue(True)
            grabCamera.Parameters(PLCamera.AutoFunctionAOIUsageWhiteBalance).TrySetValue(False)
            grabCamera.Parameters(PLCamera.AutoFunctionAOISelector).TrySetValue("AOI2")
            grabCamera.Parameters(PLCamera.AutoFunctionAOIWidth).TrySetValue(1280)
            grabCamera.Parameters(PLCamera.AutoFunctionAOIHeight).TrySetValue(960)
            grabCamera.Parameters(PLCamera.AutoFunctionAOIOffsetX).TrySetValue(0)
            grabCamera.Parameters(PLCamera.AutoFunctionAOIOffsetY).TrySetValue(0)
            grabCamera.Parameters(PLCamera.AutoFunctionAOIUsageIntensity).TrySetValue(True)
            grabCamera.Parameters(PLCamera.AutoFunctionAOIUsageWhiteBalance).TrySetValue(False)
            grabCamera.Parameters(PLCamera.ParameterSelector).TrySetValue("Gain")
            grabCamera.Parameters(PLCamera.RemoveLimits).TrySetValue(True)
            grabCamera.Parameters(PLCamera.AcquisitionMode).TrySetValue("Continuous")

            Return True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "카메라 " & lnCameraIndex & "번 라이브 설정에 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
            Return False
        End Try
    End Function

#End Region

#Region "이벤트 함수"

    ''' <summary>
    ''' The five event handlers only write log lines. The Catch in each one logs a second message if
    ''' building or writing the first one throws. The opening event is raised during Open in
    ''' CameraOpen.
    ''' </summary>
    Private Sub OnCameraOpening(sender As Object, e As EventArgs)
        Try
            gf_Log_Keep(SectionName, "카메라 " & lnCameraIndex & "번 연결 시도중 입니다.")
        Catch ex As Exception
            gf_Log_Keep(SectionName, "카메라 " & lnCameraIndex & "번 연결 시도중 오류가 발생하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
        End Try
    End Sub

    Private Sub OnCameraOpened(sender As Object, e As EventArgs)
        Try
            gf_Log_Keep(SectionName, "카메라 " & lnCameraIndex & "번 연결 완료중 입니다.")
        Catch ex As Exception
            gf_Log_Keep(SectionName, "카메라 " & lnCameraIndex & "번 연결 완료중 오류가 발생하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
        End Try
    End Sub

    Private Sub OnCameraClosing(sender As Object, e As EventArgs)
        Try
            gf_Log_Keep(SectionName, "카메라 " & lnCameraIndex & "번 끊기 시도중 입니다.")
        Catch ex As Exception
            gf_Log_Keep(SectionName, "카메라 " & lnCameraIndex & "번 끊기 시도중 오류가 발생하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
        End Try
    End Sub

    ''' <summary>
    ''' Raised during Close in CameraClose, while the handler is still subscribed, before
    ''' RemoveHandler runs.
    ''' </summary>
    Private Sub OnCameraClosed(sender As Object, e As EventArgs)
        Try
            gf_Log_Keep(SectionName, "카메라 " & lnCameraIndex & "번 끊기 완료중 입니다.")
        Catch ex As Exception
            gf_Log_Keep(SectionName, "카메라 " & lnCameraIndex & "번 끊기 완료중 오류가 발생하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
        End Try
    End Sub


    ''' <summary>
    ''' Only logs the loss. grabFlag, grabThread and the camera object are left as they are, and a
    ''' running loop ends only through its own checks or exceptions. The 1000 ms heartbeat set in
    ''' CameraOpen bears on how soon a dropped connection is noticed.
    ''' </summary>
    Private Sub OnConnectionLost(sender As Object, e As EventArgs)
        Try
            gf_Log_Keep(SectionName, "카메라 " & lnCameraIndex & "번 연결 손실이 발생하였습니다.")
        Catch ex As Exception
            gf_Log_Keep(SectionName, "카메라 " & lnCameraIndex & "번 연결 손실에 오류가 발생하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
        End Try
    End Sub

#End Region

End Class
