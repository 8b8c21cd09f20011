' Runs the Use command of a text adventure. btnUseItem_Click calls GETRESPONSE(3) to list the
' inventory in a modal dialog, reads the chosen slot number back from pstrResponse, and branches
' on the item id in that slot and on the current room in paintPlayer(2). Each branch changes
' shared game state: the paintSpecial puzzle flags, the room arrays, the paintPlayer(4) tally, the
' inventory slots paintPlayer(20) to paintPlayer(30), or the game-over text and flag. ADDITEM
' drops an item into the current room's first free floor slot. Inventory and floor lists are kept
' packed from slot 1, because GETRESPONSE stops listing at the first empty slot.
Partial Public Class frmMain

#Region "btnUseItem_Click"
    '*****************************************************
    '*	Module: btnUseItem
    '*	Abstract: This module will process whole routine
    '*            of use items in your possession
    '*****************************************************
    Private Sub btnUseItem_Click(ByVal sender As System.Object, _
                                            ByVal e As System.EventArgs) _
                                            Handles btnUseItem.Click


        ' Loop index for the slot compaction that runs after a used item is removed.
        Dim X As Integer
        ' Bracketed action heading. If it is still empty after the Select, no case handled the
        ' item and the generic fallback text is used.
        Dim pstrItemused As String
        Dim pstrItemDesc As String
        Dim pintItemnumber As Integer
        ' When a case sets this, the chosen slot is removed after the Select. Cases that add or
        ' remove items by id leave it False.
        Dim pblnDestroy As Boolean
        Dim pblnItemused As Boolean

        ' The move count goes up before any early return, so a cancelled use and an
        ' empty-inventory use each still cost a move.
        pintMove = pintMove + 1

        '***** If the player poccessed an item *****
        '***** then will call GetReponse to ask   *****
        '***** player to select the item          *****

        If paintPlayer(20) = 0 Then

            ' paintPlayer(20) is inventory slot 1. Removal shifts later items down, so an empty
            ' first slot means nothing is carried at all.
            rtxtEvent.Text += "[Use ...]" & vbNewLine

            rtxtEvent.Text += "You have no item in possesion to use!" & vbNewLine

            ' Only the shared event-line counter changes here; no item or flag is touched on this
            ' path.
            mintEventLine += 1

            Call UPDATEDISPLAY()

            ' Return skips the selection dialog entirely.
            Return

        End If

        ' Type 3 lists inventory slots 1 to 11 below a 0 Cancel entry. The player's choice is read
        ' from pstrResponse once the modal dialog has closed.
        Call GETRESPONSE(3)

        ' The number chosen is a slot index: slot n is stored at paintPlayer(n + 19). For example,
        ' choice 3 reads paintPlayer(22).
        pintItemnumber = CInt(pstrResponse)


        ' Any value outside 0 to 11 is turned into 0, the Cancel choice. This keeps paintPlayer(n
        ' + 19) between 20 and 30 for the real slots.
        If pintItemnumber > 11 Or pintItemnumber < 0 Then

            pintItemnumber = 0

        End If

        ' Cancel and a number beyond the last carried item both end as "use nothing". For example,
        ' choosing 7 while carrying 5 items finds paintPlayer(26) = 0.
        If pintItemnumber = 0 Or _
            paintPlayer(pintItemnumber + 19) = 0 Then

            rtxtEvent.Text += "[Use Nothing]" & vbNewLine

            rtxtEvent.Text += pstrPlayername & _
                              " decided not to use any items." & vbNewLine

            ' The event-line counter goes up once for this notice, the same as in the
            ' empty-inventory case.
            mintEventLine += 1

            Call UPDATEDISPLAY()

            Return

        End If

        '***** Initialise Local Variables *****

        pblnItemused = False
        ' Items are kept by default. Only the branches that consume the item itself set this flag.
        pblnDestroy = False

        pstrItemused = ""
        pstrItemDesc = ""

        '***** If the item number is between 1 and 37 (inclusive) *****
        '***** then will procced to action.                       *****

        Select Case paintPlayer(pintItemnumber + 19)

            ' The Select works on the item id stored in the slot, not on the slot number. Ids with
            ' no case (7, 8, 15, 23, 24, 25, 32 and 34) and the empty case 6 leave pstrItemused
            ' empty and get the "Nothing happened" text below.
            Case 1

                ' The lampshade works in any room. When paintPlayer(2), the current room, is 3,
                ' only the wording changes. Both branches consume it.
                pstrItemused = "[Use lampshade]"

                If paintPlayer(2) = 3 Then

                    pstrItemDesc = "You put the lampshade on your head " & _
                    "and you looked really cool in the party!"

                    pblnDestroy = True
                    Sound.WAV("drop", 0)

                Else

                    pstrItemDesc = "You put the lampshade on your head " & _
                    "and you looked really cool!"

                    pblnDestroy = True
                    Sound.WAV("drop", 0)

                End If

                'For the point of bonus
                If paintSpecial(3) = 2 Then


                    ' paintSpecial(3) records the lampshade bonus. A value of 2 becomes 3 and the
                    ' tally is not touched; any other value becomes 1 and adds one to
                    ' paintPlayer(4). For example, 0 becomes 1 and the tally goes up by one.
                    paintSpecial(3) = 3

                Else

                    paintSpecial(3) = 1
                    paintPlayer(4) = paintPlayer(4) + 1

                End If


            Case 2

                ' CHKINVENTORY(16) sets the shared pblnItem flag, which is read on the next line.
                ' Id 16 is the sturdy branch, handled as its own item in case 16.
                Call CHKINVENTORY(16)

                If pblnItem = True Then

                    pstrItemused = "[Wrap oil rags to branch]"

                    pstrItemDesc = "You wrap the oil rags around the " & _
                                   "sturdy branch that you are holding " & _
                                   "to make a Torch!"

                    ' The rags and the branch are removed by id and torch id 29 is added.
                    ' pblnDestroy is left False because the slot-based removal at the end clears
                    ' only one slot, and the chosen slot may no longer hold the rags after these
                    ' calls.
                    Call REMOVEINVENTORY(2)
                    Call REMOVEINVENTORY(16)
                    Call ADDINVENTORY(29)

                    paintPlayer(4) = paintPlayer(4) + 1

                    Sound.WAV("wrap", 0)

                Else

                    ' Without the branch, the rags only matter in room 18. The fatal check on
                    ' paintSpecial(12) = 1 comes before the warning that sets it to 1. So the
                    ' first use there only warns, and only a second use burns the player.
                    If paintPlayer(2) = 18 And _
                        paintSpecial(12) = 1 Then

                        ' Game-over text goes to the shared pstrGameover. With pblnGameOver set,
                        ' the normal event-log output at the end of the method is skipped.
                        pstrGameover = "[Use oil rags]" & vbNewLine

                        pstrGameover += "You place the oil rags in the " & _
                        "fireplace, in split seconds, the fire spread " & _
                        "and burned up the whole room including yourself."

                        pstrGameover += "The lesson is: Don't play with fire!" & vbNewLine

                        pblnGameOver = True

                    End If

                    If paintPlayer(2) = 18 And _
                       paintSpecial(12) = 0 Then

                        pstrItemused = "[Use oil rags]"

                        pstrItemDesc = "Want to burn the oil rag in fireplace? "

                        pstrItemDesc += "You are going to get yourself burnt!"

                        ' Sets the flag that the fatal check above reads on the next use in this
                        ' room.
                        paintSpecial(12) = 1

                    End If

                End If

            Case 3

                ' In room 46, each use moves paintSpecial(11) forward one stage. The stage-2 check
                ' runs before the stage-1 branch that sets 2, so assembling the device (1 to 2)
                ' and setting it off (at 2) take two separate uses.
                If paintPlayer(2) = 46 Then


                    If paintSpecial(11) = 2 Then

                        pstrGameover = "[Use Fancy can opener]" & vbNewLine

                        pstrGameover += "You set the timer on your " & _
                              "homemade atomic weapon and sit back " & _
                              "to watch the"

                        pstrGameover += "fireworks display.  " & _
                              "You grin in triumph just a millisecond " & _
                              "before you're"

                        pstrGameover += "vaporized into subatomic " & _
                              "particles. Well, you are not sure if " & _
                              "you have made a real atomic bomb but "

                        pstrGameover += "one thing is certain: the explosion " & _
                              "itself is enough to break you into pieces."

                        pblnGameOver = True

                    End If


                    ' Stage 1 assembles the device and stores 2. The stage-2 check above has
                    ' already been skipped for this use, so no explosion follows in the same call.
                    If paintSpecial(11) = 1 Then

                        pstrItemused = "[Use Fancy can opener]"

                        pstrItemDesc = "You spend an hour " & _
                            "aligning the ionization and polarity " & _
                            "of the two components with the guidance " & _
                            "of the cookbook."

                        pstrItemDesc += "After much work, you sit back " & _
                             "and look at your very own atomic weapon " & _
                             "with evident pride."

                        pstrItemDesc += "If you would like to test your " & _
                        "masterpiece, use the can opener again in this place."

                        paintSpecial(11) = 2

                    End If

                End If


                ' At stage 0 only a hint is shown. Nothing in this method moves paintSpecial(11)
                ' away from 0.
                If paintPlayer(2) = 46 And _
                   paintSpecial(11) = 0 Then

                    pstrItemused = "[Use Fancy can opener]"

                    pstrItemDesc = "You are not sure how the fancy can " & _
                                   "opener can be used here."

                    pstrItemDesc += "Unless you are guided..."

                End If

            Case 4

                ' The tissue prints a message in any room and is never consumed.
                pstrItemused = "[Blow nose]"

                pstrItemDesc = "You take out a piece of tissue " & _
                               "and blow your nose."

                pstrItemDesc += "Well, you don't have a cold here," & _
                                " so you don't need to do that."

                Sound.WAV("blownose", 0)

            ' The jar of fruit can be eaten in any room.
            Case 5

                pstrItemused = "[Eat fruits]"

                pstrItemDesc = "You take the crunchy and fresh " & _
                               "fruits from the jar and eat one by one."

                pstrItemDesc += "Wow...You have finished all fruits in it!" & _
                                vbNewLine

                ' Passes the jar's id 5 and the new id 6 to REPLACEINVENTORY. Case 6 below is
                ' empty, so using id 6 afterwards yields only the "Nothing happened" text.
                Call REPLACEINVENTORY(5, 6)

                Sound.WAV("munching", 0)

            ' Case 6 sets nothing, so it falls through to the generic "Nothing happened" handling
            ' after the Select.
            Case 6

            ' Camera ids count down the exposures: case 9 passes (9, 10) to REPLACEINVENTORY, case
            ' 10 passes (10, 11), and case 11 reports no film. Each subject has its own flag,
            ' paintSpecial(10) for room 21 and paintSpecial(13) for room 35, so each photo is
            ' taken once.
            Case 9

                If paintPlayer(2) = 21 And _
                   paintSpecial(10) = 0 Then

                    pstrItemused = "[Use Camera]"

                    pstrItemDesc = "You snap out a crystal clear " & _
                                   "picture of the UFO" & _
                                   ", a living evidence that the truth " & _
                         "is out there. "

                    paintSpecial(10) = 1

                    Call REPLACEINVENTORY(9, 10)

                    Sound.WAV("camera", 0)

                    ' paintPlayer(30) is the eleventh and last slot. If it holds an item the
                    ' inventory is full, so the photo (id 32) goes to the current room's floor
                    ' through ADDITEM instead.
                    If paintPlayer(30) = 0 Then

                        pstrItemDesc += "You pocket the photo."

                        Call ADDINVENTORY(32)

                        paintPlayer(4) = paintPlayer(4) + 1

                    Else

                        pstrItemDesc += "The photo falls on the floor as " & _
                                        "you are holding too many items."

                        ' ADDITEM writes to the first empty floor slot of the current room, so the
                        ' photo shows up in the pick-up list.
                        Call ADDITEM(32)

                        paintPlayer(4) = paintPlayer(4) + 1

                    End If

                End If


                ' Rooms 21 and 35 are exclusive, so at most one of the two photo branches runs on
                ' a use. In any other room the camera gives the "Nothing happened" text and keeps
                ' its exposure.
                If paintPlayer(2) = 35 And _
                   paintSpecial(13) = 0 Then

                    pstrItemused = "[Use Camera]"

                    pstrItemDesc = "You snap out a crystal clear " & _
                                   "picture of the Zombies" & _
                                   ", Qualeza would definitely delight " & _
                                   "to see the living zombies! "

                    paintSpecial(13) = 1

                    Call REPLACEINVENTORY(9, 10)

                    Sound.WAV("camera", 0)

                    If paintPlayer(30) = 0 Then

                        pstrItemDesc += "You pocket the photo."

                        Call ADDINVENTORY(34)

                        paintPlayer(4) = paintPlayer(4) + 1

                    Else

                        pstrItemDesc += "The photo falls on the floor as " & _
                                        "you are holding too many items."

                        Call ADDITEM(34)

                        paintPlayer(4) = paintPlayer(4) + 1

                    End If

                End If

            ' Id 10 is the camera with one exposure left.
            Case 10

                ' The "already taken" checks come before the branches that set the flags to 1. A
                ' photo taken on this use is therefore never followed by the "already taken" text
                ' in the same call.
                If paintPlayer(2) = 21 And _
                    paintSpecial(10) = 1 Then

                    pstrItemused = "[Use Camera]"

                    pstrItemDesc = "You have taken the UFO photo " & _
                                   "before. Better don't waste the one " & _
                                   "exposure left in the camera."

                End If

                If paintPlayer(2) = 35 And _
                    paintSpecial(13) = 1 Then

                    pstrItemused = "[Use Camera]"

                    pstrItemDesc = "You have taken the Zombies photo " & _
                                   "before. Better don't waste the one " & _
                                   "exposure left in the camera."

                End If

                ' Takes the UFO photo if only the zombie photo has been taken so far, then moves
                ' the camera from id 10 to 11.
                If paintPlayer(2) = 21 And _
                    paintSpecial(10) = 0 Then

                    pstrItemused = "[Use Camera]"

                    pstrItemDesc = "You snap out a crystal clear " & _
                                   "picture of the UFO" & _
                                    ", a living evidence that the truth " & _
                                   "is out there. "

                    Sound.WAV("camera", 0)

                    paintSpecial(10) = 1

                    ' After this call, the camera id is 11 and case 11 handles all later uses.
                    Call REPLACEINVENTORY(10, 11)

                    If paintPlayer(30) = 0 Then

                        pstrItemDesc += "You pocket the photo."

                        Call ADDINVENTORY(32)

                    Else

                        ' On the floor path the heading is set again to the same value it already
                        ' holds.
                        pstrItemused = "[Use Camera]"

                        pstrItemDesc += "The photo falls on the floor as " & _
                                        "you are holding too many items."

                        Call ADDITEM(32)

                    End If

                End If


                If paintPlayer(2) = 35 And _
                   paintSpecial(13) = 0 Then

                    pstrItemused = "[Use Camera]"

                    pstrItemDesc = "You snap out a crystal clear " & _
                                   "picture of the Zombies" & _
                                   ", Qualeza would definitely delight " & _
                                   "to see the living zombies! "

                    Sound.WAV("camera", 0)

                    paintSpecial(13) = 1

                    Call REPLACEINVENTORY(10, 11)

                    If paintPlayer(30) = 0 Then

                        pstrItemDesc += "You pocket the photo."

                        Call ADDINVENTORY(34)

                    Else

                        pstrItemDesc += "The photo falls on the floor as " & _
                                        "you are holding too many items."

                        Call ADDITEM(34)

                    End If

                End If

            ' Case 11 fires in every room and never changes any state.
            Case 11

                pstrItemused = "[Use Camera]"
                pstrItemDesc = "Click, nothing happened. " & _
                               "The camera runs out of the film."

                Sound.WAV("clickopt", 0)

            ' The $20 notes only react in rooms 37, 22 and 35. In other rooms nothing matches and
            ' the generic text is used.
            Case 12

                ' Exchange Hockey Mask with $ notes

                If paintPlayer(2) = 37 Then

                    pstrItemused = "[Use $20 notes]"
                    pstrItemDesc = "You hand over your twenty dollar bill" & _
                                   " and take your hockey mask."

                    pstrItemDesc += "This hockey mask is quite weird, " & _
                    "with this on, you can look just like " & _
                                    "'Jason' or a living zombie!"

                    ' The purchase rewrites room 37's first examine entry and first option entry.
                    ' These values stay in the shared room arrays after this call.
                    paintRoomExam(1, 37, 1) = 264
                    paintRoomOption(1, 37, 1) = 38

                    Sound.WAV("buyitem", 0)

                    ' The mask (id 28) goes into the inventory when slot 11 is empty, and
                    ' otherwise onto the current room's floor.
                    If paintPlayer(30) = 0 Then

                        Call ADDINVENTORY(28)

                    Else

                    Call ADDITEM(28)

                    End If

                    paintPlayer(4) = paintPlayer(4) + 1

                    ' The notes are consumed through the slot-based removal at the end of the
                    ' method.
                    pblnDestroy = True

                End If

                ' Rooms 22 and 35 only print text and keep the notes.
                If paintPlayer(2) = 22 Then

                    pstrItemused = "[Use $20 notes]"

                    pstrItemDesc = "You don't find one that you think " & _
                                   "Qualeza would like."
                    pstrItemDesc += "Besides, they are pretty expensive."

                End If


                If paintPlayer(2) = 35 Then

                    pstrItemused = "[Use $20 notes]"

                    pstrItemDesc = "Try to bribe zombies with your $20 notes?"

                    pstrItemDesc += "They are not interested in " & _
                    "your money. They would prefer to eat meat such as you."

                End If

            ' Birdseed is never consumed in any room. Only room 51 can change state.
            Case 13

                If paintPlayer(2) = 21 Then

                    pstrItemused = "[Use birdseeds]"
                    pstrItemDesc = "You plant your birdseeds. You are " & _
                                   "such an eco-freak, always looking out " & _
                                   "for the planet."

                End If

                If paintPlayer(2) = 31 Then

                    pstrItemused = "[Use birdseeds]"
                    pstrItemDesc = "Seagulls don't like birdseeds."

                End If

                If paintPlayer(2) = 34 Then

                    pstrItemused = "[Use birdseeds]"
                    pstrItemDesc = "You sprinkle some birdseeds " & _
                                   "on the ground. " & _
                                   "The pigeons eat it up."

                End If

                If paintPlayer(2) = 35 Then

                    pstrItemused = "[Use birdseeds]"
                    pstrItemDesc = "Try to feed birdseeds to Zombie!? " & _
                                   "Are you kidding? Anyway they are " & _
                                   "not interested in the bird seeds."

                End If

                ' In room 51, paintRoomOption(1, 51, 2) is checked as a bird state: 22 becomes 23
                ' when seed is scattered, and 24 gives a refusal. A value of 23 matches neither
                ' branch, so a second use there falls to the "Nothing happened" text.
                If paintPlayer(2) = 51 And _
                    paintRoomOption(1, 51, 2) = 22 Then


                    pstrItemused = "[Use birdseed]"

                    pstrItemDesc = "You sprinkle some birdseed on the " & _
                                   "ground. The birds eat it..."

                    ' Storing 23 here cannot trigger the refusal branch below, which tests for 24.
                    paintRoomOption(1, 51, 2) = 23


                End If

                If paintPlayer(2) = 51 And _
                    paintRoomOption(1, 51, 2) = 24 Then

                    pstrItemused = "[Use birdseed]"

                    pstrItemDesc = "You sprinkle some birdseed on the " & _
                                   "ground. The birds refuse to eat " & _
                                   "your seeds."

                End If

            ' The femur bone matters in room 53. In room 35 it only prints a message.
            Case 14

                If paintPlayer(2) = 53 Then

                    pstrItemused = "[Toss the Femur Bone]"

                    pstrItemDesc = "You toss the smelly bone into " & _
                                   "the midst of the pack " & _
                                   "of rabid sewer badgers."

                    pstrItemDesc += "They leap hungrily at the " & _
                                   "offered meat, fighting one another. " & _
                                   "In the process, they completely " & _
                                   "ignore you."

                    ' paintSpecial(5) records that the badgers are distracted. The bone is
                    ' consumed, and the tally goes up by one.
                    paintSpecial(5) = 1
                    paintPlayer(4) = paintPlayer(4) + 1
                    Sound.WAV("drop", 0)
                    pblnDestroy = True

                End If

                If paintPlayer(2) = 35 Then

                    pstrItemused = "[Use Femur Bone]"

                    pstrItemDesc = "The femur bone does smell horrible, " & _
                                   "but the zombies are unaffected by " & _
                                   "the smell."

                End If

            ' The branch only hints here. Turning it into a torch happens when the oil rags (case
            ' 2) are used while holding it.
            Case 16

                pstrItemused = "[Use Sturdy branch]"

                pstrItemDesc = "Try to hit something or someone? It is " & _
                               "better to use something to turn this " & _
                               "branch into torch."

            ' The banana slug only works in room 42.
            Case 17

                ' paintSpecial(9) records that the inscription has been read. The "already done"
                ' check runs before the branch that sets it, so the first reading is not followed
                ' by that text.
                If paintPlayer(2) = 42 And _
                    paintSpecial(9) = 1 Then

                    pstrItemused = "[Use banana slug]"

                    pstrItemDesc = "You have already done that."

                End If

                If paintPlayer(2) = 42 And _
                    paintSpecial(9) = 0 Then

                    pstrItemused = "[Use banana slug]"

                    pstrItemDesc = "You smear the banana slug's slime " & _
                                   "all over the faded inscription."
                    pstrItemDesc += "The slime picks up the highlights " & _
                                    "and allows you to read the " & _
                                    "weathered message."

                    pstrItemDesc += "It reads:'This fountain is dry.' " & _
                    "You want to kick someone'sback in wasting your time, " & _
                    "though you decide to take the message calmly."

                    paintSpecial(9) = 1

                End If

            ' The pry bar only works in room 30.
            Case 18

                ' paintRoomOption(1, 30, 1) at 0 means the grate is still shut. Any other value
                ' gives the "already forced" text. This check runs first so that forcing the grate
                ' on this use does not also print it.
                If paintPlayer(2) = 30 And _
                    paintRoomOption(1, 30, 1) <> 0 Then

                    pstrItemused = "[Use Sturdy pry bar]"

                    pstrItemDesc = "The rustry sewer grate already being " & _
                                   "forced open previously."

                End If

                If paintPlayer(2) = 30 And _
                    paintRoomOption(1, 30, 1) = 0 Then

                    pstrItemused = "[Use Sturdy pry bar]"

                    pstrItemDesc = "You use your pry bar to lever the " & _
                                    "rusty sewer grate out from the ground."

                    ' Forcing the grate stores 256 and 27 in room 30's first examine and option
                    ' entries. These nonzero values switch later uses to the "already forced"
                    ' branch.
                    paintRoomExam(1, 30, 1) = 256
                    paintRoomOption(1, 30, 1) = 27

                    paintPlayer(4) = paintPlayer(4) + 1

                    Sound.WAV("iron", 0)


                End If

            ' The raw chicken is fatal in room 35 unless paintSpecial(6), set by wearing the
            ' hockey mask (case 28), is 1.
            Case 19

                ' To distract zombies

                If paintPlayer(2) = 35 And _
                    paintSpecial(6) = 0 Then

                    pstrGameover = "You try to place the chicken in " & _
                                   "one corner to attract the zombies' " & _
                                   "attraction."

                    pstrGameover += "But they recognise that you are " & _
                    "not one of them!"

                    pstrGameover += "They prefer to finish you off before " & _
                                    "checking out the chicken." & vbNewLine

                    pblnGameOver = True

                    ' Exit Sub right after the refresh skips all the bookkeeping below, including
                    ' item removal and the event-log output.
                    Call UPDATEDISPLAY()

                    Exit Sub

                End If

                ' With the mask on, the raw chicken sets no flag. Only the cooked chicken (case
                ' 35) sets paintSpecial(14), which the spade needs.
                If paintPlayer(2) = 35 And _
                    paintSpecial(6) = 1 Then

                    ' With the mask on, the raw chicken moves from the inventory to the room
                    ' floor.
                    pstrItemused = "[Place raw chicken in one corner]"

                    pstrItemDesc = "You slowly place the chicken in " & _
                                   "one corner."

                    pstrItemDesc += "The zombies do not seem to be " & _
                                      "interested in it."

                    pstrItemDesc += "May be you need to cook it first." & _
                                      vbNewLine

                    ' The chicken is moved by id, from the inventory to the current room's floor,
                    ' rather than through pblnDestroy.
                    Call REMOVEINVENTORY(19)
                    Call ADDITEM(19)

                    ' This refresh plus the unconditional one at the end of the method means the
                    ' display updates twice on this path.
                    Call UPDATEDISPLAY()

                End If

            ' The M80 reacts in rooms 21, 35 and 53. Each of those rooms needs the lit torch (id
            ' 30, checked through CHKINVENTORY and pblnItem). Without it the M80 is kept and a
            ' hint is shown.
            Case 20

                ' The heading is set before the torch check, so even the no-torch path counts as
                ' handled.
                If paintPlayer(2) = 21 Then

                    pstrItemused = "[Use M80]"

                    Call CHKINVENTORY(30)

                    If pblnItem = True Then

                        pstrItemDesc = "You light with your torch and " & _
                                       "drop it down to gopher hole. " & _
                                       "Boom! Gopher bits shower " & _
                                       "the field. Cool!"


                        ' The blast in room 21 changes room 21's third examine entry to 253.
                        paintRoomExam(1, 21, 3) = 253

                        pblnDestroy = True

                        Sound.WAV("explode", 0)

                    Else

                        pstrItemDesc = "You need something to light " & _
                                       "the M80."

                    End If

                End If

                ' In room 35 the M80 is used up but changes no flag, so the zombies still block
                ' digging.
                If paintPlayer(2) = 35 Then

                    pstrItemused = "[Use M80]"

                    Call CHKINVENTORY(30)

                    If pblnItem = True Then

                        pstrItemDesc = "You light with your torch and " & _
                                       "toss it to the zombies."

                        pstrItemDesc += "One of the zombie exploded " & _
                                        "into pieces! But there are " & _
                                        "still plenty of zombies around!"

                        ' The M80 is consumed here without changing any other state.
                        pblnDestroy = True

                        Sound.WAV("explode", 0)

                    Else

                        pstrItemDesc = "You need something to " & _
                                       "light the M80."

                    End If

                End If

                ' The badgers are unaffected. The M80 is still consumed, and paintSpecial(5) is
                ' untouched.
                If paintPlayer(2) = 53 Then

                    pstrItemused = "[Use M80]"

                    Call CHKINVENTORY(30)

                    If pblnItem = True Then

                        pstrItemDesc = "You light with your torch and " & _
                                       "toss it to the sewer badgers."

                        pstrItemDesc += "Loud explosion is heard but " & _
                                        "nothing happened to them!!"

                        pblnDestroy = True

                        Sound.WAV("explode", 0)

                    Else

                        pstrItemDesc = "You need something to " & _
                                       "light the M80."

                    End If

                End If


            ' The Brillo pad only works in room 36.
            Case 21

                If paintPlayer(2) = 36 Then

                    pstrItemused = "[Use brillopad]"

                    pstrItemDesc = "You use your Brillo pad to scrub " & _
                                   "away all the crust and grime that " & _
                         "has built up on the tombstone."

                    pstrItemDesc += "You throw the used Brillo pad away."

                    pblnDestroy = True

                    ' Scrubbing sets room 36's first examine entry to 230. The pad is consumed.
                    paintRoomExam(1, 36, 1) = 230

                End If

            ' The comb prints a message in any room and changes no state.
            Case 22

                pstrItemused = "[Use Comb]"

                pstrItemDesc = "You removed several of the worse tangles."

            ' The umbrella only reacts in room 32, and it is never consumed.
            Case 26

                ' paintSpecial(7) records that the jump has been made. The fatal check comes
                ' first, so the successful first jump (0 becomes 1) is not followed by death in
                ' the same call. A second jump is fatal.
                If paintSpecial(7) = 1 And _
                    paintPlayer(2) = 32 Then

                    pstrGameover = "[Use Beach umbrella]"

                    pstrGameover += "You take a wild, flying leap off the " & _
                                    "cliff. You quickly plummet down toward " & _
                                    "the dark, frothing water."

                    pstrGameover += "Not only you dashed to pieces " & _
                    "of hard rocks, but your corpse is then washed out " & _
                                    "to sea and eaten by barracudas."

                    pstrGameover += "Great way to go out with a bang: " & _
                                    "cliff dying, er, diving."

                    pblnGameOver = True

                End If

                If paintSpecial(7) = 0 And _
                    paintPlayer(2) = 32 Then

                    pstrItemused = "[Use Beach umbrella]"

                    pstrItemDesc = "You open your large beach umbrella " & _
                                   "and leap off the cliff."
                    pstrItemDesc += "The wind catches the umbrella and " & _
                                    "you are carried along on the warm " & _
                                    "wind to the island."

                    ' Writing paintPlayer(2) moves the player straight to room 6. No exit array is
                    ' consulted.
                    paintPlayer(2) = 6
                    paintSpecial(7) = 1

                End If

            ' The silver key matters in rooms 10 and 27. In room 27 it only reports the gate
            ' state.
            Case 27

                ' paintEast(1, 10) holds the state of room 10's east door, with 7 meaning locked.
                ' The "already unlocked" check runs first, so unlocking on this use does not also
                ' print it. For example, 7 reaches the second branch, stores 8 and adds one to the
                ' tally.
                If paintPlayer(2) = 10 And _
                    paintEast(1, 10) <> 7 Then

                    pstrItemused = "[Use silver key]"

                    pstrItemDesc = "The door is already unlocked."

                    ' Both branches store 8, so the door ends in the same state whichever branch
                    ' ran. Only a real unlock adds to the tally.
                    paintEast(1, 10) = 8


                End If

                ' This branch is reached only while the door is still at the locked value 7.
                If paintPlayer(2) = 10 And _
                    paintEast(1, 10) = 7 Then


                    pstrItemused = "[Use silver key]"

                    pstrItemDesc = "You unlocked the bathroom door."

                    paintEast(1, 10) = 8

                    paintPlayer(4) = paintPlayer(4) + 1


                    Sound.WAV("unlock", 0)


                End If

                ' paintSouth(1, 27) holds the state of room 27's south gate: 2 is locked to this
                ' key, 3 is unlocked and 4 is open. The silver key changes none of them; the
                ' skeleton key (case 31) moves 2 to 3.
                If paintPlayer(2) = 27 And _
                    paintSouth(1, 27) = 4 Then

                    pstrItemused = "[Use silver key]"

                    pstrItemDesc = "The gate to the south already opened."

                End If

                If paintPlayer(2) = 27 And _
                    paintSouth(1, 27) = 3 Then

                    pstrItemused = "[Use silver key]"

                    pstrItemDesc = "The gate to the south already unlocked. " & _
                                   "This key is not needed here."

                End If

                If paintPlayer(2) = 27 And _
                    paintSouth(1, 27) = 2 Then

                    pstrItemused = "[Use silver key]"

                    pstrItemDesc = "The key does not fit this gate. " & _
                                   "Try some other keys (if nay)."

                End If

            ' Wearing the mask works in any room.
            Case 28

                pstrItemused = "[Wear Hockey mask]"

                pstrItemDesc = "You slip on your hockey mask to which " & _
                               "made you looked weird."
                pblnDestroy = True

                ' paintSpecial(6) = 1 is what the chicken cases (19 and 35) check in room 35. The
                ' mask item itself is consumed by pblnDestroy.
                paintSpecial(6) = 1

                Sound.WAV("drop", 0)

            ' Id 29 is the unlit torch made from the rags and the branch.
            Case 29

                ' The torch is lit only in room 18, where REPLACEINVENTORY is passed 29 and the
                ' lit id 30. In room 19 an unlit torch only gets a hint.
                If paintPlayer(2) = 18 Then

                    pstrItemused = "[Light the torch]"

                    pstrItemDesc = "You light your torch in the fireplace."

                    Call REPLACEINVENTORY(29, 30)
                    paintPlayer(4) = paintPlayer(4) + 1

                    Sound.WAV("torch", 0)

                End If

                If paintPlayer(2) = 19 Then

                    pstrItemused = "[Wave your torch]"

                    pstrItemDesc = "The mouse in the junk are not afraid " & _
                                   "of your torch as it is not lit."

                End If

            ' The lit torch (id 30) is never consumed. What it does depends on the room.
            Case 30

                If paintPlayer(2) = 18 Then

                    pstrItemused = "[Light the torch]"

                    pstrItemDesc = "You light your torch in the fireplace."
                    pstrItemDesc += "Anyway your torch is already " & _
                                    "lit, it makes not much difference."

                End If

                If paintPlayer(2) = 19 Then

                    pstrItemused = "[Use torch]"

                    pstrItemDesc = "You burn the colony of mouse, " & _
                                   "all mouse ran off..." & _
                                   "They are now nowhere to be seen. " & _
                                   "Good job! "

                    pstrItemDesc += "Qualeza's birthday would be " & _
                                    "'mouseless'!"

                    ' Clearing the mice sets room 19's first examine entry to 209 and
                    ' paintSpecial(18) to 1. Nothing here checks that flag first, so repeating it
                    ' adds to the tally again.
                    paintRoomExam(1, 19, 1) = 209

                    paintSpecial(18) = 1


                    paintPlayer(4) = paintPlayer(4) + 1

                    Sound.WAV("mouse", 0)

                End If

                ' To kill the zombies if encountered (not so good idea)

                If paintPlayer(2) = 35 Then


                    ' The torch is fatal in room 35. Unlike cases 19 and 35 there is no Exit Sub,
                    ' so the code after the Select still runs, but pblnGameOver suppresses the
                    ' event-log output.
                    pstrGameover = "[Use torch]" & vbNewLine

                    pstrGameover += "You thrust the torch to " & _
                                   "one of the zombie, the flaming zombie " & _
                                   "chase after you and caught you!"

                    pstrGameover += "The rest of the zombies then spend the " & _
                                    "next couple of hours feasting on you " & _
                                    "(with BBQ flavour)."

                    ' No other state changes on this death. The generic text that the end of the
                    ' method writes into pstrItemDesc is never shown.
                    pblnGameOver = True


                    Sound.WAV("dying", 0)

                End If


                ' Rooms 42, 58 and 51 share the same forest-fire ending.
                If paintPlayer(2) = 42 Or _
                    paintPlayer(2) = 58 Or _
                    paintPlayer(2) = 51 Then

                    pstrGameover = "[Use torch]" & vbNewLine

                    pstrGameover += "You gather some twigs and pine needles " & _
                                    "and light them with your torch."

                    pstrGameover += "The dry tinder quickly catches," & _
                                    "spreads,and begins to burn " & _
                                    "several nearby bushes."

                    pstrGameover += "Opps!The fire quickly spreads from " & _
                                    "there and soon the entire forest " & _
                                    "is ablaze!"

                    pstrGameover += "Unfortunately, you are caught in the " & _
                    "midst of the fire, roasting you clean out of your body."

                    pstrGameover += "Remember boys and girls, don't " & _
                                    "play with fire!"

                    pblnGameOver = True

            End If


            ' The skeleton key matters in rooms 10 and 27.
            Case 31

                ' In room 10 the skeleton key is refused but the unlock sound still plays. The
                ' door state in paintEast is untouched.
                If paintPlayer(2) = 10 Then

                    pstrItemused = "[Unlock the door using the skeleton key]"

                    pstrItemDesc = "This key does not fit this door. " & _
                                    "Try other keys."

                    Sound.WAV("unlock", 0)

                End If

                ' Only state 2 is handled. With the gate at 3 or 4 no branch matches, so the
                ' skeleton key gets the "Nothing happened" text and is kept.
                If paintPlayer(2) = 27 And _
                       paintSouth(1, 27) = 2 Then

                    pstrItemused = "[Unlock the gate using " & _
                                   "the skeleton key]"

                    pstrItemDesc = "You hear a 'click', you managed to " & _
                                   "unlock the gate. But the key break " & _
                                   "into fragments upon unlocking."

                    paintSouth(1, 27) = 3
                    paintPlayer(4) = paintPlayer(4) + 1
                    pblnDestroy = True

                End If

            ' The kaopectate only works in room 62.
            Case 33


                ' In room 62 the bottle sets paintSpecial(16), which case 37 needs before the
                ' teeth can be handed over.
                If paintPlayer(2) = 62 Then

                    pstrItemused = "[Use bottle of kaopectate]"

                    pstrItemDesc = "You hand the bottle of kaopectate " & _
                                   "over to the miserable rhinocerous."

                    pstrItemDesc += "He drinks the entire bottle in one " & _
                                    "gulp then licks his lips."

                    pstrItemDesc += "'Oh yes, that is much better.'" & vbNewLine

                    pstrItemDesc += "'Another favour, please, " & _
                                    "I lose my teeth in the town cemetary."

                    pstrItemDesc += "But I am too afraid to go there as there are many hungry zombies there. Can you help me?'"

                    pblnDestroy = True


                    paintSpecial(16) = 1

                    ' REMOVEOPTION(1) is called before CHKADDOPTION(42), so the room's first
                    ' option is swapped for option 42 after the hand-over.
                    Call REMOVEOPTION(1)
                    Call CHKADDOPTION(42)

                    paintPlayer(4) = paintPlayer(4) + 1


                End If

            ' The cooked chicken mirrors case 19. Without the mask it is fatal in room 35; with
            ' the mask it distracts the zombies.
            Case 35

                ' To distract zombies

                If paintPlayer(2) = 35 And _
                    paintSpecial(6) = 0 Then

                    ' This is the same fatal path as case 19. The refresh and Exit Sub skip
                    ' everything below.
                    pstrGameover = "[Place cooked chicken in one corner]" & _
                                   vbNewLine

                    pstrGameover += "You try to place the cooked chicken " & _
                                    "in one corner to attract the " & _
                                    "zombies' attraction."

                    pstrGameover += "But they recognise that you are " & _
                                    "not one of them!"

                    pstrGameover += "They prefer to finish you off " & _
                                    "before the chicken." & vbNewLine

                    pblnGameOver = True

                    Call UPDATEDISPLAY()

                    Exit Sub

                End If

                ' This is the only branch that sets paintSpecial(14) to 1. The spade in case 36
                ' needs that flag before it can dig.
                If paintPlayer(2) = 35 And _
                      paintSpecial(6) = 1 Then

                    ' Finally, I can distract the zombies
                    pstrItemused = "[Place cooked chicken in one corner]"

                    pstrItemDesc = "You slowly place the chicken in one " & _
                                   "corner."

                    pstrItemDesc += "All zombies moving towards it and start " & _
                                    "chewing the microwave " & _
                                    "chicken chop with tyre thread mark."

                    pstrItemDesc += "In the process, they ignore you " & _
                                    "completely." & vbNewLine

                    ' paintSpecial(14) = 1 lets the spade dig in room 35.
                    paintSpecial(14) = 1

                    pblnDestroy = True

                    Sound.WAV("drop", 0)

                    ' This refresh and the one at the end of the method both run on this path.
                    UPDATEDISPLAY()

                End If

               ' Room 53 only gets a hint, and the chicken is kept.
               If paintPlayer(2) = 53 Then

                    pstrItemused = "[Use cooked chicken]"

                    pstrItemDesc = "The sewer badgers are not interested " & _
                                   "in your cooked chicken meat..."

                    pstrItemDesc += "Perhaps they want something smelly..."

                End If


            ' The spade only does work in room 35.
            Case 36

                ' Digging needs the zombies distracted (paintSpecial(14) = 1). paintSpecial(15)
                ' makes the teeth appear only once: the first dig puts id 37 on the floor, and
                ' later digs find nothing.
                If paintPlayer(2) = 35 And _
                    paintSpecial(14) = 1 Then

                    If paintSpecial(15) = 0 Then

                        pstrItemused = "[Use Spade]"

                        pstrItemDesc = "While the zombies are busy chewing " & _
                                       "the cooked chicken,"

                        pstrItemDesc += "you start digging around the graves " & _
                                        "and found the rhinocerous teeth!"

                        ' The teeth go onto the current room's floor, not into the inventory, so
                        ' they have to be picked up.
                        Call ADDITEM(37)
                        paintSpecial(15) = 1

                        paintPlayer(4) = paintPlayer(4) + 1

                        Sound.WAV("dig", 0)

                    Else

                        pstrItemused = "[Use Spade]"

                        pstrItemDesc = "While the zombies are busy chewing " & _
                                       "the cooked chicken,"

                        pstrItemDesc += "you start digging around the graves " & _
                                        "but found nothing interesting."


                        Sound.WAV("dig", 0)

                    End If

                End If

                ' With paintSpecial(14) still 0, the zombies block digging. This only prints a
                ' message and the spade is kept.
                If paintPlayer(2) = 35 And _
                    paintSpecial(14) = 0 Then

                    pstrItemused = "[Use Spade]"


                    pstrItemDesc = "The nasty zombies are preventing you " & _
                                   "from digging around the graves."

                End If


                ' The empty Then keeps the room-35 messages set above. Every other room gets the
                ' generic spade text.
                If paintPlayer(2) = 35 Then


                Else

                    pstrItemused = "[Use Spade]"

                    pstrItemDesc = "The spade is of no use here."

                End If

            ' The teeth always set a heading, so they never get the "Nothing happened" text,
            ' whatever the room.
            Case 37


                ' The room is not checked here. Only paintSpecial(16), set in case 33, decides
                ' whether the hand-over succeeds.
                pstrItemused = "[Use Rhinocerous teeth]"


                If paintSpecial(16) = 1 Then

                    pstrItemDesc = "The rhinoceous says:'" & _
                    "Thank you very much for your kindness in helping me " & _
                                    "with my constipation problem " & _
                                    "and now you found my beloved teeth!'" & vbNewLine


                    pstrItemDesc += "He looks around of something to give " & _
                                    "you as a token " & _
                                    "of appreciation." & vbNewLine

                    pstrItemDesc += "'All I really have is a package " & _
                                    "of popsicle sticks. " & _
                                    "Would you take these?'" & vbNewLine

                    ' The popsicle sticks (id 24) go into the inventory if slot 11 is free, and
                    ' otherwise onto the current room's floor.
                    If paintPlayer(30) = 0 Then

                        pstrItemDesc += "You gleefully take the " & _
                                        "popsicle sticks " & _
                                        "and put them in your pocket."

                        Call ADDINVENTORY(24)
                        paintPlayer(4) = paintPlayer(4) + 1

                    Else

                        pstrItemDesc += "You are holding too many things. " & _
                                        "The popsicle sticks " & _
                                        "are left on the floor."

                    Call ADDITEM(24)

                    End If

                    ' The teeth are consumed by pblnDestroy, and then the room options are swapped
                    ' to 47 the same way case 33 swapped them to 42.
                    pblnDestroy = True

                    Call REMOVEOPTION(1)
                    Call CHKADDOPTION(47)

                Else

                    pstrItemDesc = "The rhinocerous is not interested " & _
                         "in anything you offered." & vbNewLine


                    pstrItemDesc += "He moaned:'Ooooh...Please help me " & _
                    "with my constipation first...'"

                End If


        End Select

        ' A use counts as handled only if some branch set pstrItemused. A description on its own
        ' is overwritten below.
        If Not (pstrItemused = "") Then pblnItemused = True

        ' For example, using the empty jar (id 6) in any room leaves pstrItemused empty, so this
        ' text replaces whatever pstrItemDesc held.
        If pblnItemused = False Then

            pstrItemDesc = "Nothing happened...It is of " & _
                                "no use here."

        End If

        '***** If Item is not used, then will *****
        '***** use its name as action         *****

        If pstrItemused = "" Then

            ' The fallback heading takes the item's name from pastrItem, which is indexed by item
            ' id, not by slot.
            pstrItemused = "[Use " & _
                            pastrItem(paintPlayer(pintItemnumber + _
                                                  19)) & "]"

        End If

        '***** Remove item if pblnDestroy = true *****

        If pblnDestroy = True Then

            ' The chosen slot is cleared and each later slot is shifted down one, so items stay
            ' packed from slot 1. For example, with 5 items and slot 3 used, slots 4 and 5 move to
            ' 3 and 4, and slots 5 to 10 take the zeros behind them.
            paintPlayer(pintItemnumber + 19) = 0

            ' When slot 11 is used, the loop runs from 11 to 10 and never executes. Clearing
            ' paintPlayer(30) below is then what removes the item.
            For X = pintItemnumber To 10

                paintPlayer(X + 19) = _
                paintPlayer(X + 20)

            Next

            ' Slot 11 has no later slot to copy from, so it is always cleared after a removal.
            ' This frees the space the full-inventory checks test.
            paintPlayer(30) = 0


        End If

    ' After a fatal use nothing is added to the event log here. The death text stays in
    ' pstrGameover.
    If pblnGameOver = False Then

            rtxtEvent.Text += pstrItemused & vbNewLine

            rtxtEvent.Text += pstrItemDesc & vbNewLine

        End If

        ' Every path that reaches the end of the method refreshes the display, including fatal
        ' uses that did not exit early.
        Call UPDATEDISPLAY()

    End Sub

#End Region

#Region "ADDITEM"
    '*****************************************************
    ' Subroutine: ADDITEM()
    ' Parameter In: vintItem as Integer
    ' Function: It will add
    ' item into current location.
    '*****************************************************
    Public Sub ADDITEM(ByVal vintItem As Integer)

        ' Counter walks the 30 floor slots of the current room.
        Dim Counter As Integer
        ' Stays 0 if no floor slot is empty.
        Dim intFreeSlot As Integer = 0

        ' paintPlayer(1) and paintPlayer(2) pick the room's row in paintRoomItem, and Counter
        ' picks the slot within it.
        For Counter = 1 To 30

            If paintRoomItem(paintPlayer(1), _
                             paintPlayer(2), Counter) = 0 Then

                ' The first empty slot is filled. GETRESPONSE(1) stops listing at the first empty
                ' slot, so an item placed after a gap would not be offered.
                intFreeSlot = Counter

                Exit For

            End If

        Next

        ' The item id is written into whatever slot the scan found.
        paintRoomItem(paintPlayer(1), _
                           paintPlayer(2), intFreeSlot) = vintItem

    End Sub
#End Region

#Region "GETRESPONSE"
    '*****************************************************
    ' Subroutine: Getresponse().
    ' Perameter in: vintType as Integer 
    ' Function: Get the Items.
    '*****************************************************
    Public Sub GETRESPONSE(ByVal vintType As Integer)

        ' X numbers the listed entries. Each number is the slot index, so the caller can map the
        ' reply straight back to a slot.
        Dim X As Integer


        ' vintType picks the list: 1 shows the current room's floor, 2 the inventory for dropping,
        ' and 3 the inventory for use. Any other value shows no dialog.
        Select Case vintType

            Case 1

                ' Each case creates and disposes its own dialog. Entry 0 is always Cancel, which
                ' matches the 0 that btnUseItem_Click treats as "use nothing".
                Dim pfrmInput As New frmInput()

                pfrmInput.lblAction.Text = "PICK UP AN ITEM . . ."
                pfrmInput.lblLstdesc.Text = "ITEMS IN THIS PLACE ..."

                ' Add up Cancel 
                pfrmInput.lstItem.Items.Add("0 - Don't pick up " & _
                                           "any item (Cancel)")

                ' List Items on the floor

                For X = 1 To 30


                    ' Listing stops at the first empty floor slot, so it depends on ADDITEM
                    ' keeping floor items packed.
                    If paintRoomItem(paintPlayer(1), _
                        paintPlayer(2), X) = 0 Then

                        Exit For

                    End If

                    pfrmInput.lstItem.Items.Add(X & " - " & _
                                              pastrItem(paintRoomItem _
                                              (paintPlayer(1), _
                                                paintPlayer(2), X)))


                Next

                ' ShowDialog blocks until the form closes, so the caller reads pstrResponse only
                ' after the player has chosen. Dispose then releases the form.
                pfrmInput.ShowDialog()
                pfrmInput.Dispose()

            ' The drop list is built the same way as the use list, with only the labels changed.
            Case 2

                Dim pfrmInput As New frmInput


                pfrmInput.lblAction.Text = "DROP AN ITEM . . ."
                pfrmInput.lblLstdesc.Text = "CURRENT INVENTORY ..."

                ' Add up Cancel 
                pfrmInput.lstItem.Items.Add("0 - Don't drop up " & _
                                           "any item (Cancel)")


                ' Inventory slots 1 to 11 map to paintPlayer(20) to paintPlayer(30).
                For X = 1 To 11

                    ' The loop stops at the first empty slot. This is safe because removal in
                    ' btnUseItem_Click shifts later items down.
                    If paintPlayer(X + 19) = 0 Then Exit For

                    pfrmInput.lstItem.Items.Add(X & " - " & _
                          pastrItem(paintPlayer(X + 19)))

                Next

                pfrmInput.ShowDialog()
                pfrmInput.Dispose()


            ' The use list is built the same way as the drop list, with "USE" labels.
            ' btnUseItem_Click is the caller that passes 3.
            Case 3

                Dim pfrmInput As New frmInput


                pfrmInput.lblAction.Text = "USE AN ITEM . . ."
                pfrmInput.lblLstdesc.Text = "CURRENT INVENTORY ..."

                ' Add up Cancel 
                pfrmInput.lstItem.Items.Add("0 - Don't use " & _
                                            "any item (Cancel)")

                ' List Items carried by player

                For X = 1 To 11

                    ' The listing stops at the first empty slot. For example, with 4 items it
                    ' shows Cancel plus entries 1 to 4.
                    If paintPlayer(X + 19) = 0 Then Exit For

                    pfrmInput.lstItem.Items.Add(X & " - " & _
                          pastrItem(paintPlayer(X + 19)))

                Next

                pfrmInput.ShowDialog()
                pfrmInput.Dispose()


        End Select

    End Sub
#End Region

End Class
