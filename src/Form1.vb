Imports System.ComponentModel
Imports System.Text.RegularExpressions
Imports System.Linq
Imports Microsoft.Win32
Imports System.IO
Imports System.Management
Imports System.Media
Imports System.Threading
Imports Microsoft.WindowsAPICodePack.Sensors

''' <summary>
''' Main window: shows the sensor's details and live X/Y/Z readings, holds min/max values, averages
''' readings and records captures. Every sensor and WMI event is marshalled onto the UI thread
''' before any control is touched.
''' </summary>
Public Class Form1

    ' lists holding the last accelerometer values used for averaging
    Private AverageX As New System.Collections.ArrayList
    Private AverageY As New System.Collections.ArrayList
    Private AverageZ As New System.Collections.ArrayList
    'Private directory for the capture files
    Private CaptureDirectory As String
    ''' <summary>
    ''' An empty value means no capture is running. A field that was never set is Nothing, which VB
    ''' treats as equal to String.Empty, so it also means no capture.
    ''' </summary>
    Private CaptureFilename As String
    ''' <summary>
    ''' This is Nothing when no sensor was found or initialization failed. Handlers and RefreshUI
    ''' check it before use.
    ''' </summary>
    Private WithEvents _sensor As SolverenSensor
    Private WithEvents PnpWatcher As ManagementEventWatcher

    ''' <summary>
    ''' Manufacturer is used only in the window title.
    ''' </summary>
    Public Sub New(Manufacturer As String)

        ' Cet appel est requis par le concepteur.
        InitializeComponent()
        ' Title
        Me.Text = My.Application.Info.ProductName + " - " + Manufacturer + " Accelerometer Measurement"
        ' Display orientation
        AddHandler SystemEvents.DisplaySettingsChanged, AddressOf DisplayOrientationChanged
        ' Applies the current screen orientation once at startup. After that,
        ' DisplaySettingsChanged keeps the layout in step.
        DisplayOrientationChanged(Me, Nothing)
        ' Report poll options
        chkPollAccelerometerData.Checked = My.Settings.PollAccelerometerData
        ' The stored value is clamped because setting NumericUpDown.Value outside Minimum..Maximum
        ' throws. For example, a stored 20000 becomes 9999.
        numPollIntervalValue.Value = Math.Max(Math.Min(My.Settings.PollIntervalValue, numPollIntervalValue.Maximum), numPollIntervalValue.Minimum)
        ' 3 axis options
        radMinX.Checked = My.Settings.MinX
        radMaxX.Checked = My.Settings.MaxX
        radMinY.Checked = My.Settings.MinY
        radMaxY.Checked = My.Settings.MaxY
        radMinZ.Checked = My.Settings.MinZ
        radMaxZ.Checked = My.Settings.MaxZ
        ' Average 3 axis values
        chkAverageXYZValues.Checked = My.Settings.AverageXYZValues
        ' The designer range is 2..1000, so a stored 1 becomes 2 and a stored 5000 becomes 1000.
        numAveragingNumbers.Value = Math.Max(Math.Min(My.Settings.AveragingNumbers, numAveragingNumbers.Maximum), numAveragingNumbers.Minimum)
        ' Brute version of the 3 axis values
        chkShowBruteXYZValue.Checked = My.Settings.ShowBruteXYZValue
        ' Default directory for the capture file
        CaptureDirectory = My.Settings.InitialDirectory
        ' Show the main UI
        Me.Show()
        ' Initialize sensor
        InitializeSensor()

    End Sub

#Region "Form handlers"

    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' Initialize PnP Watcher
        InitializePnpWatcher()

    End Sub

    ''' <summary>
    ''' Settings are saved only if closing goes ahead. Answering No keeps the form open, and nothing
    ''' is saved.
    ''' </summary>
    Private Sub Form1_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        If CaptureFilename <> String.Empty Then
            If MessageBox.Show("A capture is still in progress!" + Environment.NewLine + Environment.NewLine + "Are you sure you want to exit the application?", My.Application.Info.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.No Then
                e.Cancel = True
                Exit Sub
            End If
        End If

        ' Report poll options
        My.Settings.PollAccelerometerData = chkPollAccelerometerData.Checked
        My.Settings.PollIntervalValue = numPollIntervalValue.Value
        ' 3 axis options
        My.Settings.MinX = radMinX.Checked
        My.Settings.MaxX = radMaxX.Checked
        My.Settings.MinY = radMinY.Checked
        My.Settings.MaxY = radMaxY.Checked
        My.Settings.MinZ = radMinZ.Checked
        My.Settings.MaxZ = radMaxZ.Checked
        ' Average 3 axis values
        My.Settings.AverageXYZValues = chkAverageXYZValues.Checked
        My.Settings.AveragingNumbers = numAveragingNumbers.Value
        ' Brute version of the 3 axis values
        My.Settings.ShowBruteXYZValue = chkShowBruteXYZValue.Checked
        ' Default directory for the capture file
        My.Settings.InitialDirectory = CaptureDirectory
        ' Save settings
        My.Settings.Save()
        ' Stop Pnp Watcher
        PnpWatcher.Stop()

    End Sub

#End Region

#Region "Display orientation handlers"

    Private Sub DisplayOrientationChanged(sender As Object, e As System.EventArgs)

        ' Landscape angles lay the two group boxes side by side. Portrait angles stack them top to
        ' bottom.
        Select Case SystemInformation.ScreenOrientation
            Case Windows.Forms.ScreenOrientation.Angle0
                ' Default landscape orientation
                FlowLayoutPanel.FlowDirection = Windows.Forms.FlowDirection.LeftToRight
            Case Windows.Forms.ScreenOrientation.Angle90
                ' Flipped portrait orientation
                FlowLayoutPanel.FlowDirection = Windows.Forms.FlowDirection.TopDown
            Case Windows.Forms.ScreenOrientation.Angle180
                ' Flipped landscape orientation
                FlowLayoutPanel.FlowDirection = Windows.Forms.FlowDirection.LeftToRight
            Case Windows.Forms.ScreenOrientation.Angle270
                ' Default portrait orientation
                FlowLayoutPanel.FlowDirection = Windows.Forms.FlowDirection.TopDown
        End Select

        ' Center the form
        With Me
            ' "/" produces a Double, and the implicit conversion to Integer rounds half to even.
            ' For example, (1366 - 915) / 2 = 225.5 becomes 226.
            .Location = New System.Drawing.Point((Screen.PrimaryScreen.Bounds.Width - Me.Width) / 2, (Screen.PrimaryScreen.Bounds.Height - Me.Height) / 2)
        End With

    End Sub

#End Region

#Region "PnpWatcher handlers"

    ''' <summary>
    ''' Win32_DeviceChangeEvent with EventType = 2 matches any device arrival, not a particular
    ''' device class. Each arrival triggers a silent sensor lookup.
    ''' </summary>
    Private Sub InitializePnpWatcher()

        ' Watch for HID Class PnP events
        PnpWatcher = New ManagementEventWatcher(New WqlEventQuery("SELECT * FROM Win32_DeviceChangeEvent WHERE EventType = 2"))
        AddHandler PnpWatcher.EventArrived, AddressOf PnpWatcher_EventArrived
        PnpWatcher.Start()

    End Sub

    Private Sub PnpWatcher_EventArrived(sender As Object, e As EventArrivedEventArgs)

        ' EventArrived runs on a WMI worker thread, so the lookup is queued onto the UI thread.
        ' BeginInvoke does not block that worker thread.
        BeginInvoke(New MethodInvoker(Sub() InitializeSensorSilently(sender, e)))

    End Sub

#End Region

#Region "Sensor events handlers"

    ''' <summary>
    ''' Initialize the sensor without any popup if device is located
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub InitializeSensorSilently(ByVal sender As Object, ByVal e As EventArrivedEventArgs)

        ' Sensor is ready if not disposed
        If _sensor Is Nothing Then

            ' Any failure leaves _sensor as Nothing without a message box, because device arrivals
            ' can happen at any time.
            Try
                Dim sensorList As SensorList(Of Sensor) = SensorManager.GetAllSensors()

                ' Find the G sensor, remove non 'G Sensor' from list
                For Each currentSensor As Sensor In sensorList.ToList()
                    ' The name comparison is exact and case-sensitive. The filtered list is used
                    ' only to decide whether any 'G Sensor' exists.
                    If currentSensor.FriendlyName <> "G Sensor" Then
                        sensorList.Remove(currentSensor)

                        ' Once no sensor is left, exit from the loop
                        If sensorList.Count = 0 Then
                            Exit For
                        End If
                    End If
                Next

                ' After filtering, we expect only one sensor
                If sensorList.Count > 0 Then
                    ' The sensor actually used is the first SolverenSensor returned by the type
                    ' query, not an entry from the filtered list.
                    _sensor = SensorManager.GetSensorsByTypeId(Of SolverenSensor)()(0)

                    ' Set poll interval limits
                    numPollIntervalValue.Minimum = _sensor.MinimumReportInterval
                    ' This keeps the poll timer from asking for data faster than the sensor's
                    ' minimum report interval.
                    If numPollIntervalValue.Value < _sensor.MinimumReportInterval Then numPollIntervalValue.Value = _sensor.MinimumReportInterval

                    ' Adding event handlers.
                    AddHandler _sensor.StateChanged, AddressOf Sensor_StateChanged_Delegate
                    AddHandler _sensor.DataReportChanged, AddressOf Sensor_DataReportChanged_Delegate
                Else
                    ' No 'G Sensor' was found we dispose the sensor object
                    _sensor = Nothing
                End If
            Catch
                ' No sensor was found we dispose the sensor object
                _sensor = Nothing
            End Try

        End If

        ' Refresh UI
        RefreshUI()


    End Sub

    ''' <summary>
    ''' Initialize the sensor
    ''' </summary>
    Private Sub InitializeSensor()

        ' The sensor found before raises no more events here, whatever this lookup finds
        If _sensor IsNot Nothing Then
            RemoveHandler _sensor.StateChanged, AddressOf Sensor_StateChanged_Delegate
            RemoveHandler _sensor.DataReportChanged, AddressOf Sensor_DataReportChanged_Delegate
        End If

        Try
            Dim sensorList As SensorList(Of Sensor) = SensorManager.GetAllSensors()

            ' Find the 'G Sensor', remove non 'G Sensor' from list
            For Each currentSensor As Sensor In sensorList.ToList()
                If currentSensor.FriendlyName <> "G Sensor" Then
                    sensorList.Remove(currentSensor)

                    ' Once no sensor is left, exit from the loop
                    If sensorList.Count = 0 Then
                        Exit For
                    End If
                End If
            Next

            ' After filtering, we expect only sensor left
            If sensorList.Count > 0 Then
                ' The constructor calls Show before this point, and the designer's button text is
                ' "Activate the sensor". So the first call asks for permission. Later calls ask
                ' again only after RefreshUI has shown the AccessDenied state.
                If Me.Visible AndAlso btnActivateSensor.Text = "Activate the sensor" Then
                    SensorManager.RequestPermission(Me.Handle, True, sensorList)
                End If

                ' An empty type query is expected to fail here. The IndexOutOfRangeException
                ' handler below reports that as "no sensor" rather than as an initialization
                ' error.
                _sensor = SensorManager.GetSensorsByTypeId(Of SolverenSensor)()(0)

                ' Set poll interval limits
                numPollIntervalValue.Minimum = _sensor.MinimumReportInterval
                If numPollIntervalValue.Value < _sensor.MinimumReportInterval Then numPollIntervalValue.Value = _sensor.MinimumReportInterval

                ' Adding event handlers.
                AddHandler _sensor.StateChanged, AddressOf Sensor_StateChanged_Delegate
                AddHandler _sensor.DataReportChanged, AddressOf Sensor_DataReportChanged_Delegate
            Else
                MessageBox.Show("No 'G Sensor' found!" + Environment.NewLine + Environment.NewLine + "Check in 'Device Manager' if the 'G Sensor' driver is installed and enabled.", My.Application.Info.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' No 'G Sensor' was found we dispose the sensor object
                _sensor = Nothing
            End If
        Catch ex As IndexOutOfRangeException
            MessageBox.Show("No 'G Sensor' found!" + Environment.NewLine + Environment.NewLine + "This program will runs only if a 'G Sensor' is found on your system.", My.Application.Info.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            ' No 'G Sensor' was found we dispose the sensor object
            _sensor = Nothing
        Catch ex As Exception
            MessageBox.Show("'G Sensor' initialization error:" + Environment.NewLine + """" + ex.Message + """" + Environment.NewLine + Environment.NewLine + "Check in 'Device Manager' if the 'G Sensor' driver is installed and enabled.", My.Application.Info.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            ' No 'G Sensor' was found we dispose the sensor object
            _sensor = Nothing
        End Try

        ' Refresh UI
        RefreshUI()


    End Sub

    Private Sub Sensor_StateChanged_Delegate(ByVal sender As Sensor, ByVal e As EventArgs)

        ' Sensor events may arrive off the UI thread. The handler is queued, and RefreshUI then
        ' runs on the form's thread.
        BeginInvoke(New MethodInvoker(Sub() Sensor_StateChanged(sender, e)))

    End Sub

    ' Handle the StateChanged event. This event is raised when the sensor operates in polling data mode.
    Private Sub Sensor_StateChanged(ByVal sender As Sensor, ByVal e As EventArgs)

        RefreshUI()

    End Sub

    Private Sub Sensor_DataReportChanged_Delegate(ByVal sender As Sensor, ByVal e As EventArgs)

        BeginInvoke(New MethodInvoker(Sub() Sensor_DataReportChanged(sender, e)))

    End Sub

    ' Handle the DataReportChanged event. This event is raised when the sensor operates in report update mode.
    Private Sub Sensor_DataReportChanged(ByVal sender As Sensor, ByVal e As EventArgs)

        Dim reportingSensor = TryCast(sender, SolverenSensor)
        If reportingSensor IsNot Nothing Then

            ' Only a RotationChanged report carries axis data. Button reports update just the
            ' hotkey label, so in report mode the axes change only on rotation.
            Dim dataReport As SolverenSensor.SensorDataReport = reportingSensor.GetUpdatedData()

            ' dataReport will capture the values for all possible data fields in the report
            ' Check to see what fields are reported by this report
            Select Case dataReport.Message
                Case SolverenSensor.SensorMessage.RotationChanged
                    ' If the report contains data fields like the axis, update the UI with the values
                    Refresh3DData(dataReport.Axis.X, dataReport.Axis.Y, dataReport.Axis.Z)
                    ' Update orientation
                    lblOrientation.Text = dataReport.Orientation.ToString
                    ' Play notification sound
                    Dim player As New SoundPlayer(My.Resources.orientation)
                    ' Each report creates its own SoundPlayer. Playback starts only once the
                    ' asynchronous load completes.
                    AddHandler player.LoadCompleted, AddressOf Player_LoadCompleted
                    ' Load and play the sound Asynchronously
                    player.LoadAsync()

                Case SolverenSensor.SensorMessage.SensorButtonDown
                    ' If the report contains a button state field like Down+Power etc., update UI with the state of the button
                    lblSensorButtonState.Text = "Hotkey was Down"
                    lblClickToReset.Visible = True
                    ' Play notification sound
                    Dim player As New SoundPlayer(My.Resources.hotkey)
                    AddHandler player.LoadCompleted, AddressOf Player_LoadCompleted
                    ' Load and play the sound Asynchronously
                    player.LoadAsync()

                Case SolverenSensor.SensorMessage.SensorButtonUp
                    ' If the report contains a button state field like Down+Power etc., update UI with the state of the button
                    lblSensorButtonState.Text = "Hotkey was Up"
                    lblClickToReset.Visible = True
                    ' Play notification sound
                    Dim player As New SoundPlayer(My.Resources.hotkey)
                    AddHandler player.LoadCompleted, AddressOf Player_LoadCompleted
                    ' Load and play the sound Asynchronously
                    player.LoadAsync()

                Case SolverenSensor.SensorMessage.SensorButtonAndPower
                    ' If the report contains a button state field like Down+Power etc., update UI with the state of the button
                    lblSensorButtonState.Text = "Hotkey was Down+Power"
                    lblClickToReset.Visible = True
                    ' Play notification sound
                    Dim player As New SoundPlayer(My.Resources.hotkey)
                    AddHandler player.LoadCompleted, AddressOf Player_LoadCompleted
                    ' Load and play the sound Asynchronously
                    player.LoadAsync()

                ' The raw code is shown as four hex digits, so 0x1A appears as &H001A. The message
                ' box is modal, so later reports queue behind it.
                Case SolverenSensor.SensorMessage.Unknown
                    ' Unknown report does not contain any data fields, just a button state message
                    ' Display the raw value of the state in case.
                    MessageBox.Show("The sensor reported an unknown state: " + [String].Format("&H{0:X4}", dataReport.MessageCode), My.Application.Info.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Select

        End If

    End Sub

#End Region

#Region "Sensor info UI handlers"

    ''' <summary>
    ''' This handles MouseClick, while PlayDefaultSound handles Click. Both run on a mouse click,
    ''' but keyboard activation of the button does not call InitializeSensor.
    ''' </summary>
    Private Sub btnActivateSensor_Click(sender As System.Object, e As System.EventArgs) Handles btnActivateSensor.MouseClick

        InitializeSensor()

    End Sub

#End Region

#Region "Poll interval UI handlers"

    Private Sub numPollIntervalValue_ValueChanged(sender As Object, e As EventArgs) Handles numPollIntervalValue.ValueChanged

        ' Timer.Interval must be at least 1. The designer sets no Minimum, so 0 is possible until
        ' a sensor raises the limit.
        If numPollIntervalValue.Value <> 0 Then
            tmrPollAccelerometer3D.Interval = numPollIntervalValue.Value
        End If

    End Sub

#End Region

#Region "Poll control UI handlers"

    Private Sub chkPollAccelerometerData_CheckStateChanged(sender As Object, e As EventArgs) Handles chkPollAccelerometerData.CheckStateChanged

        ' Start polling data mode?
        If chkPollAccelerometerData.Checked = True Then
            ' Restoring the setting in the constructor starts the timer before a sensor exists.
            ' The tick handler skips polling while _sensor is Nothing.
            tmrPollAccelerometer3D.Start()
        Else
            tmrPollAccelerometer3D.Stop()
        End If

    End Sub

#End Region

#Region "Sound FX handlers"

    ''' <summary>
    ''' Several of these controls also have their own Click handlers. Both handlers run for the same
    ''' click.
    ''' </summary>
    Private Sub PlayDefaultSound(sender As Object, e As EventArgs) Handles btnSetReportInterval.Click, btnSetAutoUpdateDataReport.Click, btnActivateSensor.Click, chkPollAccelerometerData.Click, lblSensorButtonState.Click, chkCapture.Click, picInfo.Click, chkAverageXYZValues.Click, chkShowBruteXYZValue.Click, numPollIntervalValue.Click, numAveragingNumbers.Click
        ' Play notification sound
        Dim player As New SoundPlayer(My.Resources._default)
        AddHandler player.LoadCompleted, AddressOf Player_LoadCompleted
        ' Load and play the sound Asynchronously
        player.LoadAsync()
    End Sub

    ''' <summary>
    ''' Shared so that any SoundPlayer can use it. Play is asynchronous, and no reference to the
    ''' player is kept.
    ''' </summary>
    Public Shared Sub Player_LoadCompleted(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)

        ' Play now
        DirectCast(sender, SoundPlayer).Play()

    End Sub

#End Region

#Region "Sensor polling tick handler"

    Private Sub tmrPollAccelerometer3D_Tick(sender As Object, e As System.EventArgs) Handles tmrPollAccelerometer3D.Tick

        If _sensor IsNot Nothing Then
            Try
                ' Poll data (and change of orientation will not be detected!)
                If _sensor.State = SensorState.Ready Then
                    Dim pos As SolverenSensor.Axis3D = _sensor.GetAccelerometerData()
                    Refresh3DData(pos.X, pos.Y, pos.Z)
                End If
            Catch ex As Exception
                ' Unchecking raises CheckStateChanged, which stops the timer. Clearing
                ' CaptureFilename ends any capture, and the capture timers then stop themselves on
                ' their next tick.
                chkPollAccelerometerData.CheckState = CheckState.Unchecked
                CaptureFilename = String.Empty
                MessageBox.Show("'G Sensor' accelerometer update error:" + Environment.NewLine + """" + ex.Message + """" + Environment.NewLine + Environment.NewLine + "Click OK to try reinitializing the sensor.", My.Application.Info.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Reinitializing runs after the user dismisses the message. It may show a second
                ' message if the sensor is still missing.
                InitializeSensor()
            End Try
        End If

    End Sub

#End Region

#Region "Sensor warming interval and data report modes buttons"

    ''' <summary>
    ''' _sensor is not checked here. The button sits in Panel1, which RefreshUI enables only when a
    ''' sensor is present and Ready.
    ''' </summary>
    Private Sub btnSetReportInterval_Click(sender As Object, e As System.EventArgs) Handles btnSetReportInterval.Click

        ' Set report interval.
        _sensor.ReportInterval = CUInt(numPollIntervalValue.Value)
        ' This action will switch the current data report mode to the polling mode.
        ' So refresh the UI to disable the report update mode related controls.
        RefreshUI()

    End Sub

    Private Sub btnSetAutoUpdateDataReport_Click(sender As Object, e As System.EventArgs) Handles btnSetAutoUpdateDataReport.Click

        ' Change the state of AutoUpdateReport mode.
        _sensor.AutoUpdateDataReport = Not _sensor.AutoUpdateDataReport
        ' This action switches the sensor to the data report update mode.
        ' So refresh the UI to enable the report update mode related controls
        ' and to disable the polling mode related controls.
        RefreshUI()

    End Sub

    Private Sub lblSensorButtonState_Click(sender As Object, e As EventArgs) Handles lblSensorButtonState.Click

        lblSensorButtonState.Text = "Hotkey State"
        lblClickToReset.Visible = False

    End Sub

#End Region

#Region "3D data update"

    ''' <summary>
    ''' Converts raw 16-bit readings to signed values, optionally averages them, applies the min/max
    ''' hold and updates the display. It then appends one line to the capture file.
    ''' </summary>
    Private Sub Refresh3DData(ByVal XAxis As Integer, ByVal YAxis As Integer, ByVal ZAxis As Integer)

        ' Convert 2's complement 16 bit signed integer hex values to decimal
        ' i.e. 65535 --> -1 
        ' i.e. 65486 --> -50
        Dim signedXAxis As Short
        ' Inputs are expected in 0..65535. The Short assignment throws OverflowException for
        ' results outside -32768..32767.
        Dim signedYAxis As Short
        Dim signedZAxis As Short

        ' Values above 32767 are shifted down by 65536. For example, 40000 becomes -25536 and
        ' 32767 stays 32767.
        If (XAxis > 32767) Then
            signedXAxis = 0 - (65536 - XAxis)
        Else
            signedXAxis = XAxis
        End If

        If (YAxis > 32767) Then
            signedYAxis = 0 - (65536 - YAxis)
        Else
            signedYAxis = YAxis
        End If

        If (ZAxis > 32767) Then
            signedZAxis = 0 - (65536 - ZAxis)
        Else
            signedZAxis = ZAxis
        End If

        ' add these values to the arraylist
        ' keep only the last (n) values of each list
        ' compute the average of the remaining values
        If chkAverageXYZValues.Checked = True Then
            Dim sumX As Integer = Nothing
            Dim sumY As Integer = Nothing
            Dim sumZ As Integer = Nothing
            AverageX.Add(signedXAxis)
            ' When n is lowered, several of the oldest entries are dropped at once so the list
            ' never exceeds n. For example, with n = 3 and four stored values, the first one is
            ' removed.
            Do Until AverageX.Count <= numAveragingNumbers.Value
                AverageX.RemoveAt(0)
            Loop
            For Each x As Short In AverageX
                sumX = sumX + x
            Next x
            ' CShort rounds half to even. For example, values 10, 20 and 31 give 61 / 3 = 20.33,
            ' shown as 20, and a sum of 5 over 2 values gives 2.5, shown as 2.
            signedXAxis = CShort(sumX / AverageX.Count)
            AverageY.Add(signedYAxis)
            Do Until AverageY.Count <= numAveragingNumbers.Value
                AverageY.RemoveAt(0)
            Loop
            For Each y As Short In AverageY
                sumY = sumY + y
            Next y
            signedYAxis = CShort(sumY / AverageY.Count)
            AverageZ.Add(signedZAxis)
            Do Until AverageZ.Count <= numAveragingNumbers.Value
                AverageZ.RemoveAt(0)
            Loop
            For Each z As Short In AverageZ
                sumZ = sumZ + z
            Next z
            signedZAxis = CShort(sumZ / AverageZ.Count)
        Else
            ' Clearing means that turning averaging back on starts a fresh window instead of
            ' mixing in old readings.
            AverageX.Clear()
            AverageY.Clear()
            AverageZ.Clear()
        End If

        ' Refresh the track bar
        TrackBarX.Value = Math.Max(TrackBarX.Minimum, Math.Min(TrackBarX.Maximum, signedXAxis))
        ' Each axis is clamped to the designer's -255..255 track bar range. For example, 300 shows
        ' as 255 and -400 as -255.
        TrackBarY.Value = Math.Max(TrackBarY.Minimum, Math.Min(TrackBarY.Maximum, signedYAxis))
        TrackBarZ.Value = Math.Max(TrackBarZ.Minimum, Math.Min(TrackBarZ.Maximum, signedZAxis))

        ' Grab and lock the value for each axis
        If radMinX.Checked = True Then
            ' The Tag holds the displayed Short. A hold starts from the last displayed value. On
            ' the very first reading the Tag is Nothing, and CShort(Nothing) is 0, so the hold is
            ' compared against 0. If both Min and Max were restored as checked, Min wins because
            ' it is tested first.
            txtAccelX.Tag = Math.Min(CShort(txtAccelX.Tag), signedXAxis)
        ElseIf radMaxX.Checked = True Then
            txtAccelX.Tag = Math.Max(CShort(txtAccelX.Tag), signedXAxis)
        Else
            txtAccelX.Tag = signedXAxis
        End If
        If radMinY.Checked = True Then
            txtAccelY.Tag = Math.Min(CShort(txtAccelY.Tag), signedYAxis)
        ElseIf radMaxY.Checked = True Then
            txtAccelY.Tag = Math.Max(CShort(txtAccelY.Tag), signedYAxis)
        Else
            txtAccelY.Tag = signedYAxis
        End If
        If radMinZ.Checked = True Then
            txtAccelZ.Tag = Math.Min(CShort(txtAccelZ.Tag), signedZAxis)
        ElseIf radMaxZ.Checked = True Then
            txtAccelZ.Tag = Math.Max(CShort(txtAccelZ.Tag), signedZAxis)
        Else
            txtAccelZ.Tag = signedZAxis
        End If

        ' Refresh the texbox
        Select Case chkShowBruteXYZValue.CheckState
            ' The raw view formats the Short's two's-complement bits, so -50 shows as &HFFCE. The
            ' capture line written below logs this same text, so the file follows the current view
            ' and hold mode.
            Case CheckState.Checked
                txtAccelX.Text = [String].Format("&H{0:X4}", txtAccelX.Tag)
                txtAccelY.Text = [String].Format("&H{0:X4}", txtAccelY.Tag)
                txtAccelZ.Text = [String].Format("&H{0:X4}", txtAccelZ.Tag)
            Case CheckState.Unchecked
                txtAccelX.Text = txtAccelX.Tag.ToString
                txtAccelY.Text = txtAccelY.Tag.ToString
                txtAccelZ.Text = txtAccelZ.Tag.ToString
        End Select

        ' The background alternates on every update, so new readings are visible even when the
        ' values stay the same.
        Select Case txtAccelX.BackColor
            Case SystemColors.Window
                txtAccelX.BackColor = Color.GhostWhite
                txtAccelY.BackColor = Color.GhostWhite
                txtAccelZ.BackColor = Color.GhostWhite
            Case Else
                txtAccelX.BackColor = SystemColors.Window
                txtAccelY.BackColor = SystemColors.Window
                txtAccelZ.BackColor = SystemColors.Window
        End Select

        ' Write the value into a file
        Dim readAt As Date = Date.Now
        WriteToCaptureFile(String.Format("{0:D4}-{1:D2}-{2:D2},{3:D2}:{4:D2}:{5:D2}.{6:D3},", readAt.Year, readAt.Month, readAt.Day, readAt.Hour, readAt.Minute, readAt.Second, readAt.Millisecond) + txtAccelX.Text + "," + txtAccelY.Text + "," + txtAccelZ.Text)

    End Sub

    ''' <summary>
    ''' Refresh the UI elements depending on the state of the sensor
    ''' </summary>
    Private Sub RefreshUI()

        ' Just update the UI when visible on screen
        If Me.Visible = False Then Exit Sub

        ' States other than Ready and AccessDenied leave the controls as they were. RefreshUI does
        ' nothing until the form is visible.
        If _sensor Is Nothing Then
            'Sensor info: state not available
            txtSensorState.Text = "-"
            txtAutoUpdateDataReport.Text = "-"
            txtSensorMinimumReportInterval.Text = "-"
            txtReportInterval.Text = "-"
            txtSensorDescription.Text = "-"
            txtSensorFriendlyName.Text = "-"
            txtSensorManufacturer.Text = "-"
            txtSensorModel.Text = "-"
            txtSensorSerialNumber.Text = "-"
            txtSensorSensorId.Text = "-"
            txtSensorTypeId.Text = "-"
            txtSensorCategoryId.Text = "-"
            ' We disable all controls if the sensor is not found or not activated
            DisableControls()
            btnActivateSensor.Text = "Check for sensor"
            btnActivateSensor.BackColor = Color.Orange
            btnActivateSensor.ForeColor = Color.Black
            btnActivateSensor.Visible = True
            ToolStripStatusLabel1.Text = "'G Sensor' not found. Please click the button 'Check for sensor'."
            ToolStripStatusLabel1.Font = New Font(ToolStripStatusLabel1.Font.FontFamily, ToolStripStatusLabel1.Font.Size, FontStyle.Bold)
            ToolStripStatusLabel1.BackColor = Color.Orange
            ToolStripStatusLabel1.ForeColor = Color.Black
        Else
            ' Sensor info
            txtSensorState.Text = _sensor.State.ToString()
            txtAutoUpdateDataReport.Text = _sensor.AutoUpdateDataReport.ToString()
            txtSensorMinimumReportInterval.Text = _sensor.MinimumReportInterval.ToString()
            txtReportInterval.Text = _sensor.ReportInterval.ToString()
            txtSensorDescription.Text = _sensor.Description
            txtSensorFriendlyName.Text = _sensor.FriendlyName
            txtSensorManufacturer.Text = _sensor.Manufacturer
            txtSensorModel.Text = _sensor.Model
            txtSensorSerialNumber.Text = _sensor.SerialNumber
            txtSensorSensorId.Text = _sensor.SensorId.ToString()
            txtSensorTypeId.Text = _sensor.TypeId.ToString()
            txtSensorCategoryId.Text = _sensor.CategoryId.ToString()
            Select Case _sensor.AutoUpdateDataReport
                Case False
                    btnSetAutoUpdateDataReport.Text = "Set 'Auto Update Data Report' to True"
                Case True
                    btnSetAutoUpdateDataReport.Text = "Set 'Auto Update Data Report' to False"
            End Select
            ' Sensor status
            Select Case _sensor.State
                Case SensorState.Ready
                    ' During a capture, Panels 1 to 5 are disabled so that settings cannot change
                    ' mid-file. chkCapture is in Panel6 and stays usable to stop the capture.
                    If CaptureFilename <> String.Empty Then
                        ' We disable all controls if an acquisition is active
                        DisableControls()
                        ' btnActivateSensor and chkCapture share the same position and size.
                        ' Hiding the button is what reveals the capture toggle.
                        btnActivateSensor.Visible = False
                        ToolStripStatusLabel1.Text = "Capture in progress (" + SaveFileDialog1.FileName + ")"
                        ToolStripStatusLabel1.Font = New Font(ToolStripStatusLabel1.Font.FontFamily, ToolStripStatusLabel1.Font.Size, FontStyle.Bold)
                        ToolStripStatusLabel1.BackColor = Color.Red
                        ToolStripStatusLabel1.ForeColor = Color.Black
                        ' chkCapture has AutoCheck set to False, so its checked state changes only
                        ' here.
                        chkCapture.CheckState = CheckState.Checked
                        chkCapture.Text = "<"
                        chkCapture.BackColor = Color.Red
                        chkCapture.ForeColor = Color.Black
                    Else
                        ' We enable all controls if there is no acquisition and if the sensor is ready
                        EnableControls()
                        btnActivateSensor.Visible = False
                        chkCapture.CheckState = CheckState.Unchecked
                        chkCapture.Text = "="
                        chkCapture.BackColor = Color.Transparent
                        chkCapture.ForeColor = Color.Red
                        Select Case chkPollAccelerometerData.Checked
                            Case False
                                Select Case _sensor.AutoUpdateDataReport
                                    Case False
                                        ToolStripStatusLabel1.Text = [String].Format("Please set 'Auto Update Data Report' to True to get events from the '{0}'.", _sensor.FriendlyName)
                                        ToolStripStatusLabel1.Font = New Font(ToolStripStatusLabel1.Font.FontFamily, ToolStripStatusLabel1.Font.Size, FontStyle.Regular)
                                        ToolStripStatusLabel1.BackColor = Color.Transparent
                                        ToolStripStatusLabel1.ForeColor = SystemColors.WindowText
                                    Case True
                                        ToolStripStatusLabel1.Text = [String].Format("Please rotate the screen to trigger a report event from the '{0}'.", _sensor.FriendlyName)
                                        ToolStripStatusLabel1.Font = New Font(ToolStripStatusLabel1.Font.FontFamily, ToolStripStatusLabel1.Font.Size, FontStyle.Regular)
                                        ToolStripStatusLabel1.BackColor = Color.Transparent
                                        ToolStripStatusLabel1.ForeColor = SystemColors.WindowText
                                End Select
                            Case True
                                ToolStripStatusLabel1.Text = [String].Format("The '{0}' accelerometer data is updated by a {1} ms refresh interval.", _sensor.FriendlyName, numPollIntervalValue.Value)
                                ToolStripStatusLabel1.Font = New Font(ToolStripStatusLabel1.Font.FontFamily, ToolStripStatusLabel1.Font.Size, FontStyle.Regular)
                                ToolStripStatusLabel1.BackColor = Color.Transparent
                                ToolStripStatusLabel1.ForeColor = SystemColors.WindowText
                        End Select
                    End If
                Case SensorState.AccessDenied
                    ' We disable all controls if the sensor is not activate
                    DisableControls()
                    btnActivateSensor.Text = "Activate the sensor"
                    btnActivateSensor.BackColor = Color.Yellow
                    btnActivateSensor.ForeColor = Color.Black
                    btnActivateSensor.Visible = True
                    ToolStripStatusLabel1.Text = [String].Format("The '{0}' is not activated. Please click the button 'Activate the sensor'.", _sensor.FriendlyName)
                    ToolStripStatusLabel1.Font = New Font(ToolStripStatusLabel1.Font.FontFamily, ToolStripStatusLabel1.Font.Size, FontStyle.Bold)
                    ToolStripStatusLabel1.BackColor = Color.Yellow
                    ToolStripStatusLabel1.ForeColor = Color.Black
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Panel6 is never disabled, so the activate button and the capture toggle stay clickable.
    ''' </summary>
    Private Sub DisableControls()

        Panel1.Enabled = False
        Panel2.Enabled = False
        Panel3.Enabled = False
        Panel4.Enabled = False
        Panel5.Enabled = False

    End Sub

    Private Sub EnableControls()

        Panel1.Enabled = True
        Panel2.Enabled = True
        Panel3.Enabled = True
        Panel4.Enabled = True
        Panel5.Enabled = True

    End Sub

#End Region

#Region "Help UI handlers"

    Private Sub picInfo_Click(sender As Object, e As System.EventArgs) Handles picInfo.Click

        ' Play notification sound
        Dim player As New SoundPlayer(My.Resources._default)
        AddHandler player.LoadCompleted, AddressOf Player_LoadCompleted
        ' Load and play the sound Asynchronously
        player.LoadAsync()
        Dim ab As New AboutBox()
        ab.ShowDialog()

    End Sub

#End Region


#Region "Min/Max cursor handlers"

    ''' <summary>
    ''' The MIN/MAX buttons have AutoCheck set to False, so these handlers manage the state.
    ''' Clicking a checked button clears it, and checking one clears its partner, so at most one
    ''' hold is active per axis.
    ''' </summary>
    Private Sub radMinX_Click(sender As Object, e As System.EventArgs) Handles radMinX.Click

        ' workaround to toggle on/off every checkbox clicked
        If radMinX.Checked = True Then
            radMinX.Checked = False
        Else : radMinX.Checked = True
            radMaxX.Checked = False
        End If

    End Sub

    Private Sub radMinX_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles radMinX.CheckedChanged

        If radMinX.Checked = True Then
            radMinX.Image = My.Resources.Locked
        Else : radMinX.Image = My.Resources.Unlocked
        End If

    End Sub

    Private Sub radMaxX_Click(sender As Object, e As System.EventArgs) Handles radMaxX.Click

        ' workaround to toggle on/off every checkbox clicked
        If radMaxX.Checked = True Then
            radMaxX.Checked = False
        Else : radMaxX.Checked = True
            radMinX.Checked = False
        End If

    End Sub

    Private Sub radMaxX_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles radMaxX.CheckedChanged

        If radMaxX.Checked = True Then
            radMaxX.Image = My.Resources.Locked
        Else : radMaxX.Image = My.Resources.Unlocked
        End If

    End Sub

    Private Sub radMinY_Click(sender As Object, e As System.EventArgs) Handles radMinY.Click

        ' workaround to toggle on/off every checkbox clicked
        If radMinY.Checked = True Then
            radMinY.Checked = False
        Else : radMinY.Checked = True
            radMaxY.Checked = False
        End If

    End Sub

    Private Sub radMinY_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles radMinY.CheckedChanged

        If radMinY.Checked = True Then
            radMinY.Image = My.Resources.Locked
        Else : radMinY.Image = My.Resources.Unlocked
        End If

    End Sub

    Private Sub radMaxY_Click(sender As Object, e As System.EventArgs) Handles radMaxY.Click

        ' workaround to toggle on/off every checkbox clicked
        If radMaxY.Checked = True Then
            radMaxY.Checked = False
        Else : radMaxY.Checked = True
            radMinY.Checked = False
        End If

    End Sub

    Private Sub radMaxY_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles radMaxY.CheckedChanged

        If radMaxY.Checked = True Then
            radMaxY.Image = My.Resources.Locked
        Else : radMaxY.Image = My.Resources.Unlocked
        End If

    End Sub

    Private Sub radMinZ_Click(sender As Object, e As System.EventArgs) Handles radMinZ.Click

        ' workaround to toggle on/off every checkbox clicked
        If radMinZ.Checked = True Then
            radMinZ.Checked = False
        Else : radMinZ.Checked = True
            radMaxZ.Checked = False
        End If

    End Sub

    Private Sub radMinZ_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles radMinZ.CheckedChanged

        If radMinZ.Checked = True Then
            radMinZ.Image = My.Resources.Locked
        Else : radMinZ.Image = My.Resources.Unlocked
        End If

    End Sub

    Private Sub radMaxZ_Click(sender As Object, e As System.EventArgs) Handles radMaxZ.Click

        ' workaround to toggle on/off every checkbox clicked
        If radMaxZ.Checked = True Then
            radMaxZ.Checked = False
        Else : radMaxZ.Checked = True
            radMinZ.Checked = False
        End If

    End Sub

    Private Sub radMaxZ_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles radMaxZ.CheckedChanged

        If radMaxZ.Checked = True Then
            radMaxZ.Image = My.Resources.Locked
        Else : radMaxZ.Image = My.Resources.Unlocked
        End If

    End Sub

    ''' <summary>
    ''' This plays the sound whether the click turned the hold on or off.
    ''' </summary>
    Private Sub radMinXYZ_click() Handles radMinX.Click, radMinZ.Click, radMinY.Click

        ' Play notification sound
        Dim player As New SoundPlayer(My.Resources.min)
        AddHandler player.LoadCompleted, AddressOf Player_LoadCompleted
        ' Load and play the sound Asynchronously
        player.LoadAsync()

    End Sub

    Private Sub radMaxXYZ_click() Handles radMaxX.Click, radMaxZ.Click, radMaxY.Click

        ' Play notification sound
        Dim player As New SoundPlayer(My.Resources.max)
        AddHandler player.LoadCompleted, AddressOf Player_LoadCompleted
        ' Load and play the sound Asynchronously
        player.LoadAsync()

    End Sub

#End Region

#Region "Capture handlers"

    ''' <summary>
    ''' This handles MouseClick, so keyboard activation does not start or stop a capture.
    ''' </summary>
    Private Sub chkCapture_Click(sender As Object, e As EventArgs) Handles chkCapture.MouseClick

        If CaptureFilename = String.Empty Then
            ' Select a filename for writing 3D data
            SaveFileDialog1.InitialDirectory = CaptureDirectory
            SaveFileDialog1.FileName = [String].Format("{0:D4}{1:D2}{2:D2}-{3:D2}{4:D2}{5:D2}.txt", Date.Now.Year, Date.Now.Month, Date.Now.Day, Date.Now.Hour, Date.Now.Minute, Date.Now.Second)
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The name is set only once the overwrite prompt is answered, so that no reading is
                ' written to the file while the prompt is open, and before WriteToCaptureFile writes
                ' the header. Cancel leaves it empty, but the chosen directory is still remembered.
                CaptureDirectory = Path.GetDirectoryName(SaveFileDialog1.FileName)
                ' The dialog's OverwritePrompt is False, so this prompt decides. Yes appends
                ' without a new header, No recreates the file with a header, and Cancel aborts.
                If File.Exists(SaveFileDialog1.FileName) = True Then
                    Select Case MessageBox.Show([String].Format("The capture file '{0}' already exists!", SaveFileDialog1.FileName) + Environment.NewLine + Environment.NewLine + "Click 'Yes' to append data to the existing file or 'No' to overwrite the file. Click 'Cancel' to abort capture.", My.Application.Info.ProductName, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
                        Case DialogResult.Yes
                            CaptureFilename = Path.GetFileName(SaveFileDialog1.FileName)
                        Case DialogResult.No
                            ' Delete file content
                            Try
                                File.Delete(SaveFileDialog1.FileName)
                            Catch ex As Exception
                                ' A file that can't be deleted is not captured to, so that no
                                ' capture is mixed into its old content.
                                MessageBox.Show("Error writing to capture file: " + Environment.NewLine + ex.Message, My.Application.Info.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            CaptureFilename = Path.GetFileName(SaveFileDialog1.FileName)
                            WriteToCaptureFile("DATE,TIME,X,Y,Z")
                        Case DialogResult.Cancel
                            CaptureFilename = String.Empty
                            Exit Sub
                    End Select
                Else
                    CaptureFilename = Path.GetFileName(SaveFileDialog1.FileName)
                    WriteToCaptureFile("DATE,TIME,X,Y,Z")
                End If
                ' Starts the blink cycle. The toggle is red for 1000 ms and transparent for 500
                ' ms.
                tmrCaptureOn.Start()
            End If
        Else
            If MessageBox.Show("Capture in progress!" + Environment.NewLine + Environment.NewLine + "Click 'OK' to stop the capture or 'Cancel' to continue.", My.Application.Info.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = System.Windows.Forms.DialogResult.OK Then
                ' Clearing the name is what stops the capture. The blink timers notice it on their
                ' next tick and refresh the UI.
                CaptureFilename = String.Empty
            End If
        End If
        RefreshUI()

    End Sub

    ''' <summary>
    ''' Appends one line. The file is opened and closed on every write, so each line is on disk
    ''' before the next reading.
    ''' </summary>
    Private Sub WriteToCaptureFile(Data As String)

        If CaptureFilename <> String.Empty Then
            Try
                Dim sw As StreamWriter = File.AppendText(Path.Combine(CaptureDirectory, CaptureFilename))
                sw.WriteLine(Data)
                sw.Close()
            Catch ex As Exception
                ' Any write error ends the capture, so the error is reported only once.
                CaptureFilename = String.Empty
                MessageBox.Show("Error writing to capture file: " + Environment.NewLine + ex.Message, My.Application.Info.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                RefreshUI()
            End Try
        End If

    End Sub

    ''' <summary>
    ''' This timer and tmrCaptureOff hand over to each other while a capture runs. Once the capture
    ''' ends, whichever ticks next stops both timers and restores the normal UI.
    ''' </summary>
    Private Sub tmrCaptureOn_Tick(sender As Object, e As System.EventArgs) Handles tmrCaptureOn.Tick

        If CaptureFilename <> String.Empty Then
            tmrCaptureOn.Stop()
            chkCapture.BackColor = Color.Transparent
            tmrCaptureOff.Start()
        Else
            tmrCaptureOn.Stop()
            tmrCaptureOff.Stop()
            RefreshUI()
        End If

    End Sub

    Private Sub tmrCaptureOff_Tick(sender As Object, e As System.EventArgs) Handles tmrCaptureOff.Tick

        If CaptureFilename <> String.Empty Then
            tmrCaptureOff.Stop()
            chkCapture.BackColor = Color.Red
            tmrCaptureOn.Start()
        Else
            tmrCaptureOn.Stop()
            tmrCaptureOff.Stop()
            RefreshUI()
        End If

    End Sub

#End Region

End Class
