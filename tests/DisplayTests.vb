Imports System.Reflection

''' <summary>
''' Tests how the window shows readings: min and max holds, averaging, raw hex and the landscape
''' layout. Each reading is a rewrite of the device file. Pump waits for a text box to show the
''' expected value, because the window takes up the change on its own.
''' </summary>
Public Class DisplayTests
    Inherits FormHarness

    ' Each reading carries its own Z, so that the test knows when the window has shown it
    Private Function Reading(x As Integer, z As Integer) As Boolean
        ' Only X and Z vary; Y stays 65486, which is -50 as a signed value.
        WriteDevice("1 " & x & " 65486 " & z)
        Return Pump(Function() Window.txtAccelZ.Text = z.ToString())
    End Function

    <Fact>
    Public Sub MinAndMaxHoldTheShownValueOneOfThePairAtATime()
        WriteDevice()
        Open()
        Poll()
        Assert.True(Pump(Function() Window.txtAccelX.Text = "12"))
        Dim unlocked = Window.radMinX.Image

        ' With Min on, a lower X replaces the shown 12 and a higher one does not: 20 leaves 12,
        ' and 5 shows 5.
        MouseClick(Window.radMinX)
        Assert.True(Window.radMinX.Checked)
        Assert.NotSame(unlocked, Window.radMinX.Image)
        Assert.True(Reading(20, 70))
        Assert.Equal("12", Window.txtAccelX.Text)
        Assert.True(Reading(5, 71))
        Assert.Equal("5", Window.txtAccelX.Text)

        Dim locked = Window.radMinX.Image
        ' Max turns Min off and starts from the 5 shown: 3 leaves it, and 9 replaces it.
        MouseClick(Window.radMaxX)
        Assert.True(Window.radMaxX.Checked)
        Assert.False(Window.radMinX.Checked)
        Assert.NotSame(locked, Window.radMinX.Image)
        Assert.True(Reading(3, 72))
        Assert.Equal("5", Window.txtAccelX.Text)
        Assert.True(Reading(9, 73))
        Assert.Equal("9", Window.txtAccelX.Text)
    End Sub

    <Fact>
    Public Sub AverageShowsTheRoundedMeanOfTheLastReadings()
        WriteDevice("1 0 0 0")
        Open()
        Find(Of CheckBox)("chkAverageXYZValues").CheckState = CheckState.Checked
        Find(Of NumericUpDown)("numAveragingNumbers").Value = 3
        Window.btnSetAutoUpdateDataReport.PerformClick()

        ' Each pair is X|expected, averaging 3: 10 gives 10, (10+20)/2 = 15, (10+20+31)/3 = 20.3
        ' gives 20, then 30.3, 6690.3 and 13347.3 give 30, 6690 and 13347. The 0 written before
        ' auto update never counts, since only a changed report is delivered.
        For Each average In {"10|10", "20|15", "31|20", "40|30", "20000|6690", "20002|13347"}
            WriteDevice("1 " & average.Split("|"c)(0) & " 0 0")
            Assert.True(Pump(Function() Window.txtAccelX.Text = average.Split("|"c)(1)), average)
        Next
    End Sub

    <Fact>
    Public Sub RawValuesShowTheBitsInHex()
        WriteDevice()
        Open()
        Find(Of CheckBox)("chkShowBruteXYZValue").CheckState = CheckState.Checked
        Poll()

        Assert.True(Pump(Function() Window.txtAccelY.Text = "&HFFCE"))
        Assert.Equal("&H000C", Window.txtAccelX.Text)
    End Sub

    <Fact>
    Public Sub LandscapeLaysThePanesSideBySideAndCentresTheWindow()
        WriteDevice()
        Open()
        Window.FlowLayoutPanel.FlowDirection = FlowDirection.TopDown
        Window.Location = Point.Empty

        GetType(Form1).GetMethod("DisplayOrientationChanged", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Window, {Window, EventArgs.Empty})

        Assert.Equal(ScreenOrientation.Angle0, SystemInformation.ScreenOrientation)
        Assert.Equal(FlowDirection.LeftToRight, Window.FlowLayoutPanel.FlowDirection)
        Assert.Equal(New Point(CInt((Screen.PrimaryScreen.Bounds.Width - Window.Width) / 2), CInt((Screen.PrimaryScreen.Bounds.Height - Window.Height) / 2)), Window.Location)
    End Sub

End Class
