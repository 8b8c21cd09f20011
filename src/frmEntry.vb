''' <summary>
''' Asks for a line of text, at most 15 characters; OK puts it into pstrResponse.
''' </summary>
Public Class frmEntry

    Private Sub frmEntry_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        pstrResponse = ""
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        pstrResponse = txtEntry.Text
        Me.Close()
    End Sub

End Class
