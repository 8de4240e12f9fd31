''' <summary>
''' Clicks Form1's link labels through LinkLabel's own click handler and checks the pages handed to
''' the browser and the window's state after each click. Contribute opens Contribute.htm. A page
''' added to Site after it starts is still answered, so the upgrade check then finds WeekTime31.htm
''' and the caption becomes the upgrade notice. The autostart links work as a pair. One deletes the
''' Startup copy and swaps in the other link, and the other copies ProgramCopy back, with its
''' "program" text, and swaps again. Each of these clicks shows its own message.
''' </summary>
Public Class LinksTest
    Inherits ScratchTest

    ReadOnly Main As New Form1

    <Fact>
    Public Sub ContributeOpensItsPageAndChecksForAnUpgrade()
        File.WriteAllText(AppData("Date on Taskbar.inf"), "")
        Using Site As New Site()
            Main.Show()
            Assert.True(Main.LinkLabel3.Visible)
            Site.Pages.Add("WeekTime31.htm")
            Click(Main.LinkLabel3)
            Assert.True(Opened("Contribute.htm"))
            Assert.Equal("Brindlewood ScreenDate upgrade available", Main.Text)
        End Using
    End Sub

    <Fact>
    Public Sub WebsiteOpensTheHomePage()
        Main.Show()
        Click(Main.LinkLabelHomePage)
        Assert.True(Opened("Date_on_Taskbar.htm"))
    End Sub

    <Fact>
    Public Sub AutostartLinksDeleteAndRestoreTheStartupCopy()
        Dim StartupCopy As String = Programs("Startup\Date on Taskbar 1.0.exe")
        File.WriteAllText(ProgramCopy, "program")
        Main.Show()
        Assert.True(File.Exists(StartupCopy))
        Click(Main.LinkLabel2)
        Assert.False(File.Exists(StartupCopy))
        Message("Program has been stopped from automatically running at Login.")
        Assert.False(Main.Label3.Visible Or Main.LinkLabel2.Visible)
        Assert.True(Main.Label10RunAtLogin.Visible And Main.LinkLabel4RunAtLogin.Visible)
        Click(Main.LinkLabel4RunAtLogin)
        Assert.Equal("program", File.ReadAllText(StartupCopy))
        Message("Program will now automatically run at Login.")
        Assert.True(Main.Label3.Visible And Main.LinkLabel2.Visible)
        Assert.False(Main.Label10RunAtLogin.Visible Or Main.LinkLabel4RunAtLogin.Visible)
    End Sub

End Class
