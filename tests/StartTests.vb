Imports System.IO
Imports System.Reflection
Imports Microsoft.Win32

''' <summary>
''' Checks the main form against the application's settings: start-up puts the BIOS manufacturer in
''' the window title and restores saved options, closing persists changed options, and clicking the
''' info picture yields the about text. Each test calls WriteDevice before the form is created.
''' </summary>
Public Class StartTests
    Inherits FormHarness

    <Fact>
    Public Sub StartTitlesTheWindowWithTheManufacturerAndRestoresTheSettings()
        ' Set before the registry write so that, under Mono, the BIOS value written next is stored
        ' beneath the Devices folder.
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", Path.Combine(Devices, "registry"))
        Registry.SetValue("HKEY_LOCAL_MACHINE\HARDWARE\DESCRIPTION\System\BIOS", "SystemManufacturer", "Example Computers")
        WriteDevice()
        With Global.AlviRa.SolverenSensors.My.MySettings.Default
            .MaxY = True
            .AveragingNumbers = 7
            .ShowBruteXYZValue = True
        End With
        Dim start As New Global.AlviRa.SolverenSensors.My.MyApplication()
        ' OnCreateMainForm and MainForm are not public, so reflection builds the form without
        ' running the application's message loop.
        start.GetType().GetMethod("OnCreateMainForm", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(start, Nothing)
        Window = start.GetType().GetProperty("MainForm", BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(start)

        ' The title embeds the manufacturer string written to the registry above.
        Assert.Equal("Solveren Sensors - Example Computers Accelerometer Measurement", Window.Text)
        Assert.True(Window.radMaxY.Checked)
        Assert.Equal(7D, Find(Of NumericUpDown)("numAveragingNumbers").Value)
        Assert.True(Find(Of CheckBox)("chkShowBruteXYZValue").Checked)
        Assert.Equal("G Sensor", Window.txtSensorFriendlyName.Text)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub ClosingSavesTheSettings()
        WriteDevice()
        Open()
        MouseClick(Window.radMinZ)
        Find(Of NumericUpDown)("numAveragingNumbers").Value = 9
        Find(Of CheckBox)("chkAverageXYZValues").Checked = True
        Window.Close()

        With Global.AlviRa.SolverenSensors.My.MySettings.Default
            ' Reload re-reads the persisted values, so the assertions check what closing saved
            ' rather than in-memory changes.
            .Reload()
            Assert.True(.MinZ)
            Assert.False(.MaxZ)
            Assert.Equal(9, .AveragingNumbers)
            Assert.True(.AverageXYZValues)
            ' The poll interval was never touched, so 100 is expected.
            Assert.Equal(100, .PollIntervalValue)
        End With
    End Sub

    <Fact>
    Public Sub TheInfoPictureOpensTheAboutBox()
        WriteDevice()
        Open()
        MouseClick(Window.picInfo)

        Assert.Equal({"Solveren Sensors, Version 1.0.0.0, Copyright © AlviRa"}, Messages)
    End Sub

End Class
