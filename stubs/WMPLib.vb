' Stand-in for Windows Media Player (WMPLib, COM and a sound device), which cannot be had here.
' It keeps only the members the Sound module calls and plays nothing.
Namespace Global.WMPLib

    Public Class WindowsMediaPlayer
        Public Property URL As String
    End Class

End Namespace
