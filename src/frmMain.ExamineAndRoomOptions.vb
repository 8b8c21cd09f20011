Partial Public Class frmMain

    ''' <summary>
    ''' Builds a numbered pick list of what can be opened (vintType 1) or closed (vintType 2) and
    ''' shows it in a modal frmEntry2. The candidates are this room's doors, room items, examine
    ''' items and inventory slots 20 to 30. Entry n in the dialog is temp slot n, and entry 0 means
    ''' do nothing. Up to 4 + 30 + 4 + 11 = 49 entries can be written, so the temp arrays must hold
    ''' that many. A vintType of 3 or any other value shows nothing.
    ''' </summary>
    Public Sub TABULATEITEM(ByVal vintType As Integer)
        'description: determines what direction the user may open or close and outputs to a listing box for the user to choose

        'local variables:
        Dim intList As Integer
        Dim frmPick As frmEntry2
        Dim intcount As Integer
        Dim intloop As Integer


        ' The temp list restarts at 1 on each call. Slots above intList keep old values from
        ' earlier calls.
        intList = 0
        Select Case vintType
            Case 1              'Open
                ' Door codes come from the map 1 direction tables for the player's room,
                ' paintPlayer(2). A flag of 1 in paintDirectOpen puts the door on the list.
                If paintDirectOpen(paintNorth(1, paintPlayer(2))) = 1 Then
                    intList = intList + 1
                    paintTempitem(intList) = paintNorth(1, paintPlayer(2))
                    paintTempItemtype(intList) = 1
                    ' For doors, pos records the side (1 North, 2 South, 3 East, 4 West).
                    ' REPLACEDOOR and the naming loop below read it.
                    paintTempItempos(intList) = 1
                End If
                If paintDirectOpen(paintSouth(1, paintPlayer(2))) = 1 Then
                    intList = intList + 1
                    paintTempitem(intList) = paintSouth(1, paintPlayer(2))
                    paintTempItemtype(intList) = 1
                    paintTempItempos(intList) = 2
                End If
                If paintDirectOpen(paintEast(1, paintPlayer(2))) = 1 Then
                    intList = intList + 1
                    paintTempitem(intList) = paintEast(1, paintPlayer(2))
                    paintTempItemtype(intList) = 1
                    paintTempItempos(intList) = 3
                End If
                If paintDirectOpen(paintWest(1, paintPlayer(2))) = 1 Then
                    intList = intList + 1
                    paintTempitem(intList) = paintWest(1, paintPlayer(2))
                    paintTempItemtype(intList) = 1
                    paintTempItempos(intList) = 4
                End If
                For intloop = 1 To 30
                    ' Room item and examine slots are packed from slot 1, so the first 0 ends the
                    ' scan.
                    If paintRoomItem(1, paintPlayer(2), intloop) = 0 Then Exit For
                    If paintItemOpen(paintRoomItem(1, paintPlayer(2), intloop)) = 1 Then
                        intList = intList + 1
                        paintTempitem(intList) = paintRoomItem(1, paintPlayer(2), intloop)
                        paintTempItemtype(intList) = 2
                        paintTempItempos(intList) = intloop
                    End If
                Next intloop
                For intloop = 1 To 4
                    If paintRoomExam(1, paintPlayer(2), intloop) = 0 Then Exit For
                    If paintItemOpen(paintRoomExam(1, paintPlayer(2), intloop)) = 1 Then
                        intList = intList + 1
                        paintTempitem(intList) = paintRoomExam(1, paintPlayer(2), intloop)
                        paintTempItemtype(intList) = 3
                        paintTempItempos(intList) = intloop
                    End If
                Next intloop
                ' Inventory sits in paintPlayer(20) to paintPlayer(30). Pos keeps the paintPlayer
                ' index, not a 1-based slot.
                For intloop = 20 To 30
                    If paintPlayer(intloop) = 0 Then Exit For
                    If paintItemOpen(paintPlayer(intloop)) = 1 Then
                        intList = intList + 1
                        paintTempitem(intList) = paintPlayer(intloop)
                        paintTempItemtype(intList) = 4
                        paintTempItempos(intList) = intloop
                    End If
                Next intloop

                intcount = 0
                frmPick = New frmEntry2()
                frmPick.lblDisplay.Text = "SELECT AN ITEM TO OPEN..."
                frmPick.btnOK.Text = "OK"
                frmPick.lstItem.Items.Add("0-Do not Open anything")
                ' intcount always equals intloop here, so the number shown before each name is the
                ' temp slot index.
                For intloop = 1 To intList
                    intcount = intcount + 1
                    Select Case paintTempItemtype(intloop)
                        Case 1 'Direction in room
                            'And before outputting names, set direction names
                            If paintTempItempos(intloop) = 1 Then pastrTempItem(intloop) = "North:"
                            If paintTempItempos(intloop) = 2 Then pastrTempItem(intloop) = "South:"
                            If paintTempItempos(intloop) = 3 Then pastrTempItem(intloop) = "East:"
                            If paintTempItempos(intloop) = 4 Then pastrTempItem(intloop) = "West:"

                            ' Gives text such as "North:" followed by the door's name from
                            ' pastrDirection.
                            pastrTempItem(intloop) += pastrDirection(paintTempitem(intloop))
                            frmPick.lstItem.Items.Add(intcount & "-" & pastrTempItem(intloop))
                        Case 2, 3
                            pastrTempItem(intloop) = pastrItem(paintTempitem(intloop))
                            frmPick.lstItem.Items.Add(intcount & "-" & pastrTempItem(intloop))
                        Case 4
                            ' Inventory entries get "(Inventory)" after the name so they stand
                            ' apart from room items with the same name.
                            pastrTempItem(intloop) = pastrItem(paintTempitem(intloop)) & "(Inventory)"
                            frmPick.lstItem.Items.Add(intcount & "-" & pastrTempItem(intloop))
                    End Select
                Next intloop

                ' Each branch must call Type with "Open" or "Close" before ShowDialog, because
                ' this call blocks until the dialog closes.
                frmPick.Type("Open")
                frmPick.txtDesc.Text = ""
                frmPick.ShowDialog()
            Case 2              'Close
                If paintDirectClose(paintNorth(1, paintPlayer(2))) = 1 Then
                    intList = intList + 1
                    paintTempitem(intList) = paintNorth(1, paintPlayer(2))
                    paintTempItemtype(intList) = 1
                    paintTempItempos(intList) = 1
                End If
                If paintDirectClose(paintSouth(1, paintPlayer(2))) = 1 Then
                    intList = intList + 1
                    paintTempitem(intList) = paintSouth(1, paintPlayer(2))
                    paintTempItemtype(intList) = 1
                    paintTempItempos(intList) = 2
                End If
                If paintDirectClose(paintEast(1, paintPlayer(2))) = 1 Then
                    intList = intList + 1
                    paintTempitem(intList) = paintEast(1, paintPlayer(2))
                    paintTempItemtype(intList) = 1
                    paintTempItempos(intList) = 3
                End If
                If paintDirectClose(paintWest(1, paintPlayer(2))) = 1 Then
                    intList = intList + 1
                    paintTempitem(intList) = paintWest(1, paintPlayer(2))
                    paintTempItemtype(intList) = 1
                    paintTempItempos(intList) = 4
                End If
                For intloop = 1 To 30
                    If paintRoomItem(1, paintPlayer(2), intloop) = 0 Then Exit For
                    If paintItemClose(paintRoomItem(1, paintPlayer(2), intloop)) = 1 Then
                        intList = intList + 1
                        paintTempitem(intList) = paintRoomItem(1, paintPlayer(2), intloop)
                        paintTempItemtype(intList) = 2
                        paintTempItempos(intList) = intloop
                    End If
                Next intloop
                For intloop = 1 To 4
                    If paintRoomExam(1, paintPlayer(2), intloop) = 0 Then Exit For
                    If paintItemClose(paintRoomExam(1, paintPlayer(2), intloop)) = 1 Then
                        intList = intList + 1
                        paintTempitem(intList) = paintRoomExam(1, paintPlayer(2), intloop)
                        paintTempItemtype(intList) = 3
                        paintTempItempos(intList) = intloop
                    End If
                Next intloop
                ' The close list is built in the same order and with the same pos rules as the
                ' open list, so REPLACEDOOR reads both alike.
                For intloop = 20 To 30
                    If paintPlayer(intloop) = 0 Then Exit For
                    If paintItemClose(paintPlayer(intloop)) = 1 Then
                        intList = intList + 1
                        paintTempitem(intList) = paintPlayer(intloop)
                        paintTempItemtype(intList) = 4
                        paintTempItempos(intList) = intloop
                    End If
                Next intloop


                intcount = 0
                frmPick = New frmEntry2()
                frmPick.lblDisplay.Text = "SELECT AN ITEM TO CLOSE..."
                frmPick.btnOK.Text = "OK"
                frmPick.lstItem.Items.Add("0-Do not close anything")
                For intloop = 1 To intList
                    intcount = intcount + 1
                    Select Case paintTempItemtype(intloop)
                        Case 1 'Direction in room
                            'And before outputting names, set direction names
                            If paintTempItempos(intloop) = 1 Then pastrTempItem(intloop) = "North:"
                            If paintTempItempos(intloop) = 2 Then pastrTempItem(intloop) = "South:"
                            If paintTempItempos(intloop) = 3 Then pastrTempItem(intloop) = "East:"
                            If paintTempItempos(intloop) = 4 Then pastrTempItem(intloop) = "West:"

                            pastrTempItem(intloop) += pastrDirection(paintTempitem(intloop))
                            frmPick.lstItem.Items.Add(intcount & "-" & pastrTempItem(intloop))
                        Case 2, 3
                            pastrTempItem(intloop) = pastrItem(paintTempitem(intloop))
                            frmPick.lstItem.Items.Add(intcount & "-" & pastrTempItem(intloop))
                        Case 4
                            pastrTempItem(intloop) = pastrItem(paintTempitem(intloop)) & "(Inventory)"
                            frmPick.lstItem.Items.Add(intcount & "-" & pastrTempItem(intloop))
                    End Select
                Next intloop

                frmPick.Type("Close")
                frmPick.txtDesc.Text = ""
                frmPick.ShowDialog()
            Case 3
        End Select
    End Sub
    Private Sub lstExamine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstExamine.Click
        'goal: process when user makes a selection from the examination options

        'local variables:
        ' non

        If lstExamine.SelectedIndex = -1 Then Exit Sub   'if no selection then exit

        ' The move count goes up on every examine click, even when no puzzle state changes.
        pintMove = pintMove + 1                          'Increment move count

        ' Every puzzle step below compares this text exactly with a fixed item name and compares a
        ' paintRoomExam slot with a stage code. Renaming an item in the examine list stops its
        ' step from firing.
        Dim strItem As String = CStr(lstExamine.Items(lstExamine.SelectedIndex))
        rtxtEvent.Text += "[" & pstrPlayername & " examines " & strItem & "]" & vbNewLine

        ' The list box is 0-based and pastrListExam is 1-based, so the first list row reads
        ' pastrListExam(1).
        rtxtEvent.Text += pastrListExam(lstExamine.SelectedIndex + 1) & vbNewLine
        Select Case paintPlayer(1)
            Case 1
                Select Case paintPlayer(2)
                    ' Room numbers below 2 or above 58 fall here and do nothing.
                    Case Is > 58, Is < 2 'Unused.
                    Case 2 'Bedroom 1
                        If paintRoomExam(1, 2, 1) = 222 Then
                            If strItem = "Dresser" Then
                                'need to update items in list box; open top drawer - item 224
                                paintRoomExam(1, 2, 1) = 223
                                paintRoomExam(1, 2, 3) = 224
                                Call UPDATEEXAMINEBOX()        'update items in list box
                            End If
                        End If
                        'reveal birthday cards
                        If paintRoomExam(1, 2, 2) = 226 Then
                            If strItem = "Birthday cards" Then
                                paintRoomExam(1, 2, 2) = 227
                                Call ADDITEM(12)               'Add item to players inventory
                                paintPlayer(4) += 1
                                Sound.WAV("trippy", 0)
                                Call UPDATEDISPLAY()           'update items in list box
                            End If
                        End If
                        ' The Dresser step above sets slot 3 to 224 in the same click. This check
                        ' does not fire then, because the text "Dresser" is not "Top drawer of
                        ' dresser".
                        If paintRoomExam(1, 2, 3) = 224 Then
                            If strItem = "Top drawer of dresser" Then
                                paintRoomExam(1, 2, 3) = 225
                                Call ADDITEM(9)                'Add item to players inventory
                                paintPlayer(4) += 1
                                Call UPDATEDISPLAY()           'update items in list box
                            End If
                        End If
                    Case 3
                        If paintRoomExam(1, 3, 1) = 258 Then
                            If strItem = "Tables" Then
                                paintRoomExam(1, 3, 1) = 259
                                paintRoomOption(1, 3, 1) = 28  'Allow player to look under bed
                                paintPlayer(4) += 1
                                Call UPDATEDISPLAY()           'update items in list box
                            End If
                        End If
                    Case 8
                        If paintRoomExam(1, 8, 1) = 280 Then
                            If strItem = "Stand" Then
                                paintRoomExam(1, 8, 1) = 281
                                Call ADDITEM(33)               'Add item to players inventory
                                paintPlayer(4) += 1
                                Sound.WAV("found", 0)
                                Call UPDATEDISPLAY()           'update items in list box
                            End If
                        End If
                    Case 9 'Storage. Look on shelves
                        If paintRoomExam(1, 9, 2) = 215 Then
                            If strItem = "Shelves" Then
                                'find switch
                                paintRoomExam(1, 9, 2) = 216
                                Call ADDITEM(5)                'Add item to players inventory
                                paintPlayer(4) += 1
                                Call UPDATEDISPLAY()           'update items in list box
                            End If
                        End If
                    Case 10 'Disco. Look under carpet for key
                        If paintRoomExam(1, 10, 1) = 206 Then
                            If strItem = "Carpet" Then
                                paintRoomExam(1, 10, 1) = 283
                                Call ADDITEM(31)                'Add item to players inventory
                                paintPlayer(4) += 1
                                Sound.WAV("found", 0)
                                Call UPDATEDISPLAY()           'update items in list box
                            End If
                        End If
                    Case 14 'Kitchen. Look in trash for tape
                        If paintRoomExam(1, 14, 1) = 268 Then
                            If strItem = "Trash" Then
                                'find tape
                                paintRoomExam(1, 14, 1) = 269
                                paintPlayer(4) += 1
                                Call ADDITEM(23)                'Add item to players inventory
                                Sound.WAV("found", 0)
                                Call UPDATEDISPLAY()           'update items in list box
                            End If
                        End If
                        ' The Trash stages are checked highest first (268, then 267, then 266) so
                        ' each click moves only one stage. In the reverse order one click would
                        ' run 266 to 267 to 268 to 269 and give the tape at once.
                        If paintRoomExam(1, 14, 1) = 267 Then
                            If strItem = "Trash" Then
                                paintRoomExam(1, 14, 1) = 268
                                Call UPDATEEXAMINEBOX()        'update items in list box
                            End If
                        End If
                        If paintRoomExam(1, 14, 1) = 266 Then
                            If strItem = "Trash" Then
                                paintRoomExam(1, 14, 1) = 267
                                Call UPDATEEXAMINEBOX()        'update items in list box
                            End If
                        End If
                    Case 17 'Storage
                        If paintRoomExam(1, 17, 2) = 212 Then
                            If strItem = "Drawer" Then
                                'find matches
                                paintRoomExam(1, 17, 2) = 213
                                paintPlayer(4) += 1
                                Call ADDITEM(3)                'Add item to players inventory
                                Call UPDATEDISPLAY()           'update items in list box
                            End If
                        End If
                    Case 18 'living room main. Look at standing lamps if dark
                        If paintRoomExam(1, 18, 1) = 203 Then
                            If strItem = "Lamps in living room" Then
                                'find lamp base
                                paintRoomExam(1, 18, 1) = 204
                                Call ADDITEM(1)                'Add item to players inventory
                                Call UPDATEDISPLAY()           'update items in list box
                                paintPlayer(4) += 1
                            End If
                        End If
                    Case 19 'cupboard. Look under junk for matchbox
                        If paintRoomExam(1, 19, 1) = 207 Then
                            If strItem = "Junk" Then
                                'look on ground again to find matchbox
                                paintRoomExam(1, 19, 1) = 208
                                Call ADDITEM(2)                'Add item to players inventory
                                paintPlayer(4) += 1
                                Call UPDATEDISPLAY()           'update items in list box
                            End If
                        End If
                        ' This check runs in the same click that just set 208, so the click that
                        ' finds the matchbox also plays the mouse sound. Later clicks on Junk play
                        ' only the sound.
                        If paintRoomExam(1, 19, 1) = 208 Then
                            If strItem = "Junk" Then
                                Sound.WAV("mouse", 0)
                            End If
                        End If
                    Case 21 'UFO
                        If paintRoomExam(1, 21, 1) = 250 Then
                            If strItem = "Field" Then
                                'look at item to levitate
                                paintRoomExam(1, 21, 1) = 251
                                Call ADDITEM(20)                'Add item to players inventory
                                Sound.WAV("found", 0)
                                Call UPDATEDISPLAY()           'update items in list box
                            End If
                        End If
                        ' The 250 check comes before this one, so the click that moves 249 to 250
                        ' cannot also give item 20. That needs another click on Field.
                        If paintRoomExam(1, 21, 1) = 249 Then
                            If strItem = "Field" Then
                                'Finally see UFO
                                paintRoomExam(1, 21, 1) = 250
                                paintRoomExam(1, 21, 3) = 252 'allow for levitate
                                Call UPDATEEXAMINEBOX()        'update items in list box
                            End If
                        End If
                        If paintRoomExam(1, 21, 2) = 248 Then
                            If strItem = "Saucer-shaped UFO" Then
                                Sound.WAV("ufo", 0)
                            End If
                        End If
                    Case 23
                        If paintRoomExam(1, 23, 2) = 272 Then
                            If strItem = "Beach" Then
                                paintRoomExam(1, 23, 2) = 273
                                Call ADDITEM(25)               'Add item to players inventory
                                Call UPDATEDISPLAY()           'update items in list box
                            End If
                        End If
                    Case 26 'Roof 2. Look to the ground outside
                        If paintRoomExam(1, 26, 1) = 200 Then
                            If strItem = "Road" Then
                                'it's hot here
                                paintRoomExam(1, 26, 1) = 201
                                paintRoomExam(1, 26, 2) = 202
                                Call UPDATEEXAMINEBOX()        'update items in list box
                            End If
                        End If
                    Case 44
                        If paintRoomExam(1, 44, 1) = 232 Then
                            If strItem = "Coffin (opened)" Then
                                paintRoomExam(1, 44, 1) = 233
                                Call ADDITEM(14)               'Add item to players inventory
                                paintPlayer(4) += 1
                                Sound.WAV("drop", 0) 'fell down a crack
                                Call UPDATEDISPLAY()           'update items in list box
                            End If
                        End If
                        If paintRoomExam(1, 44, 3) = 235 Then
                            If strItem = "Gargoyle" Then
                                'need to update picture - start talking
                                paintRoomOption(1, 44, 1) = 7
                                Call UPDATEDISPLAY()           'update items in list box
                            End If
                        End If
                    Case 46
                        If paintRoomExam(1, 46, 1) = 277 Then
                            If strItem = "Sludge" Then
                                'just got homework assignment
                                paintRoomExam(1, 46, 1) = 278   'examine slude
                                paintRoomExam(1, 46, 2) = 279   'view homework
                                Call UPDATEEXAMINEBOX()        'update
                            End If
                        End If
                    Case 47
                        If paintRoomExam(1, 47, 1) = 275 Then
                            If strItem = "Beach" Then
                                'found bucket
                                paintRoomExam(1, 47, 1) = 276   'find bucket
                                Call ADDITEM(26)               'Add item to players inventory
                                paintPlayer(4) += 1
                                Call UPDATEDISPLAY()           'update items in list box
                            End If
                        End If
                    Case 49 'shed. search for tools
                        If paintRoomExam(1, 49, 1) = 239 Then
                            If strItem = "Tools" Then
                                'ground level search for gate key
                                paintRoomExam(1, 49, 1) = 240
                                Call ADDITEM(18)                'Add item to players inventory
                                paintPlayer(4) += 1
                                Call UPDATEDISPLAY()           'update items in list box
                            End If
                        End If
                    Case 51
                        If paintRoomExam(1, 51, 1) = 242 Then
                            If strItem = "Large berry bushes" Then
                                paintRoomExam(1, 51, 1) = 243
                                Call ADDITEM(16)               'Add item to players inventory
                                paintPlayer(4) += 1
                                Sound.WAV("drop", 0)
                                Call UPDATEDISPLAY()           'update items in list box
                            End If
                        End If
                    Case 58 'grass is high
                        If paintRoomExam(1, 58, 1) = 237 Then
                            If strItem = "Leaves" Then
                                paintRoomExam(1, 58, 1) = 238
                                Call ADDITEM(17)               'Add item to players inventory
                                Call UPDATEDISPLAY()           'update items in list box
                            End If
                        End If
                End Select
            Case 2                              'Ship
                Select Case paintPlayer(2)
                Case 2
                End Select
            Case 3                              'Lake Island
        End Select
        ' The 2 below assumes exactly two lines were added above: the "[... examines ...]" header
        ' and the examine text.
        Call SCROLLEVENT()                      'Added to keep track of where the event text scrolled to after added text
        mintEventLine = mintEventLine + 2                       'increment the current event line to account for the added text
    End Sub
    ''' <summary>
    ''' Sets a door's code on both sides, when it is opened or closed: the chosen direction in this
    ''' room and the opposite direction in the neighbouring room. The side is taken from
    ''' paintTempItempos(pintResponse), so this must run after TABULATEITEM has filled the temp list
    ''' and pintResponse holds the player's pick. A pick of 0 ("Do not ...") changes nothing.
    ''' </summary>
    Public Sub REPLACEDOOR(ByVal vintDoortype)
        'goal: replace direction in room and opposite direction with code word because of a door close from user

        Select Case paintTempItempos(pintResponse)
            Case 1
                paintNorth(1, paintPlayer(2)) = vintDoortype
                ' The room to the north is pintNorthval lower and the room to the south is
                ' pintSouthval higher, so these offsets must match the map layout. For example, with
                ' pintNorthval 8, closing north from room 20 sets the south side of room 12.
                paintSouth(1, paintPlayer(2) - pintNorthval) = vintDoortype
            Case 2
                paintSouth(1, paintPlayer(2)) = vintDoortype
                paintNorth(1, paintPlayer(2) + pintSouthval) = vintDoortype
            Case 3
                paintEast(1, paintPlayer(2)) = vintDoortype
                ' East and west neighbours are one room number apart: room 20's east neighbour is
                ' 21 and its west neighbour is 19.
                paintWest(1, paintPlayer(2) + 1) = vintDoortype
            Case 4
                paintWest(1, paintPlayer(2)) = vintDoortype
                paintEast(1, paintPlayer(2) - 1) = vintDoortype
        End Select
    End Sub
    ''' <summary>
    ''' Removes option slot vintOption from the current room and moves later options up one slot, so
    ''' the list stays packed and ends with 0. For example, [7,28,3,0,0] with 2 removed becomes
    ''' [7,3,0,0,0].
    ''' </summary>
    Public Sub REMOVEOPTION(ByVal vintOption As Integer)
        'goal: refers to the user response and takes action according to their chosen option

        'set the drops the room option indicated by the user, saving the remaining options
        Dim intloop As Integer

        ' Slot 5 has no later slot to copy from, so it is only cleared. Values above 5 skip the
        ' shift and also just clear slot 5.
        If vintOption <> 5 Then
            'remove room option
            For intloop = vintOption To 4
                paintRoomOption(paintPlayer(1), paintPlayer(2), intloop) = paintRoomOption(paintPlayer(1), paintPlayer(2), intloop + 1)
            Next intloop
        End If
        paintRoomOption(paintPlayer(1), paintPlayer(2), 5) = 0
    End Sub
    ''' <summary>
    ''' Removes the option whose value is vintOptionID. If that value is not in the room, nothing
    ''' changes.
    ''' </summary>
    Public Sub REMOVEOPTIONID(ByVal vintOptionID As Integer)
        'goal: refers to the user response and takes action according to their chosen option

        'set the drops the room option indicated by the user, saving the remaining options

        'local variables:
        Dim intloop As Integer
        Dim blnFound As Boolean              'used to indicate that option is present
        Dim intSlot As Integer                 'used to indicate the option number

        blnFound = False
        ' The loop does not stop at a match, so if the ID is in more than one slot, only the last
        ' of them is removed.
        For intloop = 1 To 5        'Check to see if it is present
            If paintRoomOption(paintPlayer(1), paintPlayer(2), intloop) = vintOptionID Then
                intSlot = intloop
                blnFound = True
            End If
        Next intloop
        'Added condition so that the ID would be present to remove
        If blnFound Then
            Call REMOVEOPTION(intSlot)
        End If
    End Sub
    ''' <summary>
    ''' Adds an option to the first empty slot of the current room, unless the room already has it.
    ''' If all five slots are full, the option is dropped without notice.
    ''' </summary>
    Public Sub CHKADDOPTION(ByVal vintOption As Integer)
        'goal: pass process option value to add it to current room if it does not exist, find and empty option slot for it

        'local variables:
        Dim intOption As Integer

        ' The result comes back in the shared field pblnOption, not as a return value, so it must
        ' be read right after this call.
        Call CHKOPTIONID(vintOption)     'Check to see if room already has this option
        If Not pblnOption Then             'if not found the current room, see if the room option array is empty
            For intOption = 1 To 5
                ' Options are kept packed by REMOVEOPTION, so the first 0 is the end of the list.
                If paintRoomOption(paintPlayer(1), paintPlayer(2), intOption) = 0 Then
                    'Add room option to the empty portion of the array
                    paintRoomOption(paintPlayer(1), paintPlayer(2), intOption) = vintOption
                    Exit For
                End If
            Next intOption
        End If

    End Sub
    ''' <summary>
    ''' Sets pblnOption to True if any of the current room's five option slots holds vintOptionID.
    ''' Passing 0 returns True whenever the room has an empty slot.
    ''' </summary>
    Public Sub CHKOPTIONID(ByVal vintOptionID As Integer)
        'goal: refers to the user response and takes action according to their chosen option
        'use: Call  CHKOPTIONID(6)
        'args   in: ROOM OPTION ID
        'outargs:   none
        'precon:    Room field populated
        'postcon:   variable identifies whether value is found. True if found
        'called by: PROCESSOPTION, CHKADDOPTION
        'calls : no mods
        'other reminders:  no errors

        'local variables:
        Dim intloop As Integer

        ' Cleared on each call so that an earlier True cannot carry over.
        pblnOption = False
        For intloop = 1 To 5
            If paintRoomOption(paintPlayer(1), paintPlayer(2), intloop) = vintOptionID Then
                pblnOption = True
            End If
        Next intloop
    End Sub
End Class
