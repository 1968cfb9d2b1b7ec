' Stand-in for the camera maker's pylon .NET SDK (Basler.Pylon): one GigE camera on loopback, which can't be had here.
' Only the members that CYLEVO calls. The scene is the image file named by CYLEVO_CAMERA_SCENE (default scene.jpg beside the exe).
Namespace Basler.Pylon

    Public Enum TimeoutHandling
        [Return] = 0
        ThrowException = 1
    End Enum

    Public Enum IntegerValueCorrection
        None = 0
        Nearest = 1
        Up = 2
        Down = 3
    End Enum

    Public Enum ImageFileFormat
        Bmp = 0
        Tiff = 1
        Jpeg = 2
        Png = 3
    End Enum

    Public NotInheritable Class CameraInfoKey
        Public Const VendorName As String = "VendorName"
        Public Const DeviceType As String = "DeviceType"
        Public Const DeviceFactory As String = "DeviceFactory"
        Public Const ModelName As String = "ModelName"
        Public Const SerialNumber As String = "SerialNumber"
        Public Const DeviceVersion As String = "DeviceVersion"
        Public Const FriendlyName As String = "FriendlyName"
        Public Const FullName As String = "FullName"
        Public Const DeviceCurrentIpConfiguration As String = "DeviceCurrentIpConfiguration"
        Public Const DeviceMacAddress As String = "DeviceMacAddress"
        Public Const DeviceIpAddress As String = "DeviceIpAddress"
        Public Const DeviceSocketAddress As String = "DeviceSocketAddress"
        Public Const NetworkInterfaceIpAddress As String = "NetworkInterfaceIpAddress"
        Public Const DefaultGateway As String = "DefaultGateway"
        Public Const SubnetMask As String = "SubnetMask"
    End Class

    Public Interface ICameraInfo
        Default ReadOnly Property Item(key As String) As String
    End Interface

    Public Interface IGrabResult
        Inherits IDisposable
        ReadOnly Property GrabSucceeded As Boolean
    End Interface

    ' The one camera on this machine: a GigE device answering on loopback.
    Friend Class StandInInfo
        Implements ICameraInfo
        Friend Shared ReadOnly One As New StandInInfo
        Private ReadOnly values As New Dictionary(Of String, String) From {
            {CameraInfoKey.VendorName, "CYLEVO stand-in"}, {CameraInfoKey.DeviceType, "GigE"}, {CameraInfoKey.DeviceFactory, "GigE/stand-in"},
            {CameraInfoKey.ModelName, "GigE-1280"}, {CameraInfoKey.SerialNumber, "21000001"}, {CameraInfoKey.DeviceVersion, "1.0"},
            {CameraInfoKey.FriendlyName, "GigE-1280 (21000001)"}, {CameraInfoKey.FullName, "GigE-1280#21000001"},
            {CameraInfoKey.DeviceCurrentIpConfiguration, "Static"}, {CameraInfoKey.DeviceMacAddress, "00:00:00:00:00:01"},
            {CameraInfoKey.DeviceIpAddress, "127.0.0.1"}, {CameraInfoKey.DeviceSocketAddress, "127.0.0.1:3956"},
            {CameraInfoKey.NetworkInterfaceIpAddress, "127.0.0.1"}, {CameraInfoKey.DefaultGateway, "0.0.0.0"}, {CameraInfoKey.SubnetMask, "255.0.0.0"}}

        Default Public ReadOnly Property Item(key As String) As String Implements ICameraInfo.Item
            Get
                Return values(key)
            End Get
        End Property
    End Class

    Public Class Parameter
        Private ReadOnly owner As ParameterCollection
        Private ReadOnly name As String

        Friend Sub New(owner As ParameterCollection, name As String)
            Me.owner = owner
            Me.name = name
        End Sub

        ''' <summary>
        ''' Always True in this stub, whereas in pylon it reflects whether the camera's parameter
        ''' can currently be written.
        ''' </summary>
        Public ReadOnly Property IsWritable As Boolean
            Get
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Always True in this stub, whereas in pylon it reflects whether the camera's parameter
        ''' can currently be read.
        ''' </summary>
        Public ReadOnly Property IsReadable As Boolean
            Get
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Always False in this stub, so no name is ever reported as missing; in pylon it is True
        ''' for a parameter the camera does not provide.
        ''' </summary>
        Public ReadOnly Property IsEmpty As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' The correction argument is ignored and the result is always True, unlike pylon, which
        ''' returns False when the parameter is not writable.
        ''' </summary>
        Public Function TrySetValue(value As Object, Optional correction As IntegerValueCorrection = IntegerValueCorrection.None) As Boolean
            owner.Value(name) = value
            Return True
        End Function

        Public Sub SetValue(value As Object)
            owner.Value(name) = value
        End Sub

        Public Function GetValue() As Object
            Return owner.Value(name)
        End Function
    End Class

    Public Class ParameterCollection
        ' A setting whose name begins with a key belongs to the item its selector picked last.
        Private Shared ReadOnly Selectors As New Dictionary(Of String, String) From {
            {"Trigger", "TriggerSelector"}, {"Line", "LineSelector"}, {"Event", "EventSelector"}, {"Timer", "TimerSelector"},
            {"Counter", "CounterSelector"}, {"AutoFunctionAOI", "AutoFunctionAOISelector"}, {"GainRaw", "GainSelector"},
            {"BlackLevelRaw", "BlackLevelSelector"}, {"UserOutput", "UserOutputSelector"}, {"RemoveLimits", "ParameterSelector"}}
        Private ReadOnly values As New Dictionary(Of String, Object)

        Default Public ReadOnly Property Item(name As String) As Parameter
            Get
                Return New Parameter(Me, name)
            End Get
        End Property

        Friend Property Value(name As String) As Object
            Get
                Return Raw(KeyOf(name))
            End Get
            Set(v As Object)
                SyncLock values
                    values(KeyOf(name)) = v
                End SyncLock
            End Set
        End Property

        ' Key "name@item" for a selected setting, e.g. "TriggerMode@FrameStart".
        Friend Function Raw(key As String) As Object
            Dim v As Object = Nothing
            SyncLock values
                values.TryGetValue(key, v)
            End SyncLock
            Return v
        End Function

        Private Function KeyOf(name As String) As String
            If name.EndsWith("Selector") Then Return name
            For Each s In Selectors
                If name.StartsWith(s.Key) Then Return name & "@" & Raw(s.Value)
            Next
            Return name
        End Function
    End Class

    Public Class StreamGrabber
        Private ReadOnly camera As Camera

        Friend Sub New(camera As Camera)
            Me.camera = camera
        End Sub

        ''' <summary>
        ''' An empty body in this stub; in pylon Start begins grabbing, but here RetrieveResult
        ''' hands out frames whether or not Start was called.
        ''' </summary>
        Public Sub Start()
        End Sub

        Public Sub [Stop]()
        End Sub

        ' With the FrameStart trigger On a frame waits for a pulse on Line1; Off, the camera runs freely.
        Public Function RetrieveResult(timeoutMs As Integer, handling As TimeoutHandling) As IGrabResult
            Dim until As Date = Now.AddMilliseconds(timeoutMs)
            Dim sender As IPEndPoint = Nothing
            Do
                If camera.Parameters.Raw("TriggerMode@FrameStart") <> "On" Then Thread.Sleep(100) : Exit Do
                If camera.Line1.Available > 0 Then camera.Line1.Receive(sender) : Exit Do
                If Now > until Then
                    If handling = TimeoutHandling.ThrowException Then Throw New TimeoutException("No frame within " & timeoutMs & " ms.")
                    Return Nothing
                End If
                Thread.Sleep(10)
            Loop
            Return New GrabResult(If(Environment.GetEnvironmentVariable("CYLEVO_CAMERA_SCENE"), AppDomain.CurrentDomain.BaseDirectory & "scene.jpg"))
        End Function
    End Class

    ' One frame: the scene file as it is now, 24 bits per pixel; a dark frame while the file is missing.
    Friend Class GrabResult
        Implements IGrabResult
        Friend ReadOnly Frame As Bitmap

        Friend Sub New(scene As String)
            If Not File.Exists(scene) Then Frame = New Bitmap(1280, 960, PixelFormat.Format24bppRgb) : Return
            Using source As Image = Image.FromStream(New MemoryStream(File.ReadAllBytes(scene)))
                Frame = New Bitmap(source.Width, source.Height, PixelFormat.Format24bppRgb)
                Using g As Graphics = Graphics.FromImage(Frame)
                    g.DrawImage(source, 0, 0, source.Width, source.Height)
                End Using
            End Using
        End Sub

        ''' <summary>
        ''' True for every result here, since the constructor always sets Frame; in pylon a failed
        ''' or incomplete grab reports False.
        ''' </summary>
        Public ReadOnly Property GrabSucceeded As Boolean Implements IGrabResult.GrabSucceeded
            Get
                Return Frame IsNot Nothing
            End Get
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
            Frame?.Dispose()
        End Sub
    End Class

    Public Class Camera
        Implements IDisposable

        Public Event CameraOpening As EventHandler(Of EventArgs)
        Public Event CameraOpened As EventHandler(Of EventArgs)
        Public Event CameraClosing As EventHandler(Of EventArgs)
        Public Event CameraClosed As EventHandler(Of EventArgs)
        Public Event ConnectionLost As EventHandler(Of EventArgs)

        Public ReadOnly Property Parameters As New ParameterCollection
        Public ReadOnly Property StreamGrabber As StreamGrabber
        Public ReadOnly Property CameraInfo As ICameraInfo = StandInInfo.One
        Public ReadOnly Property IsConnected As Boolean
        ' Line1: one UDP datagram to 127.0.0.1:$CYLEVO_CAMERA_LINE1 (default 47001) is one rising edge.
        Friend Line1 As UdpClient

        Public Sub New(serialNumber As String)
            If serialNumber <> CameraInfo(CameraInfoKey.SerialNumber) Then Throw New ArgumentException("No camera with serial number " & serialNumber & ".")
            _StreamGrabber = New StreamGrabber(Me)
        End Sub

        Public Sub Open()
            RaiseEvent CameraOpening(Me, EventArgs.Empty)
            Line1 = New UdpClient(New IPEndPoint(IPAddress.Loopback, CInt(If(Environment.GetEnvironmentVariable("CYLEVO_CAMERA_LINE1"), "47001"))))
            _IsConnected = True
            RaiseEvent CameraOpened(Me, EventArgs.Empty)
        End Sub

        Public Sub Close()
            RaiseEvent CameraClosing(Me, EventArgs.Empty)
            Line1?.Close()
            _IsConnected = False
            RaiseEvent CameraClosed(Me, EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' An empty body in this stub, so Line1 stays bound until Close is called; pylon's Dispose
        ''' also closes an open camera.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public NotInheritable Class CameraFinder
        ''' <summary>
        ''' Always lists exactly one camera, whatever is attached, unlike pylon, which enumerates
        ''' the devices it finds.
        ''' </summary>
        Public Shared Function Enumerate() As List(Of ICameraInfo)
            Return New List(Of ICameraInfo) From {StandInInfo.One}
        End Function
    End Class

    Public NotInheritable Class Configuration
        ' Free running: FrameStart trigger off, continuous acquisition.
        Public Shared Sub AcquireContinuous(sender As Object, e As EventArgs)
            With DirectCast(sender, Camera).Parameters
                .Item(PLCamera.TriggerSelector).SetValue("FrameStart")
                .Item(PLCamera.TriggerMode).SetValue("Off")
                .Item(PLCamera.AcquisitionMode).SetValue("Continuous")
            End With
        End Sub
    End Class

    Public NotInheritable Class ImagePersistence
        Public Shared Sub Save(format As ImageFileFormat, path As String, image As IGrabResult)
            DirectCast(image, GrabResult).Frame.Save(path, {ImageFormat.Bmp, ImageFormat.Tiff, ImageFormat.Jpeg, ImageFormat.Png}(format))
        End Sub
    End Class

    ' A plain window per index, run on its own thread, showing the latest frame.
    Public NotInheritable Class ImageWindow
        Private Shared ReadOnly views As New Dictionary(Of Integer, PictureBox)

        Public Shared Sub DisplayImage(windowIndex As Integer, image As IGrabResult)
            Dim view As PictureBox = Nothing
            SyncLock views
                If Not views.TryGetValue(windowIndex, view) Then
                    view = New PictureBox With {.Dock = DockStyle.Fill, .SizeMode = PictureBoxSizeMode.Zoom}
                    views(windowIndex) = view
                    Dim shown As New ManualResetEvent(False)
                    Dim ui As New Thread(Sub()
                                             Dim window As New Form With {.Text = "Camera " & windowIndex, .Width = 660, .Height = 520}
                                             window.Controls.Add(view)
                                             AddHandler window.Shown, Sub() shown.Set()
                                             AddHandler window.FormClosed, Sub() views.Remove(windowIndex)
                                             Application.Run(window)
                                         End Sub) With {.IsBackground = True}
                    ui.Start()
                    shown.WaitOne()
                End If
            End SyncLock
            Dim frame As New Bitmap(DirectCast(image, GrabResult).Frame)
            view.BeginInvoke(Sub()
                                 Dim old As Image = view.Image
                                 view.Image = frame
                                 old?.Dispose()
                             End Sub)
        End Sub

        Public Shared Sub Close(windowIndex As Integer)
            Dim view As PictureBox = Nothing
            If views.TryGetValue(windowIndex, view) Then view.BeginInvoke(Sub() view.FindForm().Close())
        End Sub
    End Class

    Public Class ActionCommandTrigger
        Public Property GroupMask As UInteger = &HFFFFFFFFUI
        Public Property GroupKey As UInteger
        Public Property DeviceKey As UInteger
    End Class

End Namespace
