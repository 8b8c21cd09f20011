' Handles the Open and Close buttons of the main form by turning a player's choice into changes to
' the shared game arrays and lines appended to the event log. Each handler counts a move and
' checks the current room's four exits, its item and examine slots, and the player's own slots
' against an open or close flag table. It stops early when nothing matches. Otherwise TABULATEITEM
' offers a choice whose result arrives in pintResponse, and a Select Case on the chosen code
' prints text, swaps the code for its partner and plays a sound. Most codes are paired across the
' two handlers, so a code written by one is handled by the other.
Option Strict Off
Option Explicit On

Partial Public Class frmMain

	' ***************************************************************************************************
	' ***
	' ***                           Subroutines for Open/Close Functions
	' ***
	' ***************************************************************************************************
	
	Private Sub btnOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnOpen.Click
		Dim blnDoIt As Boolean
		Dim intCounter As Integer
        Dim intCounter2 As Integer
        Dim intCounter3 As Integer
		Dim blnReplace As Boolean
		
		' Each press costs a move and lowers paintSpecial(1) by one before anything is checked,
		' even when nothing turns out to be openable or the player cancels.
		pintMove = pintMove + 1
		paintSpecial(1) = paintSpecial(1) - 1
		
		blnDoIt = False
		' paintPlayer(2) picks the current room. Each exit code from paintNorth to paintWest is
		' looked up in paintDirectOpen, where 1 marks it openable. One match is enough, because
		' later checks never reset the flag.
		If paintDirectOpen(paintNorth(1, paintPlayer(2))) = 1 Then
			blnDoIt = True
		End If
		If paintDirectOpen(paintSouth(1, paintPlayer(2))) = 1 Then
			blnDoIt = True
		End If
		If paintDirectOpen(paintEast(1, paintPlayer(2))) = 1 Then
			blnDoIt = True
		End If
		If paintDirectOpen(paintWest(1, paintPlayer(2))) = 1 Then
			blnDoIt = True
		End If
		
		' Room item slots are read from 1 upward, and the scan stops at the first 0, so the slots
		' must be packed without gaps. For example, slots holding 202, 210, 0 test only 202 and
		' 210. At most 30 slots are read.
		intCounter = 1
		Do 
			If paintRoomItem(1, paintPlayer(2), intCounter) = 0 Then
				Exit Do
			End If
			If paintItemOpen(paintRoomItem(1, paintPlayer(2), intCounter)) = 1 Then
				blnDoIt = True
			End If
			intCounter = intCounter + 1
		Loop Until intCounter > 30
		
		' The examine slots follow the same rule, but only four are read.
		intCounter2 = 1
		Do 
			If paintRoomExam(1, paintPlayer(2), intCounter2) = 0 Then
				Exit Do
			End If
			If paintItemOpen(paintRoomExam(1, paintPlayer(2), intCounter2)) = 1 Then
				blnDoIt = True
			End If
			intCounter2 = intCounter2 + 1
		Loop Until intCounter2 > 4
		
		' The player's own slots run from index 20 through 30 and also end at the first 0.
		intCounter3 = 20
		Do 
			If paintPlayer(intCounter3) = 0 Then
				Exit Do
			End If
			If paintItemOpen(paintPlayer(intCounter3)) = 1 Then
				blnDoIt = True
			End If
			intCounter3 = intCounter3 + 1
		Loop Until intCounter3 > 30
		
		' With no candidate the choice is never offered, and the move charged above is not given
		' back.
		If Not blnDoIt Then
			rtxtEvent.Text = rtxtEvent.Text & "[Open ...]" & vbCrLf
			rtxtEvent.Text = rtxtEvent.Text & "There is nothing for you to open." & vbCrLf
			SCROLLEVENT()
			Exit Sub
		End If
		
		' TABULATEITEM(1) asks for an openable target. pintResponse then indexes
		' paintTempItemtype, paintTempitem and paintTempItempos, and 0 means the player backed
		' out.
		TABULATEITEM(1)
		If pintResponse = 0 Then
			rtxtEvent.Text = rtxtEvent.Text & "[Open ...]" & vbCrLf
			rtxtEvent.Text = rtxtEvent.Text & "You decided not to open anything at the moment..." & vbCrLf
			SCROLLEVENT()
			Exit Sub
		End If
		
        ' blnReplace chooses the final refresh. Branches that rewrite a code set it so
        ' UPDATEDISPLAY runs, and the others end with SCROLLEVENT.
        blnReplace = False
		' Type 1 entries are exit codes. REPLACEDOOR swaps the chosen code for its partner: for
		' example, 3 becomes 4 here and btnClose_Click turns 4 back into 3. Codes 2 and 7 print a
		' locked message and change nothing.
		If paintTempItemtype(pintResponse) = 1 Then
			Select Case paintTempitem(pintResponse)
				Case 2 ' Closed gate
					rtxtEvent.Text = rtxtEvent.Text & "[Open Gate]" & vbCrLf
					rtxtEvent.Text = rtxtEvent.Text & "It is locked! With your current skill, it is impossible to unlock it without a key." & vbCrLf

				Case 3 ' Open gate
					rtxtEvent.Text = rtxtEvent.Text & "[Open Gate]" & vbCrLf
					rtxtEvent.Text = rtxtEvent.Text & "You gently open the gate." & vbCrLf
					REPLACEDOOR(4)
					blnReplace = True
					Sound.WAV("gateopen", 0)

				Case 5 ' Open door
					rtxtEvent.Text = rtxtEvent.Text & "[Open Door]" & vbCrLf
					rtxtEvent.Text = rtxtEvent.Text & "You gently open the door to the north." & vbCrLf
					REPLACEDOOR(6)
					blnReplace = True
					Sound.WAV("dooropen", 0)

				Case 7 ' Closed bathroom door
					rtxtEvent.Text = rtxtEvent.Text & "[Open Door]" & vbCrLf
					rtxtEvent.Text = rtxtEvent.Text & "The bathroom door is locked!" & vbCrLf
					rtxtEvent.Text = rtxtEvent.Text & "You are reminded of an old rhyme:" & vbCrLf
					rtxtEvent.Text = rtxtEvent.Text & "'How dry I am,'" & vbCrLf
					rtxtEvent.Text = rtxtEvent.Text & "'How wet I'll be'" & vbCrLf
					rtxtEvent.Text = rtxtEvent.Text & "'If I can't find'" & vbCrLf
					rtxtEvent.Text = rtxtEvent.Text & "'The bathroom key'" & vbCrLf

				Case 8 ' Open bathroom door
					rtxtEvent.Text = rtxtEvent.Text & "[Open Door]" & vbCrLf
					rtxtEvent.Text = rtxtEvent.Text & "You gently open the bathroom door." & vbCrLf
					REPLACEDOOR(9)
					blnReplace = True
					Sound.WAV("gateopen", 0)

				Case 11 ' Closed door
					rtxtEvent.Text = rtxtEvent.Text & "[Open Door]" & vbCrLf
					rtxtEvent.Text = rtxtEvent.Text & "You open the door." & vbCrLf
					REPLACEDOOR(10)
					blnReplace = True
					Sound.WAV("gateopen", 0)

				Case 12 ' Open pantry door
					rtxtEvent.Text = rtxtEvent.Text & "[Open Pantry Door]" & vbCrLf
					rtxtEvent.Text = rtxtEvent.Text & "You open the pantry door, the rusty door hinges squeaking in protest." & vbCrLf
					REPLACEDOOR(13)
					blnReplace = True
					Sound.WAV("creak", 0)
			End Select
		End If
		
		If paintTempItemtype(pintResponse) = 2 Then
			
		End If
		
		' Type 3 entries are room objects. paintTempItempos gives the object's slot in a room's
		' examine list, and that slot is overwritten with the object's new code.
		If paintTempItemtype(pintResponse) = 3 Then

			' ***
			' *** Items list
			' ***
			
			Select Case paintTempitem(pintResponse)
				
				' This object, like the stove and the grate below, answers with text only and
				' keeps its code.
				Case 202 ' Roadkill Lizard
					rtxtEvent.Text = rtxtEvent.Text & "[Open up Roadkill Lizard]" & vbCrLf
					rtxtEvent.Text = rtxtEvent.Text & "It has been squashed flat by the car tyre many times, what else do you want to see?" & vbCrLf


				Case 210 ' Stove
					rtxtEvent.Text = rtxtEvent.Text & "[Open Stove]" & vbCrLf
					rtxtEvent.Text = rtxtEvent.Text & "Gas stoves are really dangerous. Better find something else to play with." & vbCrLf
					
				' The drawer in room 17 becomes 212, and btnClose_Click answers 212 with a
				' refusal, so opening it is one-way.
				Case 211 ' Drawer
					rtxtEvent.Text = rtxtEvent.Text & "[Open Drawer]" & vbCrLf
					rtxtEvent.Text = rtxtEvent.Text & "You opened the drawer. The drawer seems to be squeaking in protest." & vbCrLf
					paintRoomExam(1, 17, paintTempItempos(pintResponse)) = 212
					Sound.WAV("coffinopen", 0)
					blnReplace = True
				
				' The coffin in room 44 becomes 232, which the close handler also refuses to
				' revert.
				Case 231 ' Coffin
					rtxtEvent.Text = rtxtEvent.Text & "[Open the Coffin]" & vbCrLf
					rtxtEvent.Text = rtxtEvent.Text & "You open the coffin carefully, in case something leaps out from it..." & vbCrLf
					rtxtEvent.Text = rtxtEvent.Text & "Okay...A rotting corpse is seen inside..." & vbCrLf
					paintRoomExam(1, 44, paintTempItempos(pintResponse)) = 232
					blnReplace = True
					Sound.WAV("coffinopen", 0)
				
				' The crates in room 49 move between 241 and 244 through the two handlers.
				Case 241 ' Crates
					rtxtEvent.Text = rtxtEvent.Text & "[Open the crates]" & vbCrLf
					rtxtEvent.Text = rtxtEvent.Text & "They are empty." & vbCrLf
					paintRoomExam(1, 49, paintTempItempos(pintResponse)) = 244
					blnReplace = True
				
				Case 255 ' Rusty grate
					rtxtEvent.Text = rtxtEvent.Text & "[Open rusty sewer grate]" & vbCrLf
					rtxtEvent.Text = rtxtEvent.Text & "They are too heavy. Perhaps you can use a suitable equipment to lever it up?" & vbCrLf

				' The first opening hands over items 21 and 22 through ADDITEM and leaves code
				' 261. Closing gives 262, and opening 262 only returns it to 261, so the items are
				' handed out once.
				Case 260 ' Cabinet
					rtxtEvent.Text = rtxtEvent.Text & "[Open Cabinet]" & vbCrLf
					rtxtEvent.Text = rtxtEvent.Text & "You open the cabinet, you found a brillo cleaning pads and a comb in it." & vbCrLf
					rtxtEvent.Text = rtxtEvent.Text & "You took it out and place on the sink. The cabinet is now empty." & vbCrLf
					Sound.WAV("dooropen", 0)
					ADDITEM(21)
					ADDITEM(22)
					paintRoomExam(1, 11, paintTempItempos(pintResponse)) = 261
					blnReplace = True

				Case 262 ' Cabinet
					rtxtEvent.Text = rtxtEvent.Text & "[Open Cabinet]" & vbCrLf
					rtxtEvent.Text = rtxtEvent.Text & "You open the cabinet." & vbCrLf
					paintRoomExam(1, 11, paintTempItempos(pintResponse)) = 261
					blnReplace = True

				' CHKINVENTORY(3) reports through pblnItem whether the materials are held.
				' paintSpecial(11) is raised to 1 only when it is 0, so a higher value already
				' stored there is kept.
				Case 279 ' Cookbook
					rtxtEvent.Text = rtxtEvent.Text & "[Open cookbook and read]" & vbCrLf
					rtxtEvent.Text = rtxtEvent.Text & "'To make a homemade atomic weapon, you need only a can opener and a Q-Tip."
					rtxtEvent.Text = rtxtEvent.Text & "Using genius of Einstein, you too can execute revenge on those who had wronged you."
					rtxtEvent.Text = rtxtEvent.Text & "Please note that the author does not accept any responsibility for any damage caused by this or any part of the book.'"
					rtxtEvent.Text = rtxtEvent.Text & "You close the book and ponder for a while...Ok, that sounds evil." & vbCrLf
					CHKINVENTORY(3)
					If pblnItem = True Then
						rtxtEvent.Text = rtxtEvent.Text & "You have the materials needed...So use it now to make an atomic bomb?" & vbCrLf
					Else
						rtxtEvent.Text = rtxtEvent.Text & "Anyway you don't have the materials needed." & vbCrLf
					End If
					If paintSpecial(11) = 0 Then
						paintSpecial(11) = 1
					End If

                ' CHKINVENTORY(6) sets pblnItem, and option 49 is then offered with CHKADDOPTION
                ' or withdrawn with REMOVEOPTIONID to match. The code writes 285 straight into
                ' examine slot 3 of room 17 rather than using paintTempItempos. Because 284 is
                ' left behind, paintPlayer(4) rises only on this first opening, and case 285
                ' repeats the check without the increment.
                Case 284 ' Refrigerator
                    rtxtEvent.Text &= "[Open refrigerator]" & vbCrLf
                    rtxtEvent.Text &= "You saw a ten cans of colas in it. The refrigerator's door closes automatically." & vbCrLf
                    Sound.WAV("dooropen", 0)
                    CHKINVENTORY(6)
                    If pblnItem = True Then
                        CHKADDOPTION(49)
                    Else
                        rtxtEvent.Text &= "Qualeza's birthday would be much better with some colas, but if only you can get something to fill all colas up..." & vbCrLf
                        REMOVEOPTIONID(49)
                    End If
                    paintRoomExam(1, 17, 3) = 285
                    paintPlayer(4) += 1
                    blnReplace = True
                Case 285 ' Refrigerator with stuff
                    rtxtEvent.Text &= "[Open refrigerator]" & vbCrLf
                    rtxtEvent.Text &= "You saw ten cans of colas in it. The refrigerator's door closes automatically." & vbCrLf
                    Sound.WAV("dooropen", 0)
                    CHKINVENTORY(6)
                    If pblnItem = True Then
                        CHKADDOPTION(49)
                    Else
                        rtxtEvent.Text &= "Qualeza's birthday would be much better with some colas, but if only you can get something to fill all colas up..." & vbCrLf
                        REMOVEOPTIONID(49)
                    End If
                    blnReplace = True
                ' Code 286 only prints and plays a sound, so blnReplace stays False and the log is
                ' just scrolled.
                Case 286 ' Empty Refrigerator
                    rtxtEvent.Text &= "[Open refrigerator]" & vbCrLf
                    rtxtEvent.Text &= "You saw ten empty cans of colas in it and nothing else. The refrigerator's door closes automatically." & vbCrLf
                    Sound.WAV("dooropen", 0)
            End Select
        End If

        If paintTempItemtype(pintResponse) = 4 Then

            ' ***
            ' *** NPC List
            ' ***

        End If

        If blnReplace = True Then
            UPDATEDISPLAY()
        Else
            SCROLLEVENT()
        End If

    End Sub

    ''' <summary>
    ''' Mirrors btnOpen_Click, using paintDirectClose and paintItemClose as the flag tables and
    ''' TABULATEITEM(2) for the choice, with the same early exits.
    ''' </summary>
    Private Sub btnClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnClose.Click
        Dim blnDoIt As Boolean
        Dim intCounter As Integer
        Dim intCounter2 As Integer
        Dim intCounter3 As Integer
        Dim blnReplace As Boolean

        ' A move is charged here too before any check, including when nothing can be closed or the
        ' choice is cancelled.
        pintMove = pintMove + 1
        paintSpecial(1) = paintSpecial(1) - 1

        blnDoIt = False
        ' As in the open handler, any exit of the current room flagged 1 in paintDirectClose is
        ' enough to continue.
        If paintDirectClose(paintNorth(1, paintPlayer(2))) = 1 Then
            blnDoIt = True
        End If
        If paintDirectClose(paintSouth(1, paintPlayer(2))) = 1 Then
            blnDoIt = True
        End If
        If paintDirectClose(paintEast(1, paintPlayer(2))) = 1 Then
            blnDoIt = True
        End If
        If paintDirectClose(paintWest(1, paintPlayer(2))) = 1 Then
            blnDoIt = True
        End If

        ' These are the same packed-slot scans as the open handler: room items 1 to 30, examine
        ' slots 1 to 4 and player slots 20 to 30, each stopping at its first 0.
        intCounter = 1
        Do
            If paintRoomItem(1, paintPlayer(2), intCounter) = 0 Then
                Exit Do
            End If
            If paintItemClose(paintRoomItem(1, paintPlayer(2), intCounter)) = 1 Then
                blnDoIt = True
            End If
            intCounter = intCounter + 1
        Loop Until intCounter > 30

        intCounter2 = 1
        Do
            If paintRoomExam(1, paintPlayer(2), intCounter2) = 0 Then
                Exit Do
            End If
            If paintItemClose(paintRoomExam(1, paintPlayer(2), intCounter2)) = 1 Then
                blnDoIt = True
            End If
            intCounter2 = intCounter2 + 1
        Loop Until intCounter2 > 4

        intCounter3 = 20
        Do
            If paintPlayer(intCounter3) = 0 Then
                Exit Do
            End If
            If paintItemClose(paintPlayer(intCounter3)) = 1 Then
                blnDoIt = True
            End If
            intCounter3 = intCounter3 + 1
        Loop Until intCounter3 > 30

        If Not blnDoIt Then
            rtxtEvent.Text &= "[Close ...]" & vbCrLf
            rtxtEvent.Text &= "There is nothing for you to close." & vbCrLf
            SCROLLEVENT()
            Exit Sub
        End If

        ' pintResponse is 0 when the choice was cancelled, and the handler then only logs and
        ' scrolls.
        TABULATEITEM(2)
        If pintResponse = 0 Then
            rtxtEvent.Text &= "[Close ...]" & vbCrLf
            rtxtEvent.Text &= "You decided not to close anything at the moment..." & vbCrLf
            SCROLLEVENT()
            Exit Sub
        End If

        blnReplace = False
        ' Each exit case reverses a swap made by the open handler: 4 to 3, 6 to 5, 10 to 11 and 13
        ' to 12. Each plays a closing sound.
        If paintTempItemtype(pintResponse) = 1 Then
            Select Case paintTempitem(pintResponse)
                Case 4 ' Open gate -> Close gate
                    rtxtEvent.Text &= "[Close Gate]" & vbCrLf
                    rtxtEvent.Text &= "You gently close the gate." & vbCrLf
                    REPLACEDOOR(3)
                    blnReplace = True
                    Sound.WAV("drop", 0)

                Case 6 ' Open door -> close door
                    rtxtEvent.Text &= "[Close Door]" & vbCrLf
                    rtxtEvent.Text &= "You close the door." & vbCrLf
                    REPLACEDOOR(5)
                    blnReplace = True
                    Sound.WAV("doorclose", 0)

                Case 10 ' Open door -> close door
                    rtxtEvent.Text &= "[Close Door]" & vbCrLf
                    rtxtEvent.Text &= "You close the door." & vbCrLf
                    REPLACEDOOR(11)
                    blnReplace = True
                    Sound.WAV("doorclose", 0)

                Case 13 ' Open pantry door -> close pantry door
                    rtxtEvent.Text &= "[Close Pantry Door]" & vbCrLf
                    rtxtEvent.Text &= "You close the pantry door, the rusty door hinges squeaking in protest." & vbCrLf
                    REPLACEDOOR(12)
                    blnReplace = True
                    Sound.WAV("doorclose", 0)
            End Select
        End If

        If paintTempItemtype(pintResponse) = 2 Then

        End If

        If paintTempItemtype(pintResponse) = 3 Then

            ' ***
            ' *** Items List
            ' ***

            Select Case paintTempitem(pintResponse)
                ' The drawer, coffin and grate cases print a refusal and leave their code
                ' untouched, so their open state stays as the open handler set it.
                Case 212, 213 ' Close drawer
                    rtxtEvent.Text &= "[Close the drawer]" & vbCrLf
                    rtxtEvent.Text &= "Its stucked! Better leave it, perhaps Qualeza's mother will figure a way to close it..." & vbCrLf

                Case 232, 233 ' Close coffin
                    rtxtEvent.Text &= "[Close the coffin]" & vbCrLf
                    rtxtEvent.Text &= "Opps...Its stucked, you could not close. Even if the corpse does not turn to Dracula, " & _
                        "the smell itself is enough to make you uneasy..." & vbCrLf

                ' The crates and cabinet revert their examine slot, 244 to 241 and 261 to 262, but
                ' leave blnReplace False, so only SCROLLEVENT follows.
                Case 244 ' Close crates
                    rtxtEvent.Text &= "[Close the crates]" & vbCrLf
                    rtxtEvent.Text &= "You close the crates." & vbCrLf
                    paintRoomExam(1, 49, paintTempItempos(pintResponse)) = 241

                Case 256 ' Close rusty sewer grate
                    rtxtEvent.Text &= "[Close the rusty sewer grate]" & vbCrLf
                    rtxtEvent.Text &= "You could not close it, just leave it will do." & vbCrLf

                Case 261 ' Close cabinet
                    rtxtEvent.Text &= "[Close the cabinet]" & vbCrLf
                    rtxtEvent.Text &= "You close the cabinet." & vbCrLf
                    paintRoomExam(1, 11, paintTempItempos(pintResponse)) = 262

            End Select
        End If

        ' Type 4 entries reach no branch, so choosing one ends with SCROLLEVENT and no change.
        If paintTempItemtype(pintResponse) = 4 Then

            ' ***
            ' *** NPC List
            ' ***

        End If

        If blnReplace = True Then
            UPDATEDISPLAY()
        Else
            SCROLLEVENT()
        End If

    End Sub

End Class
