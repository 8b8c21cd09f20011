''' <summary>
''' Tells how Qualeza's birthday party went, from what the player brought to it.
''' </summary>
Public Class frmComplete

    ''' <summary>
    ''' Builds the party story once, when the form loads: the first assignment replaces any text
    ''' already in lblParty, then paintSpecial slots 17, 18 and 19 each pick one of two lines, the
    ''' good one only when the slot holds exactly 1.
    ''' </summary>
    Private Sub frmComplete_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblParty.Text = "Qualeza comes home and the party begins!" & vbCrLf & vbCrLf
        If paintSpecial(17) = 1 Then
            lblParty.Text &= "The booze you brought keeps the guests merry all night." & vbCrLf
        Else
            lblParty.Text &= "There is nothing to drink but tap water, and the guests soon yawn." & vbCrLf
        End If
        If paintSpecial(18) = 1 Then
            lblParty.Text &= "Not a single mouse spoils the cake: you drove them all off." & vbCrLf
        Else
            lblParty.Text &= "Mice run out of the cupboard and across the cake." & vbCrLf
        End If
        If paintSpecial(19) = 1 Then
            lblParty.Text &= "The jar full of colas goes round and everyone cheers." & vbCrLf
        Else
            lblParty.Text &= "Nobody finds a cola anywhere." & vbCrLf
        End If
    End Sub

End Class
