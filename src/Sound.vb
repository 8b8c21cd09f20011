''' <summary>
''' Plays the game's sounds from the SOUND folder beside the program through Windows Media Player.
''' </summary>
Module Sound

    Private mPlayer As New WMPLib.WindowsMediaPlayer

    Public Sub WAV(ByVal vstrName As String, ByVal vintFlags As Integer)
        mPlayer.URL = System.IO.Path.Combine(System.AppDomain.CurrentDomain.BaseDirectory, "SOUND/" & vstrName & ".WAV")
    End Sub

    Public Sub MIDI(ByVal vstrName As String, ByVal vintFlags As Integer)
        mPlayer.URL = System.IO.Path.Combine(System.AppDomain.CurrentDomain.BaseDirectory, "SOUND/" & vstrName & ".MID")
    End Sub

End Module
