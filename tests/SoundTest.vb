''' <summary>
''' Sets volume and mute through Form1's buttons and compares the console lines the WinMM module
''' writes meanwhile. Mixer swaps Console.Out for a StringWriter while the clicks run, and restores
''' it in Finally even when an assertion inside fails. The local named Console shadows the class,
''' hence System.Console. Setting 50% of 0 to 65535 gives 32767.5, which rounds to even as 32768.
''' The rejected entries "loud" and "101" show their messages but write nothing, so the whole
''' capture is one line. Mute on and off write two lines and no volume line.
''' </summary>
Public Class SoundTest
    Inherits ScratchTest

    ReadOnly Main As New Form1

    ''' <summary>
    ''' Runs Clicks; returns what the stand-in mixer wrote to the console meanwhile.
    ''' </summary>
    Shared Function Mixer(ByVal Clicks As Action) As String
        Dim Console As TextWriter = System.Console.Out
        Dim Written As New StringWriter
        System.Console.SetOut(Written)
        Try
            Clicks()
        Finally
            System.Console.SetOut(Console)
        End Try
        Return Written.ToString()
    End Function

    <Fact>
    Public Sub SetPutsTheLevelOnTheMixer()
        Main.Show()
        Assert.Equal("mixer: volume 32768 of 65535" & vbLf, Mixer(
            Sub()
                Main.TextBox2Volume.Text = "50"
                Main.ButtonVolume.PerformClick()
                Message("Volume set to 50%")
                Assert.True(WaitFor(Function() Main.TextBox2Volume.Text = ""))
                Main.TextBox2Volume.Text = "loud"
                Main.ButtonVolume.PerformClick()
                Message("Invalid input 'loud'. Need to enter an integer from 0 to 100")
                Main.TextBox2Volume.Text = "101"
                Main.ButtonVolume.PerformClick()
                Message("Invalid input '101'. Needs to be an integer from 0 to 100")
            End Sub))
    End Sub

    <Fact>
    Public Sub MuteOnAndOffLeaveTheLevel()
        Main.Show()
        Assert.Equal("mixer: mute on" & vbLf & "mixer: mute off" & vbLf, Mixer(
            Sub()
                Main.ButtonMuteOn.PerformClick()
                Message("Mute is on")
                Main.ButtonMuteOff.PerformClick()
                Message("Mute is off")
            End Sub))
    End Sub

End Class
