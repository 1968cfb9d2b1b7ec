' Stand-in for the camera maker's pylon .NET SDK (Basler.Pylon): a camera device, which can't be had here.
' Only the members that CYLEVO calls.
Namespace Basler.Pylon

    Public Enum TimeoutHandling
        Return_ = 0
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

    Public Class Parameter
        Private ReadOnly values As Dictionary(Of String, Object)
        Private ReadOnly name As String

        Friend Sub New(values As Dictionary(Of String, Object), name As String)
            Me.values = values
            Me.name = name
        End Sub

        Public ReadOnly Property IsWritable As Boolean
            Get
                Return True
            End Get
        End Property

        Public ReadOnly Property IsReadable As Boolean
            Get
                Return True
            End Get
        End Property

        Public ReadOnly Property IsEmpty As Boolean
            Get
                Return False
            End Get
        End Property

        Public Function TrySetValue(value As Object, Optional correction As IntegerValueCorrection = IntegerValueCorrection.None) As Boolean
            values(name) = value
            Return True
        End Function

        Public Sub SetValue(value As Object)
            values(name) = value
        End Sub

        Public Function GetValue() As Object
            Dim value As Object = Nothing
            values.TryGetValue(name, value)
            Return value
        End Function
    End Class

    Public Class ParameterCollection
        Private ReadOnly values As New Dictionary(Of String, Object)

        Default Public ReadOnly Property Item(name As String) As Parameter
            Get
                Return New Parameter(values, name)
            End Get
        End Property
    End Class

    Public Class StreamGrabber
        Public Sub Start()
        End Sub

        Public Sub [Stop]()
        End Sub

        Public Function RetrieveResult(timeoutMs As Integer, handling As TimeoutHandling) As IGrabResult
            Throw New TimeoutException("No frame.")
        End Function
    End Class

    Public Class Camera
        Implements IDisposable

        Public Event CameraOpening As EventHandler(Of EventArgs)
        Public Event CameraOpened As EventHandler(Of EventArgs)
        Public Event CameraClosing As EventHandler(Of EventArgs)
        Public Event CameraClosed As EventHandler(Of EventArgs)
        Public Event ConnectionLost As EventHandler(Of EventArgs)

        Public ReadOnly Property Parameters As New ParameterCollection
        Public ReadOnly Property StreamGrabber As New StreamGrabber
        Public ReadOnly Property CameraInfo As ICameraInfo
        Public ReadOnly Property IsConnected As Boolean

        Public Sub New(serialNumber As String)
        End Sub

        Public Sub Open()
            RaiseEvent CameraOpening(Me, EventArgs.Empty)
            _IsConnected = True
            RaiseEvent CameraOpened(Me, EventArgs.Empty)
        End Sub

        Public Sub Close()
            RaiseEvent CameraClosing(Me, EventArgs.Empty)
            _IsConnected = False
            RaiseEvent CameraClosed(Me, EventArgs.Empty)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public NotInheritable Class CameraFinder
        Public Shared Function Enumerate() As List(Of ICameraInfo)
            Return New List(Of ICameraInfo)
        End Function
    End Class

    Public NotInheritable Class Configuration
        Public Shared Sub AcquireContinuous(sender As Object, e As EventArgs)
        End Sub
    End Class

    Public NotInheritable Class ImagePersistence
        Public Shared Sub Save(format As ImageFileFormat, path As String, image As IGrabResult)
        End Sub
    End Class

    Public NotInheritable Class ImageWindow
        Public Shared Sub DisplayImage(windowIndex As Integer, image As IGrabResult)
        End Sub

        Public Shared Sub Close(windowIndex As Integer)
        End Sub
    End Class

    Public Class ActionCommandTrigger
        Public Property GroupMask As UInteger = &HFFFFFFFFUI
        Public Property GroupKey As UInteger
        Public Property DeviceKey As UInteger
    End Class

End Namespace
