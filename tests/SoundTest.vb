Public Class SoundTest
    Inherits ScratchTest

    ReadOnly Main As New Form1
    ReadOnly Mixer As New StringWriter

    <Fact>
    Public Sub SetPutsTheLevelOnTheMixer()
        Dim Console As TextWriter = System.Console.Out
        System.Console.SetOut(Mixer)
        Try
            Main.Show()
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
        Finally
            System.Console.SetOut(Console)
        End Try
        Assert.Equal("mixer: volume 32768 of 65535" & vbLf, Mixer.ToString())
    End Sub

    <Fact>
    Public Sub MuteOnAndOffLeaveTheLevel()
        Dim Console As TextWriter = System.Console.Out
        System.Console.SetOut(Mixer)
        Try
            Main.Show()
            Main.ButtonMuteOn.PerformClick()
            Message("Mute is on")
            Main.ButtonMuteOff.PerformClick()
            Message("Mute is off")
        Finally
            System.Console.SetOut(Console)
        End Try
        Assert.Equal("mixer: mute on" & vbLf & "mixer: mute off" & vbLf, Mixer.ToString())
    End Sub

End Class
