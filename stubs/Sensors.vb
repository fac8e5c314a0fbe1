' Stand-in for the Windows Sensor API (Microsoft.WindowsAPICodePack.Sensors), which needs Windows.
' The computer's sensor devices are files: the folder named by the environment variable
' SENSOR_DEVICES holds one "*.sensor" file per attached device, with lines "Name=Value".
' Only the members that the program calls are here.
Imports System.Collections.ObjectModel
Imports System.IO
Imports System.Threading

Namespace Microsoft.WindowsAPICodePack.Sensors

    Public Enum SensorState
        Ready
        NotAvailable
        NoData
        Initializing
        AccessDenied
        [Error]
    End Enum

    ''' <summary>
    ''' Marks a sensor class with the sensor type id that its devices report.
    ''' </summary>
    <AttributeUsage(AttributeTargets.Class)>
    Public NotInheritable Class SensorDescriptionAttribute
        Inherits Attribute

        Public Sub New(typeId As String)
            SensorTypeId = New Guid(typeId)
        End Sub

        Public ReadOnly Property SensorTypeId As Guid

    End Class

    ''' <summary>
    ''' The platform's list of sensors: past its end, the indexer throws IndexOutOfRangeException.
    ''' </summary>
    Public Class SensorList(Of T As Sensor)
        Inherits Collection(Of T)

        Default Public Shadows ReadOnly Property Item(index As Integer) As T
            Get
                If index < 0 OrElse index >= Count Then Throw New IndexOutOfRangeException()
                Return MyBase.Item(index)
            End Get
        End Property

    End Class

    ''' <summary>
    ''' One data report: its data field lists, by format id.
    ''' </summary>
    Public Class SensorReport

        Friend Sub New(data As String)
            Dim parts = data.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
            Values = New Dictionary(Of Guid, IList(Of Integer)) From {{New Guid(parts(0)), parts.Skip(1).Select(AddressOf Integer.Parse).ToList()}}
        End Sub

        Public ReadOnly Property Values As Dictionary(Of Guid, IList(Of Integer))

    End Class

    ''' <summary>
    ''' A sensor device. Its details are read from its device file, which it checks again every
    ''' ReportInterval ms on a worker thread while the sensor is in use.
    ''' </summary>
    Public Class Sensor

        Private _file As String
        Private _fields As Dictionary(Of String, String)
        Private _watch As Timer

        Public Event StateChanged(sender As Sensor, e As EventArgs)
        Public Event DataReportChanged(sender As Sensor, e As EventArgs)

        Protected Friend Sub New()
        End Sub

        Friend Sub Attach(file As String)
            _file = file
            _fields = ReadDevice(file)
            ReportInterval = MinimumReportInterval
            ' The timer holds the sensor weakly, so a sensor that nobody keeps stops being watched.
            _watch = New Timer(AddressOf Watch, New WeakReference(Me), ReportInterval, Timeout.Infinite)
        End Sub

        Public ReadOnly Property FriendlyName As String
            Get
                Return _fields("FriendlyName")
            End Get
        End Property

        Public ReadOnly Property Description As String
            Get
                Return _fields("Description")
            End Get
        End Property

        Public ReadOnly Property Manufacturer As String
            Get
                Return _fields("Manufacturer")
            End Get
        End Property

        Public ReadOnly Property Model As String
            Get
                Return _fields("Model")
            End Get
        End Property

        Public ReadOnly Property SerialNumber As String
            Get
                Return _fields("SerialNumber")
            End Get
        End Property

        Public ReadOnly Property SensorId As Guid
            Get
                Return New Guid(_fields("SensorId"))
            End Get
        End Property

        Public ReadOnly Property TypeId As Guid
            Get
                Return New Guid(_fields("TypeId"))
            End Get
        End Property

        Public ReadOnly Property CategoryId As Guid
            Get
                Return New Guid(_fields("CategoryId"))
            End Get
        End Property

        Public ReadOnly Property MinimumReportInterval As UInteger
            Get
                Return UInteger.Parse(_fields("MinimumReportInterval"))
            End Get
        End Property

        Public ReadOnly Property State As SensorState
            Get
                Return [Enum].Parse(GetType(SensorState), _fields("State"))
            End Get
        End Property

        Public Property ReportInterval As UInteger

        Public Property AutoUpdateDataReport As Boolean

        Public Property DataReport As SensorReport

        ''' <summary>
        ''' Reads the device's current data report. A removed device fails as its file can't be read.
        ''' </summary>
        Public Function UpdateData() As Boolean
            DataReport = New SensorReport(ReadDevice(_file)("Data"))
            Return True
        End Function

        Friend Sub Grant()
            File.WriteAllLines(_file, File.ReadAllLines(_file).Select(Function(line) If(line.StartsWith("State="), "State=Ready", line)))
        End Sub

        Private Shared Sub Watch(sensor As Object)
            Dim watched = TryCast(DirectCast(sensor, WeakReference).Target, Sensor)
            If watched IsNot Nothing Then watched.CheckDevice()
        End Sub

        Private Sub CheckDevice()
            Try
                Dim previous = _fields
                _fields = ReadDevice(_file)
                If _fields("State") <> previous("State") Then RaiseEvent StateChanged(Me, EventArgs.Empty)
                If AutoUpdateDataReport AndAlso _fields("Data") <> previous("Data") Then
                    DataReport = New SensorReport(_fields("Data"))
                    RaiseEvent DataReportChanged(Me, EventArgs.Empty)
                End If
            Catch
                ' A removed device, or a file that can't be read just now, is passed over.
            Finally
                _watch.Change(ReportInterval, Timeout.Infinite)
            End Try
        End Sub

        Private Shared Function ReadDevice(file As String) As Dictionary(Of String, String)
            Dim fields As New Dictionary(Of String, String)
            For Each line In IO.File.ReadAllLines(file)
                Dim at = line.IndexOf("="c)
                If at > 0 Then fields(line.Substring(0, at).Trim()) = line.Substring(at + 1).Trim()
            Next
            Return fields
        End Function

    End Class

    Public NotInheritable Class SensorManager

        Private Sub New()
        End Sub

        Public Shared Function GetAllSensors() As SensorList(Of Sensor)
            Dim sensors As New SensorList(Of Sensor)
            For Each file In DeviceFiles()
                Dim device As New Sensor()
                device.Attach(file)
                sensors.Add(device)
            Next
            Return sensors
        End Function

        Public Shared Function GetSensorsByTypeId(Of S As {Sensor, New})() As SensorList(Of S)
            Dim description = DirectCast(Attribute.GetCustomAttribute(GetType(S), GetType(SensorDescriptionAttribute)), SensorDescriptionAttribute)
            Dim sensors As New SensorList(Of S)
            For Each file In DeviceFiles()
                Dim device As New S()
                device.Attach(file)
                If device.TypeId = description.SensorTypeId Then sensors.Add(device)
            Next
            Return sensors
        End Function

        ''' <summary>
        ''' Grants access to each listed sensor whose access is denied.
        ''' </summary>
        Public Shared Sub RequestPermission(parentWindowHandle As IntPtr, modal As Boolean, sensors As SensorList(Of Sensor))
            For Each device In sensors
                If device.State = SensorState.AccessDenied Then device.Grant()
            Next
        End Sub

        ''' <summary>
        ''' The attached sensor devices' files, in name order; none when SENSOR_DEVICES names no folder.
        ''' </summary>
        Friend Shared Function DeviceFiles() As String()
            Dim folder = Environment.GetEnvironmentVariable("SENSOR_DEVICES")
            If String.IsNullOrEmpty(folder) OrElse Not Directory.Exists(folder) Then Return New String() {}
            Dim files = Directory.GetFiles(folder, "*.sensor")
            Array.Sort(files)
            Return files
        End Function

    End Class

End Namespace
