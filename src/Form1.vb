' Shows today's date as the window's title so that it appears on the taskbar, and adds a countdown
' alarm, volume and mute buttons, a month calendar and a list of upcoming movable feasts. On load,
' subLoad centres the controls and asks subWeekTime whether a web page announces an upgrade.
' Depending on the build's assembly name, it then removes old shortcuts, keeps the program or its
' shortcut copied into the Startup and Start Menu folders, and may switch to the registration view
' through subReg. The fields WeekTime, max, fileScreenDate, fileStartup and TextBoxNum carry state
' from these steps to the event handlers. Timers do the timed work: TimerWeekTime re-checks for
' upgrades and rolls the title date over, Timer2 ends the countdown, Timer1 keeps the alarm window
' in front, TimerMinimized hides the window after a second, and TimerError closes the message
' window opened by ErrorMessage.
Imports System.IO

Public Class Form1

    ''' <summary>
    ''' "y" when the last upgrade check found the page, otherwise "n"; subLoad stops early and
    ''' TimerWeekTime plays a chime when it is "y".
    ''' </summary>
    Dim WeekTime As Char
    ''' <summary>
    ''' The day shown in the title; TimerWeekTime moves it forward only after 08:38 on the following
    ''' day.
    ''' </summary>
    Dim NowDate As DateTime = DateAndTime.Today()
    ''' <summary>
    ''' Source and target for the run-at-login copy; for the "Date on Taskbar" build, subLoad
    ''' repoints both to .appref-ms shortcuts, so the two run-at-login links act on whichever pair
    ''' was set last.
    ''' </summary>
    Dim fileScreenDate As String = My.Application.Info.DirectoryPath + "\Date on Taskbar 1.0.exe"
    Dim fileStartup As String = "C:\Documents and Settings\" & Environment.UserName & "\Start Menu\Programs\Startup\Date on Taskbar 1.0.exe"
    ''' <summary>
    ''' Chooses which input box TimerError_Tick clears when the message window closes: 1 the
    ''' countdown box, 2 the volume box, 0 neither.
    ''' </summary>
    Dim TextBoxNum As Short
    ''' <summary>
    ''' Set to "x" after a first run or a successful registration so that subLoad leaves the window
    ''' open instead of minimizing it.
    ''' </summary>
    Dim max As Char = "y"
    ''' <summary>
    ''' Counts wrong product keys in this session; the second miss ends the program.
    ''' </summary>
    Dim tries As Integer = 0

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        subLoad()

    End Sub

    ''' <summary>
    ''' Builds the whole start-up state and is run again by ButtonRecNum_Click after registration,
    ''' so every step here must tolerate a second run.
    ''' </summary>
    Private Sub subLoad()

        Dim WhichRegScreen As Integer = 4
        Dim myRandom As New Random
        Dim RandomRed As Integer = myRandom.Next(256)
        Dim RandomGreen As Integer = myRandom.Next(256)
        Dim RandomBlue As Integer = myRandom.Next(256)

        ' Picks one of two appeal texts at random and gives it a random colour on each load.
        If myRandom.Next(2) = 1 Then
            Label4.Text = "To contribute to the maintenance costs of this software:- click"
        Else
            Label4.Text = "To support the development of this program:- click"
        End If
        Label4.ForeColor = Color.FromArgb(RandomRed, RandomGreen, RandomBlue)
        ' Centres each control, or each label-and-link pair, with Left = Int((Width - total width)
        ' / 2) - 4; for a form 300 wide and a calendar 227 wide this gives Int(36.5) - 4 = 32. The
        ' link in each pair is then placed directly after its label.
        MonthCalendar1.Left = Int((Width - MonthCalendar1.Width) / 2) - 4
        Label4.Left = Int((Width - (Label4.Width + LinkLabel3.Width)) / 2) - 4
        LinkLabel3.Left = Label4.Left + Label4.Width
        Label3.Left = Int((Width - (Label3.Width + LinkLabel2.Width)) / 2) - 4
        LinkLabel2.Left = Label3.Left + Label3.Width
        Label1.Left = Int((Width - (Label1.Width + LinkLabel1.Width)) / 2) - 4
        LinkLabel1.Left = Label1.Left + Label1.Width
        Label10RunAtLogin.Left = Int((Width - (Label10RunAtLogin.Width + LinkLabel4RunAtLogin.Width)) / 2) - 4
        LinkLabel4RunAtLogin.Left = Label10RunAtLogin.Left + Label10RunAtLogin.Width
        LinkLabelHomePage.Left = Int((Width - LinkLabelHomePage.Width) / 2) - 4
        LabelReceiptNumber.Left = Int((Width - (LabelReceiptNumber.Width + TextBoxReceiptNumber.Width + ButtonRecNum.Width + 4)) / 2) - 4
        TextBoxReceiptNumber.Left = LabelReceiptNumber.Left + LabelReceiptNumber.Width
        ButtonRecNum.Left = TextBoxReceiptNumber.Left + TextBoxReceiptNumber.Width + 4
        ' Removes a leftover text file from the user's profile folder, if there is one.
        If File.Exists("C:\Documents and Settings\" & Environment.UserName & "\Date on Taskbar.txt") Then
            File.Delete("C:\Documents and Settings\" & Environment.UserName & "\Date on Taskbar.txt")
        End If

        ' When an upgrade is announced, subWeekTime has already switched the form to the upgrade
        ' notice, so none of the copying, nagging or title setting below runs.
        subWeekTime()
        If WeekTime = "y" Then
            Exit Sub
        End If

        If My.Application.Info.AssemblyName = "Date on Taskbar 1" Then

            'Delete obsolete WeekTime startups
            If File.Exists("C:\Documents and Settings\" & Environment.UserName & "\Start Menu\Programs\Startup\Date on Taskbar.appref-ms") Then
                File.Delete("C:\Documents and Settings\" & Environment.UserName & "\Start Menu\Programs\Startup\Date on Taskbar.appref-ms")
            End If
            If File.Exists("C:\Documents and Settings\" & Environment.UserName & "\Start Menu\Programs\Brindlewood ScreenDate\Date on Taskbar.appref-ms") Then
                File.Delete("C:\Documents and Settings\" & Environment.UserName & "\Start Menu\Programs\Brindlewood ScreenDate\Date on Taskbar.appref-ms")
            End If

            ' Date on Taskbar.inf is missing only before this block has finished once, because it
            ' is written further down; on that first run the welcome page opens and the window
            ' stays open.
            If Not File.Exists("C:\Documents and Settings\" & Environment.UserName & "\Application Data\Date on Taskbar\Date on Taskbar.inf") Then
                Process.Start("http://brindlewoodapps.example/Date_on_Taskbar/Welcome.htm")
                max = "x"
                Label4.Visible = False
                LinkLabel3.Visible = False
            Else
                ' Reachability test: ONLINE stays "y" only if the page answers 200 without a
                ' redirect, and any exception counts as offline.
                Dim ONLINE As Char = "y"
                Try
                    Dim request As System.Net.HttpWebRequest = System.Net.HttpWebRequest.Create("http://brindlewoodapps.example/Date_on_Taskbar/calen.htm")
                    request.AllowAutoRedirect = False
                    Dim response As System.Net.HttpWebResponse = request.GetResponse
                    If response.StatusCode <> Net.HttpStatusCode.OK Then
                        ONLINE = "n"
                    End If
                    response.Close()
                Catch ex As Exception
                    ONLINE = "n"
                End Try
                ' A one-in-four chance (Next(4) returns 0 to 3) of showing the registration view,
                ' and only when online and no Registration.inf exists; it exits before the .inf
                ' and the copies are written.
                If myRandom.Next(WhichRegScreen) = 0 And ONLINE = "y" And Not File.Exists("C:\Documents and Settings\" & Environment.UserName & "\Application Data\Date on Taskbar\Registration.inf") Then
                    subReg()
                    Exit Sub
                End If
            End If

            ' A one-in-31 chance of opening the donation page on later runs, and only if the page
            ' answers 200; network errors are ignored.
            If myRandom.Next(31) = 0 And File.Exists("C:\Documents and Settings\" & Environment.UserName & "\Application Data\Date on Taskbar\Date on Taskbar.inf") Then
                Try
                    Dim request As System.Net.HttpWebRequest = System.Net.HttpWebRequest.Create("http://brindlewoodapps.example/Date_on_Taskbar/Donate.htm")
                    request.AllowAutoRedirect = False
                    Dim response As System.Net.HttpWebResponse = request.GetResponse
                    If response.StatusCode = Net.HttpStatusCode.OK Then
                        Process.Start("http://brindlewoodapps.example/Date_on_Taskbar/Donate.htm")
                    End If
                    response.Close()
                Catch ex As Exception

                End Try

            End If
            ' Records the install folder in the .inf file, which also marks the first run as done
            ' for the next launch.
            Dim di As System.IO.DirectoryInfo = New DirectoryInfo("C:\Documents and Settings\" & Environment.UserName & "\Application Data")
            di.CreateSubdirectory("Date on Taskbar")
            Dim sw3 As New System.IO.StreamWriter("C:\Documents and Settings\" & Environment.UserName & "\Application Data\Date on Taskbar\Date on Taskbar.inf")
            sw3.Write(My.Application.Info.DirectoryPath)
            sw3.Close()

            ' Copies the program over the Startup copy only when the running copy is newer; a file
            ' that does not exist reports a very old write time, so a missing Startup copy is also
            ' recreated.
            Dim fInfo1 As FileInfo = My.Computer.FileSystem.GetFileInfo(fileScreenDate)
            Dim fInfo2 As FileInfo = My.Computer.FileSystem.GetFileInfo(fileStartup)
            If fInfo1.LastWriteTime > fInfo2.LastWriteTime Then File.Copy(fileScreenDate, fileStartup, True)

            ' Keeps a copy of the program in its Start Menu folder by the same newer-than rule.
            Dim di2 As System.IO.DirectoryInfo = New DirectoryInfo("C:\Documents and Settings\" & Environment.UserName & "\Start Menu\Programs")
            di2.CreateSubdirectory("Brindlewood ScreenDate")
            Dim file1 As String = My.Application.Info.DirectoryPath + "\Date on Taskbar 1.0.exe"
            Dim file2 As String = "C:\Documents and Settings\" & Environment.UserName & "\Start Menu\Programs\Brindlewood ScreenDate\Date on Taskbar 1.0.exe"
            Dim fInfo3 As FileInfo = My.Computer.FileSystem.GetFileInfo(file1)
            Dim fInfo4 As FileInfo = My.Computer.FileSystem.GetFileInfo(file2)
            If fInfo3.LastWriteTime > fInfo4.LastWriteTime Then File.Copy(file1, file2, True)

            If File.Exists("C:\Documents and Settings\" & Environment.UserName & "\Start Menu\Programs\Startup\Date on Taskbar dll.exe") Then
                File.Delete("C:\Documents and Settings\" & Environment.UserName & "\Start Menu\Programs\Startup\Date on Taskbar dll.exe")
            End If
            If File.Exists("C:\Documents and Settings\" & Environment.UserName & "\Start Menu\Programs\Brindlewood ScreenDate\Date on Taskbar dll.exe") Then
                File.Delete("C:\Documents and Settings\" & Environment.UserName & "\Start Menu\Programs\Brindlewood ScreenDate\Date on Taskbar dll.exe")
            End If
            If File.Exists(My.Application.Info.DirectoryPath + "\Date on Taskbar dll.exe") Then
                File.Delete(My.Application.Info.DirectoryPath + "\Date on Taskbar dll.exe")
            End If
        End If

        ' For this build the program is launched from a ClickOnce-style shortcut, so the shortcut
        ' rather than the exe is copied to Startup, and the two path fields are changed for later
        ' handlers.
        If My.Application.Info.AssemblyName = "Date on Taskbar" Then
            If File.Exists("C:\Documents and Settings\" & Environment.UserName & "\Start Menu\Programs\Startup\Date on Taskbar dll.exe") Then
                File.Delete("C:\Documents and Settings\" & Environment.UserName & "\Start Menu\Programs\Startup\Date on Taskbar dll.exe")
            End If
            If File.Exists("C:\Documents and Settings\" & Environment.UserName & "\Start Menu\Programs\Brindlewood ScreenDate\Date on Taskbar 1.exe") Then
                File.Delete("C:\Documents and Settings\" & Environment.UserName & "\Start Menu\Programs\Brindlewood ScreenDate\Date on Taskbar 1.exe")
            End If

            fileScreenDate = "C:\Documents and Settings\" & Environment.UserName & "\Start Menu\Programs\Brindlewood ScreenDate\Date on Taskbar.appref-ms"
            fileStartup = "C:\Documents and Settings\" & Environment.UserName & "\Start Menu\Programs\Startup\Date on Taskbar.appref-ms"
            Dim fInfo5 As FileInfo = My.Computer.FileSystem.GetFileInfo(fileScreenDate)
            Dim fInfo6 As FileInfo = My.Computer.FileSystem.GetFileInfo(fileStartup)
            If fInfo5.LastWriteTime > fInfo6.LastWriteTime Then File.Copy(fileScreenDate, fileStartup, True)
        End If

        ' Picks the caption layout from the culture's short date pattern: by default weekday, day,
        ' month abbreviation and year; a pattern such as "M/d/yyyy" (first M, last y) gives "ddd,
        ' MMM d, y"; a pattern such as "yyyy-MM-dd" (first y, last d) gives year-month-day and
        ' then the weekday. "%y" is the year without century and without a leading zero.
        If WeekTime <> "y" Then
            Dim AppText As String
            Dim strCurrentRegion As String = My.Application.Culture.Name
            Dim dtfi As System.Globalization.DateTimeFormatInfo = (New System.Globalization.CultureInfo(strCurrentRegion)).DateTimeFormat
            Dim DateFormat As String = dtfi.ShortDatePattern
            Dim numdigits As Integer = Len(DateFormat)
            AppText = NowDate.ToString("ddd") + " " + NowDate.ToString("%d") + " " + NowDate.ToString("MMM") + " " + NowDate.ToString("%y")
            If DateFormat.Chars(0) = "M" And DateFormat.Chars(numdigits - 1) = "y" Then
                AppText = NowDate.ToString("ddd") + ", " + NowDate.ToString("MMM") + " " + NowDate.ToString("%d") + ", " + NowDate.ToString("%y")
            End If
            If DateFormat.Chars(0) = "y" And DateFormat.Chars(numdigits - 1) = "d" Then
                AppText = NowDate.ToString("%y") + "-" + NowDate.ToString("%M") + "-" + NowDate.ToString("%d") + " " + NowDate.ToString("ddd")
            End If
            Me.Text = AppText
            ' Starts minimized so that only the taskbar button shows the date, except on the first
            ' of the month or when max is "x".
            If DateAndTime.Day(NowDate) <> 1 And max <> "x" Then Me.WindowState = FormWindowState.Minimized
            ' 1,500,000 ms, so the upgrade check and date rollover run every 25 minutes.
            TimerWeekTime.Interval = 1500000
            TimerWeekTime.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Opens the upgrade page and then ends the program at once.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Process.Start("http://brindlewoodapps.example/Date_on_Taskbar/upgrade.htm")
        End
    End Sub

    ''' <summary>
    ''' Deletes whichever Startup target fileStartup points to and swaps this link for the one that
    ''' turns run-at-login back on.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        File.Delete(fileStartup)
        TextBoxNum = 0
        ErrorMessage("", "Program has been stopped from automatically running at Login.")
        Label3.Visible = False
        LinkLabel2.Visible = False
        Label10RunAtLogin.Visible = True
        LinkLabel4RunAtLogin.Visible = True
    End Sub

    ''' <summary>
    ''' After opening the contribution page, checks for an upgrade again, which may switch the form
    ''' to the upgrade notice.
    ''' </summary>
    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Process.Start("http://brindlewoodapps.example/Date_on_Taskbar/Contribute.htm")
        subWeekTime()
    End Sub

    ''' <summary>
    ''' Accepts minutes from 0.00001 to 35791 because Timer2.Interval is an Integer in milliseconds:
    ''' 35791 × 60,000 = 2,147,460,000, just under Integer.MaxValue. A text that will not convert
    ''' throws and is reported the same way as an out-of-range number.
    ''' </summary>
    Private Sub ButtonStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStart.Click

        Dim ShutDownTime As Double
        Try
            ShutDownTime = CType(TextBox1.Text, Double)
        Catch ex As Exception
            TextBoxNum = 1
            ErrorMessage("Error", "Invalid input '" & TextBox1.Text & "'. Need to enter a number from 0.00001 to 35791")
            Exit Sub
        End Try
        If ShutDownTime < 0.00001 Or ShutDownTime > 35791 Then
            TextBoxNum = 1
            ErrorMessage("Error", "Invalid input '" & TextBox1.Text & "'. Needs to be a number from 0.00001 to 35791")
            Exit Sub
        End If
        Label6.Visible = True
        ButtonStart.Visible = False
        ButtonCancel.Visible = True
        ' The product is rounded when it is stored, so the smallest input, 0.00001 minutes (0.6
        ' ms), becomes 1 ms.
        Timer2.Interval = ShutDownTime * 60 * 1000
        Timer2.Enabled = True
        ' The window is minimized after one second only when the countdown is longer than that, so
        ' a very short countdown is not hidden before it ends.
        If Timer2.Interval > 1000 Then
            TimerMinimized.Interval = 1000
            TimerMinimized.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Silences the looping chime and stops Timer1, which would otherwise keep forcing the window
    ''' to the front, then resets the label and minimizes again one second later.
    ''' </summary>
    Private Sub ButtonStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStop.Click

        My.Computer.Audio.Stop()
        Timer1.Enabled = False
        ButtonStop.Visible = False
        ButtonStart.Visible = True
        Label6.ForeColor = Color.Green
        Label6.Text = "Running"
        Label6.Visible = False
        Me.TopMost = False
        TimerMinimized.Interval = 1000
        TimerMinimized.Enabled = True

    End Sub

    ''' <summary>
    ''' Runs every millisecond after the countdown ends, restoring the window and holding it on top
    ''' until ButtonStop is clicked.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        Me.WindowState = FormWindowState.Normal
        Me.TopMost = True

    End Sub

    ''' <summary>
    ''' Assumes an upgrade is available and clears the flag when the check page answers anything
    ''' other than 200 or throws; redirects are not followed, so a redirect also counts as no
    ''' upgrade.
    ''' </summary>
    Private Sub subWeekTime()
        WeekTime = "y"

        Try
            Dim request As System.Net.HttpWebRequest = System.Net.HttpWebRequest.Create("http://brindlewoodapps.example/Date_on_Taskbar/WeekTime31.htm")
            request.AllowAutoRedirect = False
            Dim response As System.Net.HttpWebResponse = request.GetResponse
            If response.StatusCode <> Net.HttpStatusCode.OK Then
                WeekTime = "n"
            End If
            response.Close()
        Catch ex As Exception
            WeekTime = "n"
        End Try

        If WeekTime = "y" Then
            Me.Text = "Brindlewood ScreenDate upgrade available"
            Label1.Visible = True
            LinkLabel1.Visible = True
            GroupBoxCountdownTimer.Visible = False
            GroupBoxVolume.Visible = False
            MonthCalendar1.Visible = False
            Button3.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Acts as a toggle: if the feasts window is already shown and takes the focus it is closed,
    ''' otherwise it is filled and shown.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        If FormFeasts.Focus() Then
            FormFeasts.Close()
            Exit Sub
        End If

        Dim MothersDay As DateTime
        Dim GoodFriday As DateTime
        Dim EasterMonday As DateTime
        Dim AscensionDay As DateTime
        Dim WhitMonday As DateTime
        Dim ShroveTuesday As DateTime
        ' All six dates are fixed offsets from Easter Sunday, for example Shrove Tuesday 47 days
        ' before and Whit Monday 50 days after.
        Dim thisYear As Integer = Year(NowDate)
        MothersDay = (EasterDate(thisYear)).AddDays(-21)  'Mothering Sunday
        GoodFriday = (EasterDate(thisYear)).AddDays(-2)   'Good Friday
        EasterMonday = (EasterDate(thisYear)).AddDays(1)    'Easter Monday
        AscensionDay = (EasterDate(thisYear)).AddDays(39)   'Ascension Day
        WhitMonday = (EasterDate(thisYear)).AddDays(50)   'Whit Monday
        ShroveTuesday = (EasterDate(thisYear)).AddDays(-47)  'Shrove Tuesday

        ' A feast already past this year is replaced by next year's date, so each line names the
        ' next time it falls. A feast falling today is kept, because only dates strictly before
        ' today are replaced.
        If MothersDay < NowDate Then
            MothersDay = (EasterDate(thisYear + 1)).AddDays(-21)  'Mothering Sunday
        End If
        If GoodFriday < NowDate Then
            GoodFriday = (EasterDate(thisYear + 1)).AddDays(-2)   'Good Friday
        End If
        If EasterMonday < NowDate Then
            EasterMonday = (EasterDate(thisYear + 1)).AddDays(1)    'Easter Monday
        End If
        If AscensionDay < NowDate Then
            AscensionDay = (EasterDate(thisYear + 1)).AddDays(39)   'Ascension Day
        End If
        If WhitMonday < NowDate Then
            WhitMonday = (EasterDate(thisYear + 1)).AddDays(50)   'Whit Monday
        End If
        If ShroveTuesday < NowDate Then
            ShroveTuesday = (EasterDate(thisYear + 1)).AddDays(-47)  'Shrove Tuesday
        End If

        Dim Dates(5) As DateTime
        Dim Lines(5) As String
        Dates(0) = MothersDay
        Dates(1) = GoodFriday
        Dates(2) = EasterMonday
        Dates(3) = AscensionDay
        Dates(4) = WhitMonday
        Dates(5) = ShroveTuesday
        ' After sorting, each slot is matched back to its feast by value; the six offsets differ,
        ' so no two feasts share a date and each line is filled exactly once.
        Array.Sort(Dates)   'Sort them into date order
        Dim j As Integer
        For j = 0 To 5
            If Dates(j) = MothersDay Then Lines(j) = "Mother's Day (UK) is on " & FormatDateTime(MothersDay, DateFormat.LongDate)
            ' Counted from Sunday, whatever the culture's first day, WeekdayName(6) is Friday, (2) is
            ' Monday and (3) is Tuesday, in the user's language.
            If Dates(j) = GoodFriday Then Lines(j) = "Good " & WeekdayName(6, False, FirstDayOfWeek.Sunday) & " is on " & FormatDateTime(GoodFriday, DateFormat.LongDate)
            If Dates(j) = EasterMonday Then Lines(j) = "Easter " & WeekdayName(2, False, FirstDayOfWeek.Sunday) & " is on " & FormatDateTime(EasterMonday, DateFormat.LongDate)
            If Dates(j) = AscensionDay Then Lines(j) = "Ascension Day is on " & FormatDateTime(AscensionDay, DateFormat.LongDate)
            If Dates(j) = WhitMonday Then Lines(j) = "Whit " & WeekdayName(2, False, FirstDayOfWeek.Sunday) & " is on " & FormatDateTime(WhitMonday, DateFormat.LongDate)
            If Dates(j) = ShroveTuesday Then Lines(j) = "Shrove " & WeekdayName(3, False, FirstDayOfWeek.Sunday) & " is on " & FormatDateTime(ShroveTuesday, DateFormat.LongDate)
        Next

        FormFeasts.Label1.Text = Lines(0)
        FormFeasts.Label2.Text = Lines(1)
        FormFeasts.Label3.Text = Lines(2)
        FormFeasts.Label4.Text = Lines(3)
        FormFeasts.Label5.Text = Lines(4)
        FormFeasts.Label6.Text = Lines(5)
        ' Centres each feast line on the feasts form with the same formula used in subLoad.
        FormFeasts.Label1.Left = Int((FormFeasts.Width - FormFeasts.Label1.Width) / 2) - 4
        FormFeasts.Label2.Left = Int((FormFeasts.Width - FormFeasts.Label2.Width) / 2) - 4
        FormFeasts.Label3.Left = Int((FormFeasts.Width - FormFeasts.Label3.Width) / 2) - 4
        FormFeasts.Label4.Left = Int((FormFeasts.Width - FormFeasts.Label4.Width) / 2) - 4
        FormFeasts.Label5.Left = Int((FormFeasts.Width - FormFeasts.Label5.Width) / 2) - 4
        FormFeasts.Label6.Left = Int((FormFeasts.Width - FormFeasts.Label6.Width) / 2) - 4
        FormFeasts.Show()

    End Sub

    ''' <summary>
    ''' Gregorian Easter by integer arithmetic; Int of a floating division acts as floor division
    ''' for the positive years used. Worked for 2024: a=10, b=20, c=24, h=4, k=5, m=0, so h + k +
    ''' 114 = 123, giving month n = Int(123/31) = 3 and day p = (123 Mod 31) + 1 = 31, which is 31
    ''' March.
    ''' </summary>
    Function EasterDate(ByVal Y As Integer) As Date

        'returns the date of Easter Sunday in Year=Y

        Dim Date_of_Easter_Sunday As Date
        Dim a, b, c, d, e As Integer
        Dim f, g, h, i, j, k, m, n, p As Integer

        a = Y Mod 19
        b = Int(Y / 100)
        c = Y Mod 100
        d = Int(b / 4)
        e = b Mod 4
        f = Int((b + 8) / 25)
        g = Int((b - f + 1) / 3)
        h = ((19 * a) + b - d - g + 15) Mod 30
        i = Int(c / 4)
        j = c Mod 4
        k = (32 + (2 * e) + (2 * i) - h - j) Mod 7
        m = Int((a + (11 * h) + (22 * k)) / 451)
        n = Int((h + k - (7 * m) + 114) / 31)
        p = ((h + k - (7 * m) + 114) Mod 31) + 1

        Date_of_Easter_Sunday = New Date(Y, n, p)

        EasterDate = Date_of_Easter_Sunday

    End Function

    ''' <summary>
    ''' Fires once when the countdown ends, because it disables itself; the chime loops only when
    ''' RadioButton1 is checked, and a missing sound file is silently ignored.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick

        Label6.ForeColor = Color.Red
        Label6.Text = "Time's up"
        If RadioButton1.Checked = True Then
            Try
                My.Computer.Audio.Play("C:\i386\chimes.wav", AudioPlayMode.BackgroundLoop)
            Catch ex As Exception

            End Try
        End If
        ' Starts the 1 ms Timer1 that keeps the alarm window visible until the user clicks Stop.
        Timer1.Interval = 1
        Timer1.Enabled = True
        ButtonCancel.Visible = False
        ButtonStop.Visible = True
        Timer2.Enabled = False

    End Sub

    ''' <summary>
    ''' Stops a countdown before it fires and brings back the sound-choice controls.
    ''' </summary>
    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click

        Timer2.Enabled = False
        ButtonCancel.Visible = False
        ButtonStart.Visible = True
        Label6.Visible = False
        Label8.Visible = True
        RadioButton1.Visible = True
        RadioButton2.Visible = True

    End Sub

    Private Sub TimerWeekTime_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerWeekTime.Tick

        'Updates Forms Text values (WeekTime Programs)
        If ButtonStart.Visible = True Then
            subWeekTime()
            ' While an upgrade is announced, each 25-minute tick plays the chime once instead of
            ' updating the date.
            If WeekTime = "y" Then
                Try
                    My.Computer.Audio.Play("C:\i386\chimes.wav", AudioPlayMode.Background)
                Catch ex As Exception

                End Try
            Else
                ' Rolls the date over only after 08:38 on the day after NowDate, and with
                ' 25-minute ticks the title can change up to 25 minutes later than that. For
                ' example, if NowDate is a Monday, the title changes at the first tick after 08:38
                ' on Tuesday.
                If Now > (NowDate.AddDays(1)).AddHours(8).AddMinutes(38) Then
                    NowDate = DateAndTime.Today()
                    Dim AppText As String
                    Dim strCurrentRegion As String = My.Application.Culture.Name
                    Dim dtfi As System.Globalization.DateTimeFormatInfo = (New System.Globalization.CultureInfo(strCurrentRegion)).DateTimeFormat
                    Dim DateFormat As String = dtfi.ShortDatePattern
                    Dim numdigits As Integer = Len(DateFormat)
                    AppText = NowDate.ToString("ddd") + " " + NowDate.ToString("%d") + " " + NowDate.ToString("MMM") + " " + NowDate.ToString("%y")
                    If DateFormat.Chars(0) = "M" And DateFormat.Chars(numdigits - 1) = "y" Then
                        AppText = NowDate.ToString("ddd") + ", " + NowDate.ToString("MMM") + " " + NowDate.ToString("%d") + ", " + NowDate.ToString("%y")
                    End If
                    If DateFormat.Chars(0) = "y" And DateFormat.Chars(numdigits - 1) = "d" Then
                        AppText = NowDate.ToString("%y") + "-" + NowDate.ToString("%M") + "-" + NowDate.ToString("%d") + " " + NowDate.ToString("ddd")
                    End If
                    Me.Text = AppText
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Overwrites the Startup target with the current source, using the exe or shortcut paths
    ''' chosen for this build in subLoad.
    ''' </summary>
    Private Sub LinkLabel4RunAtLogin_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4RunAtLogin.LinkClicked
        File.Copy(fileScreenDate, fileStartup, True)
        TextBoxNum = 0
        ErrorMessage("", "Program will now automatically run at Login.")
        Label3.Visible = True
        LinkLabel2.Visible = True
        Label10RunAtLogin.Visible = False
        LinkLabel4RunAtLogin.Visible = False
    End Sub

    ''' <summary>
    ''' Takes an integer from 0 to 100; text that does not convert to a Short, or overflows it, is
    ''' caught and reported like an out-of-range value.
    ''' </summary>
    Private Sub ButtonVolume_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonVolume.Click

        Dim mySound As Sound
        Dim myVolume As Short
        Try
            myVolume = CType(TextBox2Volume.Text, Short)
        Catch ex As Exception
            TextBoxNum = 2
            ErrorMessage("Error", "Invalid input '" & TextBox2Volume.Text & "'. Need to enter an integer from 0 to 100")
            Exit Sub
        End Try
        If myVolume < 0 Or myVolume > 100 Then
            TextBoxNum = 2
            ErrorMessage("Error", "Invalid input '" & TextBox2Volume.Text & "'. Needs to be an integer from 0 to 100")
            Exit Sub
        End If

        mySound = New Sound()
        mySound.SetVolume(myVolume)
        ' TextBoxNum is 2 even on success, so the volume box is cleared when the confirmation
        ' closes.
        TextBoxNum = 2
        ErrorMessage("", "Volume set to " & myVolume & "%")

    End Sub

    Private Sub ButtonMuteOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMuteOn.Click
        Dim mySound As Sound = New Sound()    ' Create an instance of my sound.
        mySound.SetSound(True)

        TextBoxNum = 0
        ErrorMessage("", "Mute is on")
    End Sub

    Private Sub ButtonMuteOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMuteOff.Click

        Dim mySound As Sound = New Sound()    ' Create an instance of my sound.
        mySound.SetSound(False)
        TextBoxNum = 0
        ErrorMessage("", "Mute is off")
    End Sub

    ''' <summary>
    ''' Shows the message window and closes it after 128 ms per character of title plus text; for
    ''' example "Mute is on" (10 characters, no title) stays for 1,280 ms.
    ''' </summary>
    Private Sub ErrorMessage(ByVal Title As String, ByVal ErrorText As String)
        FormError.Text = Title
        FormError.LabelError.Text = ErrorText
        FormError.Show()
        TimerError.Interval = (Len(Title) + Len(ErrorText)) * 128
        TimerError.Enabled = True
    End Sub

    ''' <summary>
    ''' Fires once, because it disables itself, then closes the message and clears the input box
    ''' chosen by TextBoxNum.
    ''' </summary>
    Private Sub TimerError_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerError.Tick
        TimerError.Enabled = False
        FormError.Close()
        If TextBoxNum = 1 Then TextBox1.Text = ""
        If TextBoxNum = 2 Then TextBox2Volume.Text = ""
    End Sub

    Private Sub LinkLabelHomePage_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelHomePage.LinkClicked
        Process.Start("http://brindlewoodapps.example/Date_on_Taskbar/Date_on_Taskbar.htm")
    End Sub

    ''' <summary>
    ''' Opens the purchase page and switches the form to the receipt-entry view, hiding the features
    ''' until a key is accepted.
    ''' </summary>
    Private Sub subReg()
        Process.Start("http://brindlewoodapps.example/Date_on_Taskbar/Purchase.htm")

        Me.Text = "Brindlewood ScreenDate Registration"
        GroupBoxCountdownTimer.Visible = False
        GroupBoxVolume.Visible = False
        MonthCalendar1.Visible = False
        Button3.Visible = False
        Label4.Visible = False
        LinkLabel3.Visible = False
        ' Also hides the stop-run-at-login link when there is no Startup copy to remove.
        If Not File.Exists(fileStartup) Then
            Label3.Visible = False
            LinkLabel2.Visible = False
        End If
        LabelReceiptNumber.Visible = True
        TextBoxReceiptNumber.Visible = True
        ButtonRecNum.Visible = True

    End Sub

    Private Sub ButtonRecNum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRecNum.Click
        Dim TRUE_FALSE As Char
        ' Accepts only an exact, case-sensitive match with the fixed key text.
        If TextBoxReceiptNumber.Text = "XXXXX-XXXXX-XXXXX-XXXXX-XXXXX" Then
            TRUE_FALSE = "y"
        Else
            TRUE_FALSE = "n"
        End If
        If TRUE_FALSE = "y" Then
            ' Writing Registration.inf is what stops subLoad from showing the registration view on
            ' later launches.
            Dim di As System.IO.DirectoryInfo = New DirectoryInfo("C:\Documents and Settings\" & Environment.UserName & "\Application Data")
            Dim dia As DirectoryInfo = di.CreateSubdirectory("Date on Taskbar")
            Dim sw3 As New System.IO.StreamWriter("C:\Documents and Settings\" & Environment.UserName & "\Application Data\Date on Taskbar\Registration.inf")
            sw3.Write("Product Registered")
            sw3.Close()
            GroupBoxCountdownTimer.Visible = True
            GroupBoxVolume.Visible = True
            MonthCalendar1.Visible = True
            Button3.Visible = True
            LabelReceiptNumber.Visible = False
            TextBoxReceiptNumber.Visible = False
            ButtonRecNum.Visible = False
            ' Setting max to "x" before calling subLoad again keeps the window open rather than
            ' minimized.
            max = "x"
            Process.Start("http://brindlewoodapps.example/Date_on_Taskbar/Registration.htm")
            subLoad()
        Else
            TextBoxNum = 0
            ErrorMessage("Error", "Not your Product Key")
            ' Failures are counted for the whole session, so the second wrong key ends the
            ' program.
            tries = tries + 1
            If tries = 2 Then End
        End If


    End Sub

    ''' <summary>
    ''' Fires once, because it disables itself, and minimizes the window one second after it was
    ''' started.
    ''' </summary>
    Private Sub TimerMinimized_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerMinimized.Tick
        TimerMinimized.Enabled = False
        Me.WindowState = FormWindowState.Minimized
    End Sub

End Class
