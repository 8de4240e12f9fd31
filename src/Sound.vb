Imports System.Runtime.InteropServices

''' <summary>
''' Sets the sound card's master volume and master mute through winmm's mixer: the volume or mute
''' control of the speakers destination line of the first mixer.
''' </summary>
Public Class Sound

    Friend Const MMSYSERR_NOERROR As Integer = 0
    ''' <summary>
    ''' Makes mixerGetLineInfo find the line by the dwComponentType set in MIXERLINE and fill in its
    ''' dwLineID.
    ''' </summary>
    Const MIXER_GETLINEINFOF_COMPONENTTYPE As Integer = &H3
    ''' <summary>
    ''' Makes mixerGetLineControls return the one control of the dwControlType set in
    ''' MIXERLINECONTROLS.
    ''' </summary>
    Const MIXER_GETLINECONTROLSF_ONEBYTYPE As Integer = &H2
    Const MIXER_SETCONTROLDETAILSF_VALUE As Integer = &H0
    Friend Const MIXERLINE_COMPONENTTYPE_DST_SPEAKERS As Integer = 4
    Friend Const MIXERCONTROL_CONTROLTYPE_VOLUME As Integer = &H50030001
    Friend Const MIXERCONTROL_CONTROLTYPE_MUTE As Integer = &H20010002

    ''' <summary>
    ''' Level is a percentage from 0 to 100, scaled to the volume control's range.
    ''' </summary>
    Public Sub SetVolume(ByVal Level As Short)
        Dim hMixer As IntPtr
        Dim Control As New MIXERCONTROL
        ' Mixer ID 0 with no callback opens the first mixer. If it fails to open, the call ends
        ' with nothing changed and nothing reported.
        If mixerOpen(hMixer, 0, IntPtr.Zero, IntPtr.Zero, 0) <> MMSYSERR_NOERROR Then Exit Sub
        If GetControl(hMixer, MIXERCONTROL_CONTROLTYPE_VOLUME, Control) Then
            ' Level maps linearly onto lMinimum to lMaximum, so 0 gives lMinimum and 100 gives
            ' lMaximum. With a range of 0 to 65535 and Level 50, 65535 * 50 = 3276750, and / 100
            ' gives the Double 32767.5. The Integer parameter rounds that to even, giving 32768.
            SetControlValue(hMixer, Control, Control.lMinimum + (Control.lMaximum - Control.lMinimum) * Level / 100)
        End If
        ' The handle is closed on both paths through the If, whether or not the control was found.
        mixerClose(hMixer)
    End Sub

    ''' <summary>
    ''' True turns the mute on, False turns it off. The volume level is left alone.
    ''' </summary>
    Public Sub SetSound(ByVal MuteOn As Boolean)
        Dim hMixer As IntPtr
        Dim Control As New MIXERCONTROL
        If mixerOpen(hMixer, 0, IntPtr.Zero, IntPtr.Zero, 0) <> MMSYSERR_NOERROR Then Exit Sub
        If GetControl(hMixer, MIXERCONTROL_CONTROLTYPE_MUTE, Control) Then
            ' A boolean detail: 1 turns mute on and 0 turns it off. IIf returns an Object, which
            ' becomes the Integer argument.
            SetControlValue(hMixer, Control, IIf(MuteOn, 1, 0))
        End If
        mixerClose(hMixer)
    End Sub

    ''' <summary>
    ''' Makes two lookups: first the speakers line by component type, then the one control of
    ''' ControlType on that line. If either lookup fails it returns False and leaves Control
    ''' untouched. On True, Control holds the control's ID and its range.
    ''' </summary>
    Private Function GetControl(ByVal hMixer As IntPtr, ByVal ControlType As Integer, ByRef Control As MIXERCONTROL) As Boolean
        Dim Line As New MIXERLINE
        ' winmm reads cbStruct to know the structure's size; Marshal.SizeOf gives the marshalled
        ' size, fixed ANSI strings included.
        Line.cbStruct = Marshal.SizeOf(Line)
        Line.dwComponentType = MIXERLINE_COMPONENTTYPE_DST_SPEAKERS
        If mixerGetLineInfo(hMixer, Line, MIXER_GETLINEINFOF_COMPONENTTYPE) <> MMSYSERR_NOERROR Then Return False

        Dim LineControls As New MIXERLINECONTROLS
        LineControls.cbStruct = Marshal.SizeOf(LineControls)
        LineControls.dwLineID = Line.dwLineID
        LineControls.dwControlType = ControlType
        ' Only one control is asked for, so the buffer holds exactly one MIXERCONTROL of cbmxctrl
        ' bytes.
        LineControls.cControls = 1
        LineControls.cbmxctrl = Marshal.SizeOf(GetType(MIXERCONTROL))
        ' The buffer is unmanaged because winmm writes the control through the pointer pamxctrl.
        LineControls.pamxctrl = Marshal.AllocHGlobal(LineControls.cbmxctrl)
        Try
            ' Returning from inside Try still runs Finally, so the buffer is freed on every path.
            If mixerGetLineControls(hMixer, LineControls, MIXER_GETLINECONTROLSF_ONEBYTYPE) <> MMSYSERR_NOERROR Then Return False
            ' The control is copied out of the buffer here, before Finally frees it.
            Control = Marshal.PtrToStructure(LineControls.pamxctrl, GetType(MIXERCONTROL))
            Return True
        Finally
            Marshal.FreeHGlobal(LineControls.pamxctrl)
        End Try
    End Function

    ''' <summary>
    ''' Sets one control's value through a four-byte detail buffer. Both callers reach it only after
    ''' GetControl succeeded, so dwControlID is one that winmm returned.
    ''' </summary>
    Private Sub SetControlValue(ByVal hMixer As IntPtr, ByVal Control As MIXERCONTROL, ByVal Value As Integer)
        ' One value for all channels: an unsigned or a boolean detail, both a single DWORD.
        Dim Details As New MIXERCONTROLDETAILS
        Details.cbStruct = Marshal.SizeOf(Details)
        Details.dwControlID = Control.dwControlID
        Details.cChannels = 1
        Details.cbDetails = 4
        Details.paDetails = Marshal.AllocHGlobal(Details.cbDetails)
        Try
            Marshal.WriteInt32(Details.paDetails, Value)
            mixerSetControlDetails(hMixer, Details, MIXER_SETCONTROLDETAILSF_VALUE)
        Finally
            Marshal.FreeHGlobal(Details.paDetails)
        End Try
    End Sub

End Class

''' <summary>
''' Laid out as winmm's MIXERLINE. CharSet.Ansi matches the "A" entry points that WinMM declares.
''' </summary>
<StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Ansi)> _
Friend Structure MIXERLINE
    Public cbStruct As Integer
    Public dwDestination As Integer
    Public dwSource As Integer
    Public dwLineID As Integer
    Public fdwLine As Integer
    ''' <summary>
    ''' IntPtr because this field is pointer-sized; in a 64-bit process an Integer here would shift
    ''' every field after it.
    ''' </summary>
    Public dwUser As IntPtr
    Public dwComponentType As Integer
    Public cChannels As Integer
    Public cConnections As Integer
    Public cControls As Integer
    ''' <summary>
    ''' The names are fixed-size character arrays of 16, 64 and 32 chars held inside the structure,
    ''' so its size is the same whatever the names hold.
    ''' </summary>
    <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=16)> Public szShortName As String
    <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=64)> Public szName As String
    Public dwType As Integer
    Public dwDeviceID As Integer
    Public wMid As Short
    Public wPid As Short
    Public vDriverVersion As Integer
    <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=32)> Public szPname As String
End Structure

<StructLayout(LayoutKind.Sequential)> _
Friend Structure MIXERLINECONTROLS
    Public cbStruct As Integer
    Public dwLineID As Integer
    Public dwControlType As Integer
    Public cControls As Integer
    Public cbmxctrl As Integer
    ''' <summary>
    ''' Points to a caller-allocated buffer for cControls MIXERCONTROL structures of cbmxctrl bytes
    ''' each.
    ''' </summary>
    Public pamxctrl As IntPtr
End Structure

<StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Ansi)> _
Friend Structure MIXERCONTROL
    Public cbStruct As Integer
    Public dwControlID As Integer
    Public dwControlType As Integer
    Public fdwControl As Integer
    Public cMultipleItems As Integer
    <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=16)> Public szShortName As String
    <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=64)> Public szName As String
    ''' <summary>
    ''' lMinimum and lMaximum open the six-DWORD bounds part; SetVolume scales Level into this
    ''' range.
    ''' </summary>
    Public lMinimum As Integer
    Public lMaximum As Integer
    ''' <summary>
    ''' Ten DWORDs: the other four of the bounds part and the six of the metrics part, so the
    ''' marshalled size matches winmm's MIXERCONTROL.
    ''' </summary>
    <MarshalAs(UnmanagedType.ByValArray, SizeConst:=10)> Public Reserved() As Integer
End Structure

<StructLayout(LayoutKind.Sequential)> _
Friend Structure MIXERCONTROLDETAILS
    Public cbStruct As Integer
    Public dwControlID As Integer
    Public cChannels As Integer
    ''' <summary>
    ''' IntPtr because this slot shares its space with cMultipleItems and is pointer-sized.
    ''' SetControlValue leaves it zero, which as cMultipleItems means a control without item lists.
    ''' </summary>
    Public hwndOwner As IntPtr
    Public cbDetails As Integer
    Public paDetails As IntPtr
End Structure
