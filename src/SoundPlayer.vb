Public Class SoundPlayer
    Private hSound As System.IntPtr = IntPtr.Zero

    Public Declare Function SndOpen Lib "aygshell.dll" (ByVal pszSoundFile As String, ByRef phSound As IntPtr) As Int32
    Public Declare Function SndPlayAsync Lib "aygshell.dll" (ByVal hSound As IntPtr, ByVal dwFlags As Int32) As Int32
    Public Declare Function SndClose Lib "aygshell.dll" (ByVal hSound As IntPtr) As Int32
    Public Declare Function SndStop Lib "aygshell.dll" (ByVal SoundScope As Int32, ByVal hSound As IntPtr) As Int32

    Public Sub Play(ByVal FileName As String)
        ' SndOpen stores the new handle in hSound, so the one of the sound before is closed
        ' first. SndPlayAsync returns without waiting for playback to end.
        If hSound <> IntPtr.Zero Then SndClose(hSound)
        SndOpen(FileName, hSound)
        SndPlayAsync(hSound, 0)
    End Sub

    Public Sub [Stop]()
        ' Only the most recently opened handle is closed.
        SndClose(hSound)
        hSound = IntPtr.Zero
        SndStop(1, IntPtr.Zero)
    End Sub

End Class
