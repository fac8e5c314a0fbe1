Imports Microsoft.WindowsAPICodePack.Sensors
Imports AlviRa.SolverenSensors

''' <summary>
''' Tests reading the G Sensor by polling and by data reports, and the parsing of a report. Device
''' data is a message code followed by raw X, Y, Z as 16-bit two's complement values. The window
''' tests wait for the window to show them, while the last theory reads the sensor from
''' SensorManager without a window.
''' </summary>
Public Class SolverenSensorTests
    Inherits FormHarness

    <Fact>
    Public Sub PollingShowsEachReading()
        WriteDevice("1 12 65486 64")
        Open()
        Poll()

        ' 65486 is 65486 - 65536 = -50, in both the text box and the track bar.
        Assert.True(Pump(Function() Window.txtAccelY.Text = "-50"))
        Assert.Equal({"12", "-50", "64"}, {Window.txtAccelX.Text, Window.txtAccelY.Text, Window.txtAccelZ.Text})
        Assert.Equal({12, -50, 64}, {Window.TrackBarX.Value, Window.TrackBarY.Value, Window.TrackBarZ.Value})

        ' X 300 is expected to show as 300 in the text box but to stop the track bar at 255; Y
        ' 65436 is -100.
        WriteDevice("1 300 65436 0")
        Assert.True(Pump(Function() Window.txtAccelX.Text = "300"))
        Assert.Equal({255, -100, 0}, {Window.TrackBarX.Value, Window.TrackBarY.Value, Window.TrackBarZ.Value})
    End Sub

    <Fact>
    Public Sub AReadErrorStopsPollingAndLooksTheSensorUpAgain()
        WriteDevice()
        Open()
        Dim poll = Find(Of CheckBox)("chkPollAccelerometerData")
        poll.CheckState = CheckState.Checked
        Assert.True(Pump(Function() Window.txtAccelY.Text = "-50"))

        ' With the file gone, UpdateData's read throws, which should bring an update error box,
        ' then a new lookup and its not-found box.
        IO.File.Delete(IO.Path.Combine(Devices, "GSensor.sensor"))

        Assert.True(Pump(Function() Messages.Count = 2))
        Assert.StartsWith("'G Sensor' accelerometer update error:", Messages(0))
        Assert.StartsWith("No 'G Sensor' found!", Messages(1))
        Assert.False(poll.Checked)
        Assert.Equal("-", Window.txtSensorState.Text)
    End Sub

    <Fact>
    Public Sub SetReportIntervalShowsTheNewInterval()
        WriteDevice()
        Open()
        Find(Of NumericUpDown)("numPollIntervalValue").Value = 250
        Window.btnSetReportInterval.PerformClick()

        Assert.Equal("250", Window.txtReportInterval.Text)
    End Sub

    <Fact>
    Public Sub DataReportsShowRotationAndHotkey()
        WriteDevice()
        Open()
        Window.btnSetAutoUpdateDataReport.PerformClick()
        Assert.Equal("True", Window.txtAutoUpdateDataReport.Text)
        Assert.Equal("Set 'Auto Update Data Report' to False", Window.btnSetAutoUpdateDataReport.Text)
        Dim orientation = Find(Of Label)("lblOrientation")
        Dim hotkey = Find(Of Label)("lblSensorButtonState")

        ' X 65526 is -10 and Y is 200; |200| is larger and Y is positive, so the orientation is
        ' LandscapeFlipped.
        WriteDevice("1 65526 200 5")
        Assert.True(Pump(Function() orientation.Text = "LandscapeFlipped"))
        Assert.Equal({"-10", "200", "5"}, {Window.txtAccelX.Text, Window.txtAccelY.Text, Window.txtAccelZ.Text})
        ' Codes 2, 3 and 4 are Down, Up and Down with Power; each write changes Data, which a
        ' report needs in order to be delivered.
        For Each report In {"2 0 0 0|Hotkey was Down", "3 0 0 0|Hotkey was Up", "4 0 0 0|Hotkey was Down+Power"}
            WriteDevice(report.Split("|"c)(0))
            Assert.True(Pump(Function() hotkey.Text = report.Split("|"c)(1)), report)
        Next
        Assert.True(Find(Of Label)("lblClickToReset").Visible)

        ' 26 is outside 1 to 4, so Message is Unknown and the box shows the raw code, 26 = &H1A.
        WriteDevice("26 0 0 0")
        Assert.True(Pump(Function() Messages.Count = 1))
        Assert.Equal("The sensor reported an unknown state: &H001A", Messages(0))
    End Sub

    <Fact>
    Public Sub ClickingTheHotkeyLabelResetsIt()
        WriteDevice()
        Open()
        Window.btnSetAutoUpdateDataReport.PerformClick()
        WriteDevice("2 0 0 0")
        Dim hotkey = Find(Of Label)("lblSensorButtonState")
        Assert.True(Pump(Function() hotkey.Text = "Hotkey was Down"))

        MouseClick(hotkey)

        Assert.Equal("Hotkey State", hotkey.Text)
        Assert.False(Find(Of Label)("lblClickToReset").Visible)
    End Sub

    ''' <summary>
    ''' Traces: Y 50 beats X 12 and is positive, giving LandscapeFlipped; X 50 beats Y 12 and is
    ''' positive, giving Portrait; X 65486 is -50, beats 12 and is negative, giving PortraitFlipped;
    ''' codes 0 and 5 give Unknown with MessageCode kept.
    ''' </summary>
    <Theory>
    <InlineData("1 12 65486 64", SolverenSensor.SensorMessage.RotationChanged, SolverenSensor.DisplayOrientation.Landscape)>
    <InlineData("2 12 50 64", SolverenSensor.SensorMessage.SensorButtonDown, SolverenSensor.DisplayOrientation.LandscapeFlipped)>
    <InlineData("3 50 12 0", SolverenSensor.SensorMessage.SensorButtonUp, SolverenSensor.DisplayOrientation.Portrait)>
    <InlineData("4 65486 12 0", SolverenSensor.SensorMessage.SensorButtonAndPower, SolverenSensor.DisplayOrientation.PortraitFlipped)>
    <InlineData("0 12 65486 64", SolverenSensor.SensorMessage.Unknown, SolverenSensor.DisplayOrientation.Landscape)>
    <InlineData("5 12 65486 64", SolverenSensor.SensorMessage.Unknown, SolverenSensor.DisplayOrientation.Landscape)>
    Public Sub ReportsGiveTheirMessageAndOrientation(data As String, message As SolverenSensor.SensorMessage, orientation As SolverenSensor.DisplayOrientation)
        WriteDevice(data)
        ' Attaching loads no data report, so GetAccelerometerData must run first to fill
        ' DataReport; GetUpdatedData only parses the report already held.
        Dim sensor = SensorManager.GetSensorsByTypeId(Of SolverenSensor)()(0)
        sensor.GetAccelerometerData()
        Dim report = sensor.GetUpdatedData()

        Assert.Equal(message, report.Message)
        Assert.Equal(CInt(data.Split(" "c)(0)), report.MessageCode)
        Assert.Equal(orientation, report.Orientation)
    End Sub

End Class
