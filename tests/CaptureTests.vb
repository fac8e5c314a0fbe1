Imports System.IO

''' <summary>
''' Tests the capture checkbox from start to finish. Each test writes the sample reading (12, 65486,
''' 64) and opens the window polling it. The harness then types the capture path into the save
''' dialog and answers message boxes from Answers. The test checks the file's lines, the box texts
''' and the checkbox.
''' </summary>
Public Class CaptureTests
    Inherits FormHarness

    Private Function Toggle() As CheckBox
        Return Find(Of CheckBox)("chkCapture")
    End Function

    ' Opens the window polling the sample reading, and starts a capture to that file
    Private Sub StartCapture(file As String)
        WriteDevice()
        Open()
        Poll()
        ' SaveAs has to be set before the click: the harness timer types it into the dialog once
        ' the dialog is visible, then clears it.
        SaveAs = file
        MouseClick(Toggle())
    End Sub

    <Fact>
    Public Sub ACaptureWritesAHeaderAndOneLinePerReadingUntilStopped()
        Dim capture = Path.Combine(Devices, "capture.txt")
        StartCapture(capture)
        ' Three lines are the header and at least two readings, so capturing has run past its
        ' first poll.
        Assert.True(Pump(Function() File.Exists(capture) AndAlso File.ReadAllLines(capture).Length >= 3))
        Assert.True(Pump(Function() Toggle().BackColor = Color.Transparent))
        Assert.True(Pump(Function() Toggle().BackColor = Color.Red))

        Answers.Enqueue("OK")
        MouseClick(Toggle())
        ' The lines read right after stopping must match those read after 300 ms more of pumping,
        ' so any write after the stop fails the test; the OK queued above answers the in-progress
        ' box.
        Dim lines = File.ReadAllLines(capture)
        Pump(Function() False, 300)

        Assert.StartsWith("Capture in progress!", Messages.Single())
        Assert.Equal(lines, File.ReadAllLines(capture))
        Assert.Equal("DATE,TIME,X,Y,Z", lines(0))
        Assert.All(lines.Skip(1), Sub(line) Assert.Matches("^\d{4}-\d\d-\d\d,\d\d:\d\d:\d\d\.\d{3},12,-50,64$", line))
        Assert.Equal(CheckState.Unchecked, Toggle().CheckState)
    End Sub

    <Theory>
    <InlineData("Yes", "old line", True)>
    <InlineData("No", "DATE,TIME,X,Y,Z", True)>
    <InlineData("Cancel", "old line", False)>
    Public Sub AnExistingFileIsAppendedOverwrittenOrLeft(answer As String, firstLine As String, captures As Boolean)
        Dim capture = Path.Combine(Devices, "capture.txt")
        ' Yes keeps the old line and appends readings, No replaces it with a fresh header, and
        ' Cancel leaves the file alone and starts no capture.
        File.WriteAllText(capture, "old line" & vbLf)
        Answers.Enqueue(answer)
        StartCapture(capture)
        Pump(Function() False, 300)

        Assert.Contains("already exists!", Messages.Single())
        Dim lines = File.ReadAllLines(capture)
        Assert.Equal(firstLine, lines(0))
        Assert.Equal(captures, lines.Skip(1).Any(Function(line) line.EndsWith(",12,-50,64")))
        Assert.Equal(captures, Toggle().Checked)
    End Sub

    <Fact>
    Public Sub AWriteErrorEndsTheCapture()
        Dim folder = Path.Combine(Devices, "captures")
        Directory.CreateDirectory(folder)
        StartCapture(Path.Combine(folder, "capture.txt"))
        Directory.Delete(folder, True)

        Assert.True(Pump(Function() Messages.Count = 1))
        Assert.StartsWith("Error writing to capture file: ", Messages(0))
        Assert.Equal(CheckState.Unchecked, Toggle().CheckState)
    End Sub

    <Fact>
    Public Sub ClosingDuringACaptureAsksFirst()
        StartCapture(Path.Combine(Devices, "capture.txt"))
        Answers.Enqueue("No")
        Window.Close()

        Assert.StartsWith("A capture is still in progress!", Messages.Single())
        Assert.True(Window.Visible)
    End Sub

End Class
