''' <summary>
''' The title screen: lists the Hall of Fame and sets pintTitleSelect, 1 New Game or 2 Load Game.
''' </summary>
Public Class frmTitle

    Private Sub frmTitle_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim x As Integer

        pintTitleSelect = 0
        Call LOADHIGHSCORE()
        For x = 1 To 10
            lstHOF.Items.Add(String.Format("{0,2}. {1,-16}{2,6}{3,5}%{4,7}", x, pastrHOF(x), paintHOF(x), paintHOFP(x), paintHOFM(x)))
        Next
    End Sub

    ''' <summary>
    ''' Reads HOF.DAT, as UPDATEHIGHSCORE writes it, back into the Hall of Fame arrays. With no
    ''' file the table stays as it is.
    ''' </summary>
    Private Sub LOADHIGHSCORE()
        Dim decrypter As New crypt("decrypt")
        Dim astrLine() As String
        Dim x As Integer

        If Not System.IO.File.Exists("HOF.DAT") Then Exit Sub
        decrypter.filetoopen = "HOF.DAT"
        decrypter.filetosave = "lddtmpl"
        decrypter.password = "24681357"
        decrypter.cryptIt()
        If Not System.IO.File.Exists("lddtmpl") Then Exit Sub
        astrLine = System.IO.File.ReadAllLines("lddtmpl")
        System.IO.File.Delete("lddtmpl")
        If astrLine.Length < 41 Then Exit Sub
        For x = 1 To 10
            pastrHOF(x) = astrLine(x - 1)
            paintHOF(x) = CInt(astrLine(x + 9))
            paintHOFP(x) = CInt(astrLine(x + 19))
            paintHOFM(x) = CInt(astrLine(x + 29))
        Next
    End Sub

    Private Sub btnNewGame_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewGame.Click
        pintTitleSelect = 1
        Me.Close()
    End Sub

    Private Sub btnLoadGame_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadGame.Click
        pintTitleSelect = 2
        Me.Close()
    End Sub

    Private Sub btnQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuit.Click
        End
    End Sub

End Class
