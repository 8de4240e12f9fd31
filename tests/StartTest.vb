''' <summary>
''' Starts Form1 with prepared files and a local Site, and checks the first-start setup, the upgrade
''' notice and the registration screen. With no .inf, the start opens Welcome.htm and writes the
''' program's folder into the .inf. It also puts the program copy in Startup, keeps a newer Start
''' Menu copy and removes the obsolete shortcuts. When WeekTime31.htm is answered, only the upgrade
''' notice shows and the .inf and TimerWeekTime are skipped. With calen.htm answered, at one start
''' in four, 60 starts all miss the screen with chance 0.75^60, about 3 in 100 million, while 12
''' starts would miss it about 3% of the time.
''' </summary>
Public Class StartTest
    Inherits ScratchTest

    Const Registration As String = "Brindlewood ScreenDate Registration"

    ''' <summary>
    ''' Starts the program up to Starts times; returns its window once it shows the registration
    ''' screen (one start in four, where it may), or Nothing.
    ''' </summary>
    Shared Function RegistrationScreen(ByVal Starts As Integer) As Form1
        For Start As Integer = 1 To Starts
            Dim Main As New Form1
            Main.Show()
            If Main.Text = Registration Then Return Main
            Main.Close()
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub FirstRunOpensWelcomeAndInstallsTheProgram()
        Dim Obsolete As String() = {Programs("Startup\Date on Taskbar.appref-ms"), Programs("Startup\Date on Taskbar dll.exe"),
            Programs("Brindlewood ScreenDate\Date on Taskbar.appref-ms"), Programs("Brindlewood ScreenDate\Date on Taskbar dll.exe")}
        For Each Copy In Obsolete
            File.WriteAllText(Copy, "")
        Next
        File.WriteAllText(ProgramCopy, "program")
        ' The Start Menu copy is newer than the program, so it is kept.
        File.WriteAllText(Programs("Brindlewood ScreenDate\Date on Taskbar 1.0.exe"), "newer")
        File.SetLastWriteTime(Programs("Brindlewood ScreenDate\Date on Taskbar 1.0.exe"), Now.AddDays(1))
        Dim Main As New Form1
        Main.Show()
        Assert.True(Opened("Welcome.htm"))
        Assert.False(WaitFor(Function() Main.WindowState = FormWindowState.Minimized, 2))
        Assert.Equal(Path.GetDirectoryName(GetType(Form1).Assembly.Location), File.ReadAllText(AppData("Date on Taskbar.inf")))
        Assert.Equal("program", File.ReadAllText(Programs("Startup\Date on Taskbar 1.0.exe")))
        Assert.Equal("newer", File.ReadAllText(Programs("Brindlewood ScreenDate\Date on Taskbar 1.0.exe")))
        Assert.DoesNotContain(True, Obsolete.Select(AddressOf File.Exists))
    End Sub

    <Fact>
    Public Sub UpgradeNoticeTakesTheWindow()
        Dim Main As New Form1
        Using New Site("WeekTime31.htm")
            Main.Show()
        End Using
        Assert.Equal("Brindlewood ScreenDate upgrade available", Main.Text)
        Assert.True(Main.Label1.Visible And Main.LinkLabel1.Visible)
        Assert.False(Main.GroupBoxCountdownTimer.Visible Or Main.GroupBoxVolume.Visible Or Main.MonthCalendar1.Visible Or Main.Button3.Visible)
        ' The rest of the start is skipped.
        Assert.False(File.Exists(AppData("Date on Taskbar.inf")))
        Assert.False(Main.TimerWeekTime.Enabled)
    End Sub

    <Fact>
    Public Sub RegistrationScreenRefusesAWrongKey()
        File.WriteAllText(AppData("Date on Taskbar.inf"), "")
        Dim Main As Form1
        Using New Site("calen.htm")
            Main = RegistrationScreen(60)
        End Using
        Assert.NotNull(Main)
        Assert.True(Opened("Purchase.htm"))
        Assert.True(Main.LabelReceiptNumber.Visible And Main.TextBoxReceiptNumber.Visible And Main.ButtonRecNum.Visible)
        Assert.False(Main.GroupBoxCountdownTimer.Visible Or Main.GroupBoxVolume.Visible Or Main.MonthCalendar1.Visible Or Main.Button3.Visible)
        ' One wrong key only: a second one ends the program.
        Main.TextBoxReceiptNumber.Text = "ABCDE-FGHIJ-KLMNO-PQRST-UVWXY"
        Main.ButtonRecNum.PerformClick()
        Assert.Equal("Error", Message("Not your Product Key").Text)
        Assert.True(Main.TextBoxReceiptNumber.Visible)
        Assert.False(File.Exists(AppData("Registration.inf")))
    End Sub

    <Fact>
    Public Sub NoRegistrationScreenOfflineOrOnceRegistered()
        File.WriteAllText(AppData("Date on Taskbar.inf"), "")
        Assert.Null(RegistrationScreen(12))
        File.WriteAllText(AppData("Registration.inf"), "")
        Using New Site("calen.htm")
            Assert.Null(RegistrationScreen(12))
        End Using
    End Sub

End Class
