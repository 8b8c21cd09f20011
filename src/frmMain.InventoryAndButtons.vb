' Keeps the form's option buttons, inventory slots and input controls in step with the game state
' held in paintPlayer. paintPlayer(1) and paintPlayer(2) select the room whose five option codes
' are shown. Slots 20 to 30 hold inventory item codes packed from slot 20 upward, with Nothing
' marking free slots. The add, remove and replace routines preserve that packing, and the
' inventory click handler reads slot 20 plus the selected list index. DISABLEBUTTONS and
' ENABLEBUTTONS toggle the same set of controls in opposite directions.
Partial Public Class frmMain

#Region "SUBROUTINES"

    ''' <summary>
    ''' For each option slot 1 to 5, looks up the code in paintRoomOption for the current room and
    ''' shows its pastrOption text on a light green label. The slot's button and label are hidden
    ''' when the code equals Nothing.
    ''' </summary>
    Sub TABULATEOPTIONS()

        Dim intOption As Integer

        For intOption = 1 To 5

            Select Case intOption

                Case 1
                    ' The text is set before the Nothing check, so a hidden slot still receives
                    ' pastrOption's entry for that code.
                    lblOpt1.Text = pastrOption(paintRoomOption(paintPlayer(1), paintPlayer(2), intOption))
                    If paintRoomOption(paintPlayer(1), paintPlayer(2), intOption) = Nothing Then
                        btnOpt1.Visible = False
                        lblOpt1.Visible = False
                    Else
                        btnOpt1.Visible = True
                        lblOpt1.Visible = True
                        lblOpt1.BackColor = Color.LightGreen
                    End If

                Case 2
                    lblOpt2.Text = pastrOption(paintRoomOption(paintPlayer(1), paintPlayer(2), intOption))
                    If paintRoomOption(paintPlayer(1), paintPlayer(2), intOption) = Nothing Then
                        btnOpt2.Visible = False
                        lblOpt2.Visible = False
                    Else
                        btnOpt2.Visible = True
                        lblOpt2.Visible = True
                        lblOpt2.BackColor = Color.LightGreen
                    End If

                Case 3
                    lblOpt3.Text = pastrOption(paintRoomOption(paintPlayer(1), paintPlayer(2), intOption))
                    If paintRoomOption(paintPlayer(1), paintPlayer(2), intOption) = Nothing Then
                        btnOpt3.Visible = False
                        lblOpt3.Visible = False
                    Else
                        btnOpt3.Visible = True
                        lblOpt3.Visible = True
                        lblOpt3.BackColor = Color.LightGreen
                    End If

                Case 4
                    lblOpt4.Text = pastrOption(paintRoomOption(paintPlayer(1), paintPlayer(2), intOption))
                    If paintRoomOption(paintPlayer(1), paintPlayer(2), intOption) = Nothing Then
                        btnOpt4.Visible = False
                        lblOpt4.Visible = False
                    Else
                        btnOpt4.Visible = True
                        lblOpt4.Visible = True
                        lblOpt4.BackColor = Color.LightGreen
                    End If

                Case 5
                    lblOpt5.Text = pastrOption(paintRoomOption(paintPlayer(1), paintPlayer(2), intOption))
                    If paintRoomOption(paintPlayer(1), paintPlayer(2), intOption) = Nothing Then
                        btnOpt5.Visible = False
                        lblOpt5.Visible = False
                    Else
                        btnOpt5.Visible = True
                        lblOpt5.Visible = True
                        lblOpt5.BackColor = Color.LightGreen
                    End If
            End Select

        Next

    End Sub

    ''' <summary>
    ''' Overwrites an item in place, so its position in the inventory is kept and no shifting is
    ''' needed.
    ''' </summary>
    Sub REPLACEINVENTORY(ByVal vintItem As Integer, ByVal vintItemreplace As Integer)

        Dim blnFound As Boolean = False
        Dim intItem As Integer

        ' Exit For means only the first matching slot is replaced; any later duplicates of
        ' vintItem stay unchanged.
        For intItem = 20 To 30

            If paintPlayer(intItem) = vintItem Then

                paintPlayer(intItem) = vintItemreplace
                blnFound = True
                Exit For

            End If

        Next

        ' When the item is absent, a message is shown and the inventory is left untouched.
        If blnFound = False Then
            MsgBox("ERROR! Cannot find item " & vintItem & " in inventory to replace with " & vintItemreplace & ".")
        End If

    End Sub

    Sub REMOVEINVENTORY(ByVal vintItem As Integer)

        'Remove object from player inventory

        Dim intLoop As Integer
        Dim blnFound As Boolean = False
        Dim intLocate As Integer

        ' Finds the first slot holding vintItem; duplicates further up are kept.
        For intLoop = 20 To 30
            If paintPlayer(intLoop) = vintItem Then
                intLocate = intLoop
                blnFound = True
                Exit For
            End If
        Next

        If blnFound = False Then
            MsgBox("ERROR! Cannot find item " & vintItem & " in inventory.")
            Exit Sub
        Else
            ' Shifts every later slot down one place to close the gap. For example, removing the
            ' item in slot 22 copies 23 into 22, and so on up to 30 into 29.
            For intLoop = intLocate To 29
                paintPlayer(intLoop) = paintPlayer(intLoop + 1)
            Next
        End If

        ' Reached only when the item was found, because the not-found branch exits first. Clears
        ' slot 30, which the shift left as a copy of slot 29.
        paintPlayer(30) = Nothing

    End Sub

    Sub ADDINVENTORY(ByVal vintItem As Integer)

        Dim intLoop = 20

        ' Because removal keeps items packed, the first empty slot is the end of the list. For
        ' example, with slots 20 and 21 filled, the new item goes into slot 22.
        Do While paintPlayer(intLoop) <> Nothing
            intLoop += 1
        Loop

        paintPlayer(intLoop) = vintItem

    End Sub

    ''' <summary>
    ''' Turns off movement, option, action and save controls and both lists, so the player cannot
    ''' act until ENABLEBUTTONS runs.
    ''' </summary>
    Sub DISABLEBUTTONS()

        btnNorth.Enabled = False
        btnSouth.Enabled = False
        btnEast.Enabled = False
        btnWest.Enabled = False
        btnNW.Enabled = False
        btnNE.Enabled = False
        btnSW.Enabled = False
        btnSE.Enabled = False
        btnOpt1.Enabled = False
        btnOpt2.Enabled = False
        btnOpt3.Enabled = False
        btnOpt4.Enabled = False
        btnOpt5.Enabled = False
        btnUseItem.Enabled = False
        btnPick.Enabled = False
        btnDrop.Enabled = False
        btnSay.Enabled = False
        btnOpen.Enabled = False
        btnClose.Enabled = False
        lstExamine.Enabled = False
        LstInventory.Enabled = False
        btnSaveGame.Enabled = False

    End Sub

    Sub ENABLEBUTTONS()

        btnNorth.Enabled = True
        btnSouth.Enabled = True
        btnEast.Enabled = True
        btnWest.Enabled = True
        btnNW.Enabled = True
        btnNE.Enabled = True
        btnSW.Enabled = True
        btnSE.Enabled = True
        btnSay.Enabled = True
        btnPick.Enabled = True
        btnDrop.Enabled = True
        btnUseItem.Enabled = True
        btnOpen.Enabled = True
        btnClose.Enabled = True
        btnOpt1.Enabled = True
        btnOpt2.Enabled = True
        btnOpt3.Enabled = True
        btnOpt4.Enabled = True
        btnOpt5.Enabled = True
        lstExamine.Enabled = True
        LstInventory.Enabled = True
        btnSaveGame.Enabled = True

        Label17.Focus()

    End Sub

    Private Sub LstInventory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LstInventory.Click

        ' A SelectedIndex of -1 means nothing is selected; without this check, the lookup below
        ' would read slot 19.
        If LstInventory.SelectedIndex = -1 Then
            Exit Sub
        End If

        ' List entry n maps to paintPlayer(20 + n), so entry 0 is slot 20. The item name and its
        ' examine text are appended to the event log, which is then scrolled.
        rtxtEvent.Text &= "[Examine " & pastrItem(paintPlayer(20 + LstInventory.SelectedIndex)) & " in Inventory]" & vbCrLf
        rtxtEvent.Text &= pastrItemExam(paintPlayer(20 + LstInventory.SelectedIndex)) & vbCrLf
        SCROLLEVENT()

    End Sub

#End Region

End Class
