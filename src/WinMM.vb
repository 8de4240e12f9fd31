''' <summary>
''' The mixer functions of winmm.dll that Sound calls.
''' </summary>
Friend Module WinMM

    ''' <summary>
    ''' The opened handle comes back through phmx; Sound passes it to the other calls and then to
    ''' mixerClose.
    ''' </summary>
    Declare Function mixerOpen Lib "winmm.dll" (ByRef phmx As IntPtr, ByVal uMxId As Integer, ByVal dwCallback As IntPtr, ByVal dwInstance As IntPtr, ByVal fdwOpen As Integer) As Integer
    Declare Function mixerClose Lib "winmm.dll" (ByVal hmx As IntPtr) As Integer
    ''' <summary>
    ''' The ANSI entry point, matching MIXERLINE's CharSet.Ansi layout. ByRef passes the structure's
    ''' address so winmm can fill it in.
    ''' </summary>
    Declare Function mixerGetLineInfo Lib "winmm.dll" Alias "mixerGetLineInfoA" (ByVal hmxobj As IntPtr, ByRef pmxl As MIXERLINE, ByVal fdwInfo As Integer) As Integer
    Declare Function mixerGetLineControls Lib "winmm.dll" Alias "mixerGetLineControlsA" (ByVal hmxobj As IntPtr, ByRef pmxlc As MIXERLINECONTROLS, ByVal fdwControls As Integer) As Integer
    Declare Function mixerSetControlDetails Lib "winmm.dll" (ByVal hmxobj As IntPtr, ByRef pmxcd As MIXERCONTROLDETAILS, ByVal fdwDetails As Integer) As Integer

End Module
