Imports System.Globalization
Imports System.Threading

Public Class DateCaptionTest
    Inherits ScratchTest

    ReadOnly Today As Date = DateAndTime.Today

    <Fact>
    Public Sub CaptionFollowsTheCulturesShortDateOrder()
        Dim Cases As New Dictionary(Of String, String) From {
            {"en-US", Today.ToString("ddd, MMM d, ", New CultureInfo("en-US")) & Today.Year Mod 100},
            {"en-GB", Today.ToString("ddd d MMM ", New CultureInfo("en-GB")) & Today.Year Mod 100},
            {"sv-SE", Today.Year Mod 100 & Today.ToString("-M-d ddd", New CultureInfo("sv-SE"))}}
        ' A later start: the .inf is there, so the window is minimised unless it is the 1st.
        File.WriteAllText(AppData("Date on Taskbar.inf"), "")
        For Each Culture In Cases
            Thread.CurrentThread.CurrentCulture = New CultureInfo(Culture.Key)
            Dim Main As New Form1
            Main.Show()
            Assert.Equal(Culture.Value, Main.Text)
            Assert.Equal(Today.Day <> 1, WaitFor(Function() Main.WindowState = FormWindowState.Minimized, 3))
            Main.Close()
        Next
    End Sub

    <Fact>
    Public Sub TickRenewsTheCaptionOnlyAfter0838OfTheNextDay()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("en-GB")
        Dim Main As New Form1
        Main.Show()
        Dim Caption As String = Main.Text
        Main.Text = "yesterday"
        Main.TimerWeekTime.Interval = 1
        Assert.False(WaitFor(Function() Main.Text <> "yesterday", 1))
        ' The day the caption was made: two days ago, so 08:38 of the next day has passed.
        GetType(Form1).GetField("NowDate", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(Main, Today.AddDays(-2))
        Assert.True(WaitFor(Function() Main.Text = Caption))
    End Sub

End Class
