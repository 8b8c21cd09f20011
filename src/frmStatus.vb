''' <summary>
''' The small "please wait" window shown while the game sets up or saves its data.
''' </summary>
Public Class frmStatus

    Public Overloads Sub Show(ByVal vstrMessage As String)
        lblMessage.Text = vstrMessage
        MyBase.Show()
        Me.Refresh()
    End Sub

End Class
