''' <summary>
''' Drives Form1's countdown through its text box and buttons and checks which controls show at each
''' stage. A valid entry hides Start and shows Cancel and a "Running" label. When time is up the
''' label turns red, Stop replaces Cancel and the window comes up topmost; Stop then restores Start
''' and a green label and lets the window minimise again. Cancel stops Timer2. A rejected entry
''' keeps the "Error" window open for (5 + message length) × 128 ms: the 65-character message for
''' 35792 gives 8960 ms, inside the 15-second wait that also sees the box cleared.
''' </summary>
Public Class CountdownTest
    Inherits ScratchTest

    ReadOnly Main As New Form1

    <Fact>
    Public Sub TimesUpThenStopResetsIt()
        Main.Show()
        Main.TextBox1.Text = "0.001"
        Main.ButtonStart.PerformClick()
        Assert.True(Main.Label6.Visible AndAlso Main.Label6.Text = "Running")
        Assert.True(Main.ButtonCancel.Visible)
        Assert.False(Main.ButtonStart.Visible)
        Assert.True(WaitFor(Function() Main.Label6.Text = "Time's up"))
        Assert.Equal(Color.Red, Main.Label6.ForeColor)
        Assert.True(Main.ButtonStop.Visible)
        Assert.False(Main.ButtonCancel.Visible)
        Assert.True(WaitFor(Function() Main.TopMost AndAlso Main.WindowState = FormWindowState.Normal))
        Main.ButtonStop.PerformClick()
        Assert.True(Main.ButtonStart.Visible)
        Assert.False(Main.ButtonStop.Visible Or Main.Label6.Visible Or Main.TopMost)
        Assert.Equal("Running", Main.Label6.Text)
        Assert.Equal(Color.Green, Main.Label6.ForeColor)
        Assert.True(WaitFor(Function() Main.WindowState = FormWindowState.Minimized))
    End Sub

    <Fact>
    Public Sub CancelStopsARunningCountdown()
        Main.Show()
        Main.TextBox1.Text = "1"
        Main.ButtonStart.PerformClick()
        Assert.True(WaitFor(Function() Main.WindowState = FormWindowState.Minimized))
        Main.ButtonCancel.PerformClick()
        Assert.True(Main.ButtonStart.Visible)
        Assert.False(Main.ButtonCancel.Visible Or Main.Label6.Visible Or Main.Timer2.Enabled)
    End Sub

    <Fact>
    Public Sub BadEntryShowsTheErrorAndClearsTheBox()
        Main.Show()
        Main.TextBox1.Text = "35792"
        Main.ButtonStart.PerformClick()
        Dim Shown As FormError = Message("Invalid input '35792'. Needs to be a number from 0.00001 to 35791")
        Assert.Equal("Error", Shown.Text)
        Assert.Equal((Len("Error") + Len(Shown.LabelError.Text)) * 128, Main.TimerError.Interval)
        Assert.True(WaitFor(Function() Shown.IsDisposed AndAlso Main.TextBox1.Text = "", 15))
        Main.ButtonStart.PerformClick()
        Message("Invalid input ''. Need to enter a number from 0.00001 to 35791")
        Assert.True(Main.ButtonStart.Visible)
        Assert.False(Main.Timer2.Enabled)
    End Sub

End Class
