''' <summary>
''' The open or close pick list of TABULATEITEM; OK puts the chosen line's index into
''' pintResponse, 0 for "Do not ..." or no choice.
''' </summary>
Public Class frmEntry2

    Public Sub Type(ByVal vstrType As String)
        Me.Text = vstrType
    End Sub

    Private Sub frmEntry2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        pintResponse = 0
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        pintResponse = Math.Max(lstItem.SelectedIndex, 0)
        Me.Close()
    End Sub

End Class
