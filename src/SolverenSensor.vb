Imports Microsoft.WindowsAPICodePack.Sensors

''' <summary>
''' The 'G Sensor': an accelerometer with a hotkey. Each of its data reports holds one data field
''' list, (message code, X, Y, Z), where X/Y/Z are raw 16-bit two's complement values.
''' </summary>
<SensorDescription("CD029703-D5FC-478B-8DAB-6362F3898F5F")>
Public Class SolverenSensor
    Inherits Sensor

    ' Format id of the data field list in the sensor's data reports
    Private Shared ReadOnly ReportFormatId As New Guid("C47723AD-C84E-47D4-B46E-8FA9F7472BFC")

    Public Enum SensorMessage
        Unknown = 0
        RotationChanged = 1
        SensorButtonDown = 2
        SensorButtonUp = 3
        SensorButtonAndPower = 4
    End Enum

    Public Enum DisplayOrientation
        Landscape
        Portrait
        LandscapeFlipped
        PortraitFlipped
    End Enum

    Public Class Axis3D
        Public X As Integer
        Public Y As Integer
        Public Z As Integer
    End Class

    Public Class SensorDataReport
        Public Message As SensorMessage
        ' The raw message code, kept for unknown messages
        Public MessageCode As Integer
        Public Axis As Axis3D
        Public Orientation As DisplayOrientation

        Public Sub New(values As IList(Of Integer))
            MessageCode = values(0)
            Message = If(MessageCode >= 1 AndAlso MessageCode <= 4, CType(MessageCode, SensorMessage), SensorMessage.Unknown)
            Axis = New Axis3D With {.X = values(1), .Y = values(2), .Z = values(3)}
            ' The larger of |X| and |Y| decides, on the signed values
            Dim signedX = If(Axis.X > 32767, Axis.X - 65536, Axis.X)
            Dim signedY = If(Axis.Y > 32767, Axis.Y - 65536, Axis.Y)
            If Math.Abs(signedY) > Math.Abs(signedX) Then
                Orientation = If(signedY < 0, DisplayOrientation.Landscape, DisplayOrientation.LandscapeFlipped)
            Else
                Orientation = If(signedX > 0, DisplayOrientation.Portrait, DisplayOrientation.PortraitFlipped)
            End If
        End Sub
    End Class

    ''' <summary>
    ''' Asks the sensor for fresh data and returns the axes of that report.
    ''' </summary>
    Public Function GetAccelerometerData() As Axis3D
        UpdateData()
        Return GetUpdatedData().Axis
    End Function

    ''' <summary>
    ''' The report that the sensor last delivered.
    ''' </summary>
    Public Function GetUpdatedData() As SensorDataReport
        Return New SensorDataReport(DataReport.Values(ReportFormatId))
    End Function

End Class
