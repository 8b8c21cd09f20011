''' <summary>
''' Lets the player choose one numbered line; OK puts the number in front of it ("3 - ...") into
''' pstrResponse. No choice gives "0".
''' </summary>
Public Class frmInput

    Private Sub frmInput_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        pstrResponse = "0"
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If lstItem.SelectedIndex <> -1 Then
            pstrResponse = CStr(lstItem.SelectedItem).Split(" "c)(0)
        End If
        Me.Close()
    End Sub

End Class
