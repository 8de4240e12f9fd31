Imports System.Runtime.InteropServices

''' <summary>
''' Stand-in for the mixer functions of winmm.dll, which does not exist off Windows. It answers as
''' winmm would for one mixer (ID 0) whose speakers line has a volume control (0 to 65535) and a
''' mute control, keeps the values that are set, and writes each change to the console.
''' </summary>
Friend Module WinMM

    Const SpeakersLineID As Integer = &HFFFF0000
    Const VolumeControlID As Integer = 1
    Const MuteControlID As Integer = 2
    Const VolumeMaximum As Integer = 65535
    Const MMSYSERR_BADDEVICEID As Integer = 2
    Const MIXERR_INVALLINE As Integer = 1024
    Const MIXERR_INVALCONTROL As Integer = 1025

    Dim Volume As Integer = VolumeMaximum
    Dim Mute As Boolean = False

    Function mixerOpen(ByRef phmx As IntPtr, ByVal uMxId As Integer, ByVal dwCallback As IntPtr, ByVal dwInstance As IntPtr, ByVal fdwOpen As Integer) As Integer
        If uMxId <> 0 Then Return MMSYSERR_BADDEVICEID
        phmx = New IntPtr(1)
        Return Sound.MMSYSERR_NOERROR
    End Function

    ''' <summary>
    ''' Any handle gives no error here, whereas winmm's mixerClose rejects a handle it did not open.
    ''' </summary>
    Function mixerClose(ByVal hmx As IntPtr) As Integer
        Return Sound.MMSYSERR_NOERROR
    End Function

    Function mixerGetLineInfo(ByVal hmxobj As IntPtr, ByRef pmxl As MIXERLINE, ByVal fdwInfo As Integer) As Integer
        ' Only the speakers destination is on this mixer.
        If pmxl.dwComponentType <> Sound.MIXERLINE_COMPONENTTYPE_DST_SPEAKERS Then Return MIXERR_INVALLINE
        ' Only the line ID is filled in here; winmm also fills the rest of MIXERLINE, such as the
        ' names and the channel and control counts.
        pmxl.dwLineID = SpeakersLineID
        Return Sound.MMSYSERR_NOERROR
    End Function

    Function mixerGetLineControls(ByVal hmxobj As IntPtr, ByRef pmxlc As MIXERLINECONTROLS, ByVal fdwControls As Integer) As Integer
        If pmxlc.dwLineID <> SpeakersLineID Then Return MIXERR_INVALLINE
        Dim Control As New MIXERCONTROL
        Control.cbStruct = Marshal.SizeOf(Control)
        Control.dwControlType = pmxlc.dwControlType
        Control.Reserved = New Integer(9) {}
        Select Case pmxlc.dwControlType
            Case Sound.MIXERCONTROL_CONTROLTYPE_VOLUME
                Control.dwControlID = VolumeControlID
                Control.lMaximum = VolumeMaximum
            Case Sound.MIXERCONTROL_CONTROLTYPE_MUTE
                Control.dwControlID = MuteControlID
                Control.lMaximum = 1
            Case Else
                Return MIXERR_INVALCONTROL
        End Select
        Marshal.StructureToPtr(Control, pmxlc.pamxctrl, False)
        Return Sound.MMSYSERR_NOERROR
    End Function

    Function mixerSetControlDetails(ByVal hmxobj As IntPtr, ByRef pmxcd As MIXERCONTROLDETAILS, ByVal fdwDetails As Integer) As Integer
        Dim Value As Integer = Marshal.ReadInt32(pmxcd.paDetails)
        Select Case pmxcd.dwControlID
            Case VolumeControlID
                Volume = Math.Min(Math.Max(Value, 0), VolumeMaximum)
                Console.WriteLine("mixer: volume " & Volume & " of " & VolumeMaximum)
            Case MuteControlID
                Mute = Value <> 0
                Console.WriteLine("mixer: mute " & IIf(Mute, "on", "off"))
            Case Else
                Return MIXERR_INVALCONTROL
        End Select
        Return Sound.MMSYSERR_NOERROR
    End Function

End Module
