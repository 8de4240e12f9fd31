<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs each test in a scratch current folder, where the program's Windows paths land as files,
''' with BROWSER set to a script that writes each page that xdg-open is given to opened.txt.
''' </summary>
Public MustInherit Class ScratchTest
    Implements IDisposable

    ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "dot-" & Guid.NewGuid().ToString("N"))
    ReadOnly OldFolder As String = Environment.CurrentDirectory

    Protected Sub New()
        Directory.CreateDirectory(Folder)
        Environment.CurrentDirectory = Folder
        File.WriteAllText("browser.sh", "#!/bin/sh" & vbLf & "echo ""$1"" >> '" & Folder & "/opened.txt'" & vbLf)
        Diagnostics.Process.Start("chmod", "+x browser.sh").WaitForExit()
        Environment.SetEnvironmentVariable("BROWSER", Path.Combine(Folder, "browser.sh"))
    End Sub

    ''' <summary>
    ''' The path the program's .inf files take here.
    ''' </summary>
    Protected Shared Function AppData(ByVal Name As String) As String
        Return "C:\Documents and Settings\" & Environment.UserName & "\Application Data\Date on Taskbar\" & Name
    End Function

    ''' <summary>
    ''' Where the program looks for its own copy, which it puts in the Startup folder.
    ''' </summary>
    Protected Shared ReadOnly ProgramCopy As String = Path.GetDirectoryName(GetType(Form1).Assembly.Location) & "\Date on Taskbar 1.0.exe"

    ''' <summary>
    ''' The path a file of the Start Menu's Programs folder takes here.
    ''' </summary>
    Protected Shared Function Programs(ByVal Name As String) As String
        Return "C:\Documents and Settings\" & Environment.UserName & "\Start Menu\Programs\" & Name
    End Function

    ''' <summary>
    ''' Pumps the message loop until Condition holds or Seconds pass; returns Condition.
    ''' </summary>
    Protected Shared Function WaitFor(ByVal Condition As Func(Of Boolean), Optional ByVal Seconds As Double = 10) As Boolean
        Dim Until As Date = Now.AddSeconds(Seconds)
        Do Until Condition() OrElse Now > Until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return Condition()
    End Function

    ''' <summary>
    ''' Waits for xdg-open to hand Page to the browser script.
    ''' </summary>
    Protected Function Opened(ByVal Page As String) As Boolean
        Return WaitFor(Function() File.Exists("opened.txt") AndAlso File.ReadAllText("opened.txt").Contains("/Date_on_Taskbar/" & Page & vbLf))
    End Function

    ''' <summary>
    ''' Clicks a link as LinkLabel does for a mouse click on it.
    ''' </summary>
    Protected Shared Sub Click(ByVal Link As LinkLabel)
        GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Link, {New LinkLabelLinkClickedEventArgs(Link.Links(0))})
    End Sub

    ''' <summary>
    ''' The message window, once it shows Text.
    ''' </summary>
    Protected Shared Function Message(ByVal Text As String) As FormError
        Assert.True(WaitFor(Function() Application.OpenForms.OfType(Of FormError).Any(Function(Shown) Shown.LabelError.Text = Text)), Text)
        Return Application.OpenForms.OfType(Of FormError).Single()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each OpenForm As Form In Application.OpenForms.Cast(Of Form).ToList()
            OpenForm.Close()
        Next
        File.Delete(ProgramCopy)
        Environment.CurrentDirectory = OldFolder
        Try
            Directory.Delete(Folder, True)
        Catch ex As IOException
            ' A page that xdg-open is still handing on landed meanwhile: the folder stays in temp.
        End Try
    End Sub

End Class
