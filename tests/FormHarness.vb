Imports System.ComponentModel
Imports System.Configuration
Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports AlviRa.SolverenSensors

' The window is a Windows Forms window: tests that open one run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test gets a folder of its own for the sensor devices, the stored settings at their
''' defaults, and a window whose message boxes and file dialog it answers itself.
''' </summary>
Public MustInherit Class FormHarness
    Implements IDisposable

    Protected Const SensorTypeId As String = "CD029703-D5FC-478B-8DAB-6362F3898F5F"
    Protected ReadOnly Devices As String = Path.Combine(Path.GetTempPath(), "sensors-" & Guid.NewGuid().ToString("N"))
    ' The text of each message box shown, in order
    Protected ReadOnly Messages As New List(Of String)
    ' The buttons that answer the next message boxes; an unexpected one gets its last button
    Protected ReadOnly Answers As New Queue(Of String)
    ' The path that answers the next file dialog
    Protected SaveAs As String
    Protected Window As Form1
    Private ReadOnly Dialogs As New System.Windows.Forms.Timer With {.Interval = 50}

    Protected Sub New()
        ' This machine has no sound card: the sounds go to the stand-in device
        Environment.SetEnvironmentVariable("ALSA_CONFIG_PATH", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "asound.conf"))
        Directory.CreateDirectory(Devices)
        Environment.SetEnvironmentVariable("SENSOR_DEVICES", Devices)
        For Each setting As SettingsProperty In Global.AlviRa.SolverenSensors.My.MySettings.Default.Properties
            Global.AlviRa.SolverenSensors.My.MySettings.Default(setting.Name) = TypeDescriptor.GetConverter(setting.PropertyType).ConvertFromInvariantString(setting.DefaultValue)
        Next
        AddHandler Dialogs.Tick, AddressOf AnswerDialogs
        Dialogs.Start()
    End Sub

    ''' <summary>
    ''' Writes a G Sensor device file in one step, so that no reader sees half of it.
    ''' </summary>
    Protected Sub WriteDevice(Optional data As String = "1 12 65486 64", Optional state As String = "Ready", Optional typeId As String = SensorTypeId)
        Dim target = Path.Combine(Devices, "GSensor.sensor")
        Dim temp = Path.Combine(Devices, "GSensor.tmp")
        File.WriteAllLines(temp, {"FriendlyName=G Sensor", "Description=Accelerometer with hotkey", "Manufacturer=Test Maker",
                                  "Model=GS-1", "SerialNumber=0042", "SensorId=1B1A4C2E-0000-0000-0000-000000000042",
                                  "TypeId=" & typeId, "CategoryId=CD09DAF1-3B2E-4C3D-B598-B5E5FF93FD46",
                                  "MinimumReportInterval=20", "State=" & state,
                                  "Data=C47723AD-C84E-47D4-B46E-8FA9F7472BFC " & data})
        If File.Exists(target) Then File.Replace(temp, target, Nothing) Else File.Move(temp, target)
    End Sub

    Protected Sub Open()
        Window = New Form1("Test Maker")
    End Sub

    Protected Sub Poll()
        Find(Of CheckBox)("chkPollAccelerometerData").CheckState = CheckState.Checked
    End Sub

    Protected Function Find(Of T As Control)(name As String) As T
        Return DirectCast(Window.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>
    ''' Runs the window's messages until done is true, for five seconds at most.
    ''' </summary>
    Protected Shared Function Pump(done As Func(Of Boolean), Optional milliseconds As Integer = 5000) As Boolean
        Dim watch = Stopwatch.StartNew()
        Do
            Application.DoEvents()
            If done() Then Return True
            Thread.Sleep(10)
        Loop While watch.ElapsedMilliseconds < milliseconds
        Return False
    End Function

    ''' <summary>
    ''' Clicks a control with the mouse as Windows does: Click, then MouseClick. (Mono's RadioButton
    ''' also toggles a button whose AutoCheck is False, which Windows leaves to the program.)
    ''' </summary>
    Protected Shared Sub MouseClick(target As Control)
        Dim handlers = DirectCast(GetType(Component).GetProperty("Events", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(target), EventHandlerList)
        Dim click = handlers(GetType(Control).GetField("ClickEvent", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing))
        If click IsNot Nothing Then click.DynamicInvoke(target, EventArgs.Empty)
        Raise(target, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
    End Sub

    Protected Shared Sub Raise(target As Object, handler As String, e As EventArgs)
        target.GetType().GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, {e})
    End Sub

    Protected Shared Function Field(owner As Object, name As String) As Object
        Dim type = owner.GetType()
        While type.GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic) Is Nothing
            type = type.BaseType
        End While
        Return type.GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(owner)
    End Function

    Private Sub AnswerDialogs(sender As Object, e As EventArgs)
        For Each box In Application.OpenForms.Cast(Of Form)().ToList()
            If box.GetType().Name = "MessageBoxForm" AndAlso box.Visible Then
                Messages.Add(Field(box, "msgbox_text"))
                Dim buttons = box.Controls.OfType(Of Button)().ToList()
                Dim answer = If(Answers.Count > 0, Answers.Dequeue(), buttons.Last().Text)
                buttons.First(Function(b) b.Text.Replace("&", "") = answer).PerformClick()
            End If
        Next
        For Each about In Application.OpenForms.OfType(Of AboutBox)().ToList()
            Messages.Add(about.lblProductName.Text & ", " & about.lblVersion.Text & ", " & about.lblCopyright.Text)
            about.OKButton.PerformClick()
        Next
        If Window IsNot Nothing AndAlso SaveAs IsNot Nothing Then
            Dim dialog As Form = Field(Window.SaveFileDialog1, "form")
            If dialog IsNot Nothing AndAlso dialog.Visible Then
                DirectCast(Field(Window.SaveFileDialog1, "fileNameComboBox"), ComboBox).Text = SaveAs
                SaveAs = Nothing
                DirectCast(Field(Window.SaveFileDialog1, "openSaveButton"), Button).PerformClick()
            End If
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Window IsNot Nothing AndAlso Not Window.IsDisposed Then
            ' A capture still running is left when the window closes
            Answers.Enqueue("Yes")
            Window.Close()
            Window.Dispose()
        End If
        Dialogs.Dispose()
        Directory.Delete(Devices, True)
    End Sub

End Class
