' Carries out the player's pick from up to five listed options, and handles the end of a game and
' the closing of the main window. OPTIONRESPONSE echoes the picked label into the event log. It
' then reads an action code from paintRoomOption, using area paintPlayer(1), location
' paintPlayer(2) and the slot pintOption. Each code prints text and may move the player, change
' inventory or flags, or overwrite the stored code so the same slot answers differently next time.
' Game-ending codes only set pstrGameover and pblnGameOver. GAMEOVER appends that text, disables
' play and scores progress from paintPlayer(4) against pintCompletion.
Option Strict Off
Option Explicit On

Partial Public Class frmMain

	Public Sub OPTIONRESPONSE()
		
		' The click sound plays before any check, so it is heard even when the action code turns
		' out to do nothing.
		Sound.WAV("clickopt", 0)
		
		' Slots 1 to 5 map to lblOpt1 to lblOpt5. Any other value echoes nothing, but the action
		' lookup below still runs with it.
		Select Case pintOption
			Case 1
				rtxtEvent.Text &= "[" & lblOpt1.Text & "]" & vbCrLf
			Case 2
				rtxtEvent.Text &= "[" & lblOpt2.Text & "]" & vbCrLf
			Case 3
				rtxtEvent.Text &= "[" & lblOpt3.Text & "]" & vbCrLf
			Case 4
				rtxtEvent.Text &= "[" & lblOpt4.Text & "]" & vbCrLf
			Case 5
				rtxtEvent.Text &= "[" & lblOpt5.Text & "]" & vbCrLf
		End Select
		
		
		
		' Only area 1 has actions. For any other area the routine just advances the event line and
		' redraws.
		Select Case paintPlayer(1)
			Case 1 'The PALACE
				' Many cases write a new code into a fixed location, which turns the option into a
				' chain of responses. For example, at location 34, slot 2 holding code 8 prints
				' that he ignores you and stores 9. The next pick prints the cane hit and stores
				' 10, and after that code 10 repeats its refusal on every pick.
				Select Case paintRoomOption(paintPlayer(1), paintPlayer(2), pintOption)
					Case 1 'FIRE
						rtxtEvent.Text &= "Ouch! That's really hot!" & vbCrLf
						' The location index is hard-coded as 18, so the rewrite only takes effect
						' for the option of that name at location 18. Later picks there fall to
						' code 2.
						paintRoomOption(1, 18, pintOption) = 2
						Sound.WAV("ouch", 0)
					Case 2 'FURNACE
						rtxtEvent.Text &= "Haven't you learnt the lesson that fire is really hot?" & vbCrLf
					Case 3 'BED
						rtxtEvent.Text &= "No way! Qualeza talks all the time about the monsters under his bed!" & vbCrLf
						paintRoomOption(1, 2, pintOption) = 4
					Case 4 'LOOK
						rtxtEvent.Text &= "No. Qualeza tells horror stories about the monsters under there." & vbCrLf
						paintRoomOption(1, 2, pintOption) = 6
					Case 5 'PAT
						rtxtEvent.Text &= "It is already very well arranged. You pat on the bed just in case there is some dust. That is all you can do..." & vbCrLf
					Case 6 'CHECK
						rtxtEvent.Text &= "OK, for the sake of curiosity, you looked under the bed and find nothing interesting..." & vbCrLf
					Case 7 'SLEEP/THINK iN BED
						' This text is only stored here. It reaches the event log when GAMEOVER
						' appends pstrGameover.
						pstrGameover = "Suddenly a breeze blows out of nowhere and extinguishes your torch. The crypt is plunged into darkness." & vbCrLf
						pstrGameover = pstrGameover & "You hear the scraping of stone on stone and it's the gargoyles. Oh, and it only come out when it's dark. You don't live long enough to find out if the gargoyles are nice or not. You guess not." & vbCrLf
						pblnGameOver = True
					Case 8 'TALK OLD MAN
						rtxtEvent.Text &= "He ignores you." & vbCrLf
						paintRoomOption(1, 34, pintOption) = 9
					Case 9 '2nd RESPONSE
						rtxtEvent.Text &= "He looks at you and grunts, whaps you with his cane, and goes back to feeding the birds. Real 'nice' guy. "
						rtxtEvent.Text &= "You stand up before he can hit you again." & vbCrLf
						paintRoomOption(1, 34, pintOption) = 10
					Case 10 'TALK OLD MAN
						rtxtEvent.Text &= "Talk to him and get hit again? No way." & vbCrLf
					Case 11 'SIT DOWN
						rtxtEvent.Text &= "You sit down by the man." & vbCrLf
						' REMOVEOPTION works by slot number. Case 49 uses REMOVEOPTIONID, which
						' removes by action code instead.
						REMOVEOPTION(pintOption)
					Case 12 'HIT OLD MAN
						rtxtEvent.Text &= "Although he may deserve it, you don't. "
						rtxtEvent.Text &= "You were always taught to respect your elders." & vbCrLf
					Case 13 'GRAB BIRD SEED
						' A non-zero paintPlayer(30) is treated as having no room for another
						' item, so the seed is neither added nor removed as an option.
						If paintPlayer(30) <> 0 Then
							rtxtEvent.Text &= "You are holding too many items!" & vbCrLf
						Else
							rtxtEvent.Text &= "You grab a handful of the old man's birdseeds." & vbCrLf
							ADDINVENTORY(13)
							REMOVEOPTION(pintOption)
						End If
					Case 14 'CLIMB ROPE LADDER UP TO TREE HOUSE
						rtxtEvent.Text &= "You climb up the rope ladder and find yourself in a treehouse." & vbCrLf
						' Moving is done only by setting paintPlayer(2). The new location's
						' options show up when UPDATEDISPLAY runs at the end.
						paintPlayer(2) = 49
					Case 15 'TREEHOSE ROPE LADDER REMOVE
						rtxtEvent.Text &= "It is firmly attached to the branch where treehouse is located." & vbCrLf
						paintRoomOption(1, 58, pintOption) = 16
					Case 16 '2nd RESPONSE
						rtxtEvent.Text &= "The ladder needs to stay where it is. Besides your attempt to pull it down is unfruitful." & vbCrLf
					Case 17 'READ COMIC
						rtxtEvent.Text &= "You don't have time to read about Archie and Jughead right now." & vbCrLf
					Case 18 'CLIMB DOWN ROPE LADDER
						rtxtEvent.Text &= "You climb down the rope ladder from the treehouse." & vbCrLf
						paintPlayer(2) = 58
					Case 19 'LEAP FROM TREEHOUSE
						pstrGameover = "You take a deep breath and then leap from the treehouse."
						pstrGameover = pstrGameover & "Upon your great impact on the ground, 'Ouch!' is your only feeling, then you slowly bleed to death on the hard ground..." & vbCrLf
						pstrGameover = pstrGameover & "Don't try to be superman next time!"
						pblnGameOver = True
					Case 20 'EAT BERRIES
						rtxtEvent.Text &= "You eat several of the weird berries and feel slightly dizzy...Doesn't seem like a good stuff to eat..." & vbCrLf
						paintRoomOption(1, 51, pintOption) = 21
						Sound.WAV("trippy", 0)
					Case 21 'EAT BERRIES AGAIN
						pstrGameover = "You feel yourself getting higher and higher..."
						' CHKINVENTORY reports its result through pblnItem, which is read right
						' after the call.
						CHKINVENTORY(30)
						If pblnItem = True Then
							pstrGameover = pstrGameover & "Suddenly, you grab a handful of berries and shove them into your mouth as you find two sticks and begin to start a tiny blaze that spread like wildfire to the surrounding bush."
						Else
							pstrGameover = pstrGameover & "Suddenly, you grab a handful of berries and shove them into your mouth and start dancing..."
						End If
						pstrGameover = pstrGameover & "In another words you are mad!" & vbCrLf
						pblnGameOver = True
					Case 22 'CATCH SPARROW
						rtxtEvent.Text &= "You could not catch them, they are highly alert..." & vbCrLf
					Case 23 'CATCH SPARROW AGAIN
						rtxtEvent.Text &= "You manage to trap a small sparrow on the ground and pluck out its feather one by one...Does that make you feel better now?" & vbCrLf
						paintRoomOption(1, 51, pintOption) = 24
					Case 24 'CATCH SPARROW AGAIN
						rtxtEvent.Text &= "You could not catch them, they are highly alert now, even with any birdseeds." & vbCrLf
					Case 25 'EAT MUSHROOM 1
						rtxtEvent.Text &= "You picked one of the largest spotted mushrooms and consume it. Woow! Dudes, this is trippy!"
						rtxtEvent.Text &= " Whoa. You have never been high before, but hey, it is not too bad."
						rtxtEvent.Text &= "You can think of sounds as being colours, whoa, trippy..." & vbCrLf
						paintRoomOption(1, 59, pintOption) = 26
						Sound.WAV("trippy", 0)
					Case 26 'EAT ANOTHER MUSHROOM
						pstrGameover = "You lay unconscious...The lesson is beware of wild mushrooms!" & vbCrLf
						pblnGameOver = True
					Case 27 'CLIMB UP SEWER COVER
						rtxtEvent.Text &= "You slip down into the sewer below the ground." & vbCrLf
						paintPlayer(2) = 45
					Case 28 'GRAB THE BOOZE
						' The booze is only served while paintSpecial(3) is 1. Setting it to 2
						' afterward means a second pick from another state sends the player
						' outside, to location 4.
						If paintSpecial(3) = 1 Then
							rtxtEvent.Text &= "You grab a can of booze and guzzle it."
							rtxtEvent.Text &= "Your tolerance to alcohol is pretty low, so you immediately want to throw up." & vbCrLf
							rtxtEvent.Text &= "Someone took off your lampshade on the head and leave you the silver key to the bathroom on the table." & vbCrLf
							ADDITEM(27) 'SILVER KEY
							ADDITEM(1) 'REMOVE LAMPSHADE
							paintRoomOption(1, 3, pintOption) = 29
							paintSpecial(3) = 2
							' paintPlayer(4) counts progress steps. GAMEOVER divides it by
							' pintCompletion to give the completion percentage.
							paintPlayer(4) = paintPlayer(4) + 1
							Sound.WAV("Drink", 0)
						Else
							rtxtEvent.Text &= "You does not seem to belong here, someone usher you out of the house...And now you are outside of the house." & vbCrLf
							paintPlayer(2) = 4
						End If
					Case 29 'DRINK THE BOOZE
						rtxtEvent.Text &= "There is no way you are going to do that again!" & vbCrLf
					Case 30 'BRUSH TEETH
						rtxtEvent.Text &= "You scrub away those evil cavities. Now look at those pearly whites!" & vbCrLf
					Case 31 'VOMIT IN TOILET
						rtxtEvent.Text &= "You bend over the toilet and empty your stomach."
						rtxtEvent.Text &= "Mmmm...You are feeling much better now." & vbCrLf
						Sound.WAV("vomit", 0)
						paintRoomOption(1, 11, pintOption) = 32
						' Being sick unlocks the shower and flush options. The CHK prefix suggests
						' that each is only added when not already present.
						CHKADDOPTION(33)
						CHKADDOPTION(36)
					Case 32 ' VOMIT IN TOILET 2
						rtxtEvent.Text &= "You only have so much in your stomach, you know." & vbCrLf
					Case 33 'TAKE A SHOWER
						' The shower only does something while paintSpecial(4) is 1. It clears a
						' worn mask (paintSpecial(6)) and a lampshade state of 1 or 3, and returns
						' each as an item through ADDITEM.
						If paintSpecial(4) = 1 Then
							If paintSpecial(6) = 1 Then
								paintSpecial(6) = 0
								rtxtEvent.Text &= "You took off the hockey mask on you head." & vbCrLf
								ADDITEM(28)
							End If
							If (paintSpecial(3) = 1) Or (paintSpecial(3) = 3) Then
								paintSpecial(3) = 0
								rtxtEvent.Text &= "You took off the cool lampshade on you head." & vbCrLf
								ADDITEM(1)
							End If
							rtxtEvent.Text &= "You take a warm shower washing away any dirt on yourself and change into a new looking clothes." & vbCrLf
							paintSpecial(4) = 0
							paintRoomOption(1, 11, pintOption) = 34
							Sound.WAV("shower", 0)
						Else
							rtxtEvent.Text &= "You are quite clean at this moment, there is no need to take a shower yet." & vbCrLf
						End If
					Case 34 'SHOWER IN TUB
						' Unlike code 33, code 34 takes off the mask and a lampshade state of 1
						' even when paintSpecial(4) shows that no shower is needed. It also never
						' rewrites its own code.
						If paintSpecial(6) = 1 Then
							paintSpecial(6) = 0
							rtxtEvent.Text &= "You took off the hockey mask on you head." & vbCrLf
							ADDITEM(28)
						End If
						If paintSpecial(3) = 1 Then
							paintSpecial(3) = 0
							rtxtEvent.Text &= "You took off the cool lampshade on you head." & vbCrLf
							ADDITEM(1)
						End If
						If paintSpecial(4) = 1 Then
							rtxtEvent.Text &= "You take a warm shower washing away any dirt on yourself and change into a new looking clothes." & vbCrLf
							paintSpecial(4) = 0
						Else
							rtxtEvent.Text &= "Errr...but you are quite clean at this moment, there is no need to take a shower yet." & vbCrLf
						End If
					' Codes 35 and 999 do nothing, apart from the echo, event-line step and redraw
					' shared by every pick.
					Case 35
					Case 36 'FLUSH TOILET
						rtxtEvent.Text &= "You watch in fascination as the water swirls away down the bowl." & vbCrLf
						Sound.WAV("flush", 0)
					Case 37 'STEALING HOCKEY MASK
						pstrGameover = "You slip a hockey mask under your shirt and start to leave the shop."
						pstrGameover = pstrGameover & "You are stopped by a stout clerk, who whips out a gun pointing at you."
						pstrGameover = pstrGameover & "You are going to spend some time in police station and definitely going to miss Qualeza's birthday!" & vbCrLf
						pblnGameOver = True
					Case 38 'STEALING WARMER MOUSE
						pstrGameover = "You slip a something from the rack under your shirt and start to leave the shop."
						pstrGameover = pstrGameover & "You are stopped by a stout clerk, who whips out a gun pointing at you."
						pstrGameover = pstrGameover & "You are going to spend some time in police station and definitely going to miss Qualeza's birthday!" & vbCrLf
						pblnGameOver = True
					Case 39
						rtxtEvent.Text &= "You climb up to the ground above using the rungs." & vbCrLf
						paintPlayer(2) = 30
					Case 40 'TALK TO RHINO (1) (SICK)
						rtxtEvent.Text &= "The rhino moans: 'Oh, my goodness. My stomach. It hurts so badly!'" & vbCrLf
						paintRoomOption(1, 62, pintOption) = 41
					Case 41 '(2) (SICK)
						rtxtEvent.Text &= "'Oh, I was vacationing in Mexico and accidently caught montezuma's revenge."
						rtxtEvent.Text &= "I have got constipation like you would not believe! Oh my aching stomach!'" & vbCrLf
					Case 42 '(3) (CURED)
						rtxtEvent.Text &= "'Oh, thank you, I feel much better now...'" & vbCrLf
						rtxtEvent.Text &= "'Would you be able to help me to find my teeth which I lost?'" & vbCrLf
					Case 43
						'swim in dolphin river
						pstrGameover = "There are schools of barracuda out there!"
						pstrGameover = pstrGameover & "Oh yes, you love to swim with sharks. It's always a blast!" & vbCrLf
						pblnGameOver = True
					Case 44 ''LEAP OFF CLIFF HANG GLIDER
						' With item 26 in inventory the leap moves the player to location 32.
						' Without it, the leap ends the game.
						CHKINVENTORY(26) ' BEACH UMBRELLA
						If pblnItem = True Then
							rtxtEvent.Text &= "You leap off the cliff and are caught up in the winds (with help of large beach umbrella) blowing you back to the mainland. What a cool way to travel!" & vbCrLf
							Sound.WAV("trippy", 0)
							paintPlayer(2) = 32
						Else
							pstrGameover = "You take a wild, flying leap off the cliff. You quickly plummet down toward the dark, frothing water."
							pstrGameover = pstrGameover & "Not only you dashed to pieces of hard rocks, but your corpse is then washed out to sea and eaten by barracudas."
							pstrGameover = pstrGameover & "Great way to go out with a bang: cliff dying, er, diving."
							pblnGameOver = True
						End If
					Case 45 'PUT slug in microwave2
						rtxtEvent.Text &= "You open the microwave and pop in your banana slug."
						rtxtEvent.Text &= "You grin, close the door, and set the microwave to 30 seconds."
						rtxtEvent.Text &= "The slug swells up and explodes, creating a tremendous mess inside the microwave."
						rtxtEvent.Text &= "That's naughty! But it was worth it..." & vbCrLf
						' The slug is taken out of inventory and its option slot is cleared, so
						' this can only happen once.
						REMOVEINVENTORY(17)
						REMOVEOPTION(pintOption)
						Sound.WAV("explode", 0)
					Case 46 'put chicken in microwave
						rtxtEvent.Text &= "You open the microwave and pop in the flatten chicken."
						rtxtEvent.Text &= "Then you close the door, and set the microwave to 60 seconds."
						rtxtEvent.Text &= "You start smelling the smell of cooked chicken."
						rtxtEvent.Text &= "But based on its appearance, you guess only the zombies might like it." & vbCrLf

						
						' The chicken (19) is replaced by item 35 through ADDITEM. This also
						' counts as one progress step.
						REMOVEINVENTORY(19)
						REMOVEOPTION(pintOption)
						ADDITEM(35)
						paintPlayer(4) = paintPlayer(4) + 1
						Sound.WAV("microwave", 0)
					Case 47
						rtxtEvent.Text &= "Thank you for everything! I will never forget your good deeds!" & vbCrLf
					Case 48 'THROW ITEMS STOLEN AT QUALEZA'S HOUSE
					
						
						' Each item counts if it is carried or lying in the room. pblnItem from
						' CHKINVENTORY is overwritten by CHKROOMITEM only when the first check
						' fails. The second item's check starts fresh with its own CHKINVENTORY
						' call.
						CHKINVENTORY(23) 'Booze
						If pblnItem = False Then CHKROOMITEM(23) 'The Booze
						If pblnItem = True Then
							paintSpecial(17) = 1
						End If
						CHKINVENTORY(38) 'warm mouse
						If pblnItem = False Then CHKROOMITEM(38) 'The warm mouse
						If pblnItem = True Then
							paintSpecial(19) = 1
						End If
						' This is the only case that sets pblnComplete. GAMEOVER uses that flag to
						' choose the winning music and the completion dialog instead of the
						' message box.
						pblnGameOver = True
						pblnComplete = True
						pstrGameover = "You sit patiently awaiting in the living room, awaiting Qualeza's birthday party to start..." & vbCrLf

					Case 49 'DUMP OUT COLA (PEPSI TO FREE PEPSI)
						rtxtEvent.Text &= "You fill the the empty jar with cans of cola taken from the refrigerator." & vbCrLf
						' Besides swapping inventory item 6 for 38, this changes an examine entry
						' at location 17.
						paintRoomExam(1, 17, 3) = 286
						REPLACEINVENTORY(6, 38)
						REMOVEOPTIONID(49)
						Sound.WAV("drink", 0)
						paintPlayer(4) = paintPlayer(4) + 1
					Case 999
				End Select
		End Select
		' Every path reaches this step, including game-ending ones. The event line moves by two,
		' for the echoed choice and its response.
		mintEventLine = mintEventLine + 2
		UPDATEDISPLAY()
	End Sub
	
	Private Sub btnMap_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnMap.Click
	End Sub
	
	''' <summary>
	''' Shows the end of a game: music, final text, disabled controls, then the completion
	''' percentage, score and high-score update.
	''' </summary>
	Public Sub GAMEOVER()
		Dim intComplete As Integer
		Dim frmCompleteDialog As frmComplete
		
		If pblnComplete = True Then
			Sound.MIDI("Complete", 0)
		Else
			Sound.MIDI("Gameover", 0)
		End If
		
		With rtxtEvent
			' The final text is appended to the log, not put in place of it, so the player's last
			' actions stay visible above it.
			.Text = .Text & pstrGameover & vbCrLf
			Call SCROLLEVENT()
		End With
		
		' A lost game also gets a message box. A finished game gets the frmComplete dialog after
		' the buttons are disabled.
		If pblnComplete = False Then 
			MsgBox(pstrGameover)
		End If
		
		DISABLEBUTTONS()
		If pblnComplete = True Then
			frmCompleteDialog = New frmComplete
			frmCompleteDialog.ShowDialog()
		End If
		
		' / gives a Double, and CInt rounds it to the nearest whole number (halves go to the even
		' one). For example, 3 steps out of a pintCompletion of 12 gives 25 and shows "25%".
		' pintCompletion must be non-zero, because CInt throws on an infinite or NaN result.
		intComplete = CInt(paintPlayer(4) / pintCompletion * 100)
		lblComplete.Text = intComplete & "%"
		
		lblScore.Text = paintPlayer(3)
		' Here SETHIGHSCORE always runs. The close handler calls it only when the score beats
		' paintHOF(10).
		Call SETHIGHSCORE()
		
	End Sub
	
	
	Private Sub btnSay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnSay.Click
	End Sub
	
	''' <summary>
	''' Closing the window goes back to the title screen. Cancel is set only when a new or loaded
	''' game should keep this form open.
	''' </summary>
	Private Sub frmMain_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
		Dim intQuit As Integer
		Dim titleForm As frmTitle
		Dim statusForm As frmStatus
		
		' Button2 makes No the default, so pressing Enter by mistake keeps the game running.
		intQuit = MessageBox.Show("Quit Existing Game and Return to Title Screen?", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
		If intQuit = DialogResult.No Then
			eventArgs.Cancel = True
			Exit Sub
		End If
		
		' The score has to beat paintHOF(10) before SETHIGHSCORE is called.
		If paintPlayer(3) > paintHOF(10) Then Call SETHIGHSCORE()
		
		' The main form is hidden while the modal title screen runs. pintTitleSelect, read next,
		' holds the title screen's choice.
		Me.Visible = False
		titleForm = New frmTitle
		titleForm.ShowDialog()
		titleForm.Dispose()
		' Choice 1 asks for a name and starts a new game, and 2 loads a game; both keep the window
		' open and enable its buttons again. Choices 3 and 4 change nothing here.
		Select Case pintTitleSelect
			Case 1
				Call GETUSERNAME()
				statusForm = New frmStatus
				' The status window is closed as soon as NEWGAME returns, so it only stays up
				' while the new game data is built.
				statusForm.Show("Setting up New Game Data" & vbCrLf & "Please wait...")
				Call NEWGAME()
				statusForm.Close()
				eventArgs.Cancel = True
				Call ENABLEBUTTONS()
			Case 2
				Call LOADGAMEDIALOG()
				Call LOADGAME()
				eventArgs.Cancel = True
				Call ENABLEBUTTONS()
			' For choices 3 and 4 Cancel stays False, so the close goes ahead after this handler
			' returns.
			Case 3
			Case 4
		End Select

		' Runs for every choice, so the form is shown again even when the close is not cancelled.
		' Focus goes to Label17.
		Me.Visible = True
		Label17.Focus()
	End Sub

End Class
