Imports System.IO

''' <summary>
''' Tests how the window finds the G Sensor: at start, on its check button, when granting a denied
''' sensor, and when a device file appears later. Each test sets what is attached by writing the
''' device file, or not, before or after Open. It reads each message box's text back from Messages.
''' </summary>
Public Class SensorLookupTests
    Inherits FormHarness

    <Fact>
    Public Sub LookupAtStartAsksPermissionAndShowsTheSensorsDetails()
        ' The sensor starts denied yet must show Ready with no box, so the lookup at start asks
        ' permission, which rewrites State in the file.
        WriteDevice(state:="AccessDenied")
        Open()

        ' Both intervals are 20 because attaching sets ReportInterval to MinimumReportInterval;
        ' the ids show in Guid's lowercase form.
        Assert.Equal({"Ready", "False", "20", "20", "Accelerometer with hotkey", "G Sensor", "Test Maker", "GS-1", "0042",
                      "1b1a4c2e-0000-0000-0000-000000000042", "cd029703-d5fc-478b-8dab-6362f3898f5f", "cd09daf1-3b2e-4c3d-b598-b5e5ff93fd46"},
                     {Window.txtSensorState.Text, Window.txtAutoUpdateDataReport.Text, Window.txtSensorMinimumReportInterval.Text,
                      Window.txtReportInterval.Text, Window.txtSensorDescription.Text, Window.txtSensorFriendlyName.Text,
                      Window.txtSensorManufacturer.Text, Window.txtSensorModel.Text, Window.txtSensorSerialNumber.Text,
                      Window.txtSensorSensorId.Text, Window.txtSensorTypeId.Text, Window.txtSensorCategoryId.Text})
        Assert.Equal("Please set 'Auto Update Data Report' to True to get events from the 'G Sensor'.", Window.ToolStripStatusLabel1.Text)
        Assert.Empty(Messages)
    End Sub

    <Theory>
    <InlineData(Nothing, "Ready", "No 'G Sensor' found!", "driver is installed and enabled")>
    <InlineData("00000000-0000-0000-0000-0000000000AA", "Ready", "No 'G Sensor' found!", "runs only if a 'G Sensor' is found")>
    <InlineData(SensorTypeId, "Broken", "'G Sensor' initialization error:", "Broken")>
    Public Sub LookupFailuresShowTheirMessage(typeId As String, state As String, title As String, reason As String)
        ' No type id writes no file; a foreign type id gives a device that is not a G Sensor;
        ' Broken names no SensorState member, so reading State throws and the box must carry that
        ' value.
        If typeId IsNot Nothing Then WriteDevice(typeId:=typeId, state:=state)
        Open()

        Assert.Single(Messages)
        Assert.StartsWith(title, Messages(0))
        Assert.Contains(reason, Messages(0))
        Assert.Equal("-", Window.txtSensorFriendlyName.Text)
        Assert.Equal("Check for sensor", Window.btnActivateSensor.Text)
    End Sub

    <Fact>
    Public Sub CheckForSensorFindsADeviceAttachedLater()
        Open()
        WriteDevice()
        ' The asserts follow the click without pumping, so the click itself must find the device
        ' written after Open.
        MouseClick(Window.btnActivateSensor)

        Assert.Equal("G Sensor", Window.txtSensorFriendlyName.Text)
        Assert.Equal("Ready", Window.txtSensorState.Text)
        Assert.False(Window.btnActivateSensor.Visible)
    End Sub

    <Fact>
    Public Sub ActivateTheSensorGrantsADeniedSensor()
        WriteDevice()
        Open()
        Window.btnSetAutoUpdateDataReport.PerformClick()
        WriteDevice(state:="AccessDenied")
        Assert.True(Pump(Function() Window.btnActivateSensor.Text = "Activate the sensor"))
        Assert.Equal(Color.Yellow, Window.btnActivateSensor.BackColor)

        MouseClick(Window.btnActivateSensor)

        Assert.Equal("Ready", Window.txtSensorState.Text)
        Assert.False(Window.btnActivateSensor.Visible)
        Assert.Contains("State=Ready", File.ReadAllLines(Path.Combine(Devices, "GSensor.sensor")))
        ' The denied sensor, which sent data reports, sends them here no more
        Assert.Equal("False", Window.txtAutoUpdateDataReport.Text)
        WriteDevice("1 5 5 5")
        Assert.False(Pump(Function() Window.txtAccelX.Text = "5", 500))
    End Sub

    <Fact>
    Public Sub AnArrivingDeviceIsFoundSilently()
        Open()
        ' The device watcher notices the new file on its 250 ms poll, so Pump is needed; the
        ' single message is the not-found box from Open.
        WriteDevice()

        Assert.True(Pump(Function() Window.txtSensorFriendlyName.Text = "G Sensor"))
        Assert.Equal("Ready", Window.txtSensorState.Text)
        Assert.Single(Messages)
    End Sub

End Class
