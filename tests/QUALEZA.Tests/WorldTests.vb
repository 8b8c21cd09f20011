''' <summary>
''' Plays single actions against the world data through the Player harness. Each test checks both
''' the shared arrays in modGlobal and the text the main window shows. The actions cover walking and
''' blocked ways, picking up and dropping items, using items, doors opened from either side,
''' examining, special options, a death that ranks the score, and a full route to the party. MoveTo
''' and ADDINVENTORY set up a scene directly instead of walking there.
''' </summary>
Public Class WorldTests

    <Fact>
    Public Sub MoveAndBlockedWay()
        Using p As New Player
            p.NewGame()
            ' West from room 26 is room 25, one less.
            p.Go("W")
            Assert.Equal(25, paintPlayer(2))
            Assert.Equal("Garden", p.Game.lblDesc.Text)
            Assert.Contains("Tester goes West...", p.Game.rtxtEvent.Text)
            p.Go("N")
            Assert.Equal(25, paintPlayer(2))
            ' A blocked way leaves the room unchanged and adds the command echo followed by the
            ' refusal at the end of the log.
            Assert.EndsWith("[Go North]" & vbCrLf & "You cannot go that way!" & vbCrLf, p.Game.rtxtEvent.Text)
        End Using
    End Sub

    <Fact>
    Public Sub PickUpAndDropThroughTheList()
        Using p As New Player
            p.NewGame()
            ' No frmInput answer is queued here, so the pick must report that nothing is there
            ' without opening a list.
            p.Game.btnPick.PerformClick()
            Assert.Contains("There is nothing in this place that can be picked up!!", p.Game.rtxtEvent.Text)

            p.Choose("Party invitation")
            p.Game.btnDrop.PerformClick()
            ' The dropped item's id 8 goes into the first room slot.
            Assert.Equal(8, paintRoomItem(1, 26, 1))
            Assert.Empty(p.Game.LstInventory.Items)
            Assert.Contains("Party invitation", p.Game.lstExamine.Items.Cast(Of String))

            ' No row ends with " - " alone, so none is selected, and OK with no selection counts
            ' as declining.
            p.Choose(Nothing)
            p.Game.btnPick.PerformClick()
            Assert.Contains("You decided not to pick up anything at the moment.", p.Game.rtxtEvent.Text)
            Assert.Equal(8, paintRoomItem(1, 26, 1))

            p.Pick("Party invitation")
            Assert.Equal(8, paintPlayer(20))
            Assert.Equal(0, paintRoomItem(1, 26, 1))
            Assert.Equal("1-Party invitation", p.Game.LstInventory.Items(0))
        End Using
    End Sub

    <Fact>
    Public Sub UsingThePryBarOpensTheSewer()
        Using p As New Player
            p.NewGame()
            ' Item 18 is put straight into the inventory, so the walk to fetch it is skipped.
            p.Game.ADDINVENTORY(18)
            p.MoveTo(30)
            ' The sewer option stays hidden until the pry bar is used.
            Assert.False(p.Game.btnOpt1.Visible)
            p.Use("Sturdy pry bar")
            Assert.Contains("Open sewer", p.Game.lstExamine.Items.Cast(Of String))
            Assert.Equal("Climb down into the sewer", p.Game.lblOpt1.Text)
            Assert.True(p.Game.btnOpt1.Visible)
            ' Opening the sewer earns the first progress point.
            Assert.Equal(1, paintPlayer(4))
            p.TakeOption("Climb down into the sewer")
            Assert.Equal("Sewer", p.Game.lblDesc.Text)
        End Using
    End Sub

    <Fact>
    Public Sub RawChickenAmongTheZombiesWithTheMaskOnIsLeftInACorner()
        Using p As New Player
            p.NewGame()
            p.Game.ADDINVENTORY(19)
            ' Special flag 6 is set directly, so this scene can be reached without playing through
            ' what sets it.
            paintSpecial(6) = 1
            p.MoveTo(35)
            p.Use("Raw chicken")
            Assert.Equal(19, paintRoomItem(1, 35, 1))
            Assert.Contains("[Place raw chicken in one corner]" & vbCrLf & "You slowly place the chicken", p.Game.rtxtEvent.Text)
            ' Only the scene's reply is written, not the generic reply as well.
            Assert.DoesNotContain("Nothing happened", p.Game.rtxtEvent.Text)
        End Using
    End Sub

    <Fact>
    Public Sub OpenedDoorLetsThePlayerThroughAndClosedDoorStopsHim()
        Using p As New Player
            p.NewGame()
            p.Go("N")
            Assert.Equal(26, paintPlayer(2))
            Assert.Contains("You cannot go through the door without first opening it!", p.Game.rtxtEvent.Text)

            p.OpenThing("North:Closed door")
            ' Opening from room 26 also changes the south exit of room 18, the far side of the
            ' same door.
            Assert.Equal(10, paintNorth(1, 26))
            Assert.Equal(10, paintSouth(1, 18))
            p.Go("N")
            Assert.Equal(18, paintPlayer(2))

            p.ChooseToOpenOrClose("South:Open door")
            p.Game.btnClose.PerformClick()
            ' Closing from room 18 sets room 26's north exit back to 11, and the walk south is
            ' then refused.
            Assert.Equal(11, paintNorth(1, 26))
            p.Go("S")
            Assert.Equal(18, paintPlayer(2))
        End Using
    End Sub

    <Fact>
    Public Sub ExaminingTheBirthdayCardsRevealsTheNotes()
        Using p As New Player
            p.NewGame()
            p.MoveTo(2)
            p.Examine("Birthday cards")
            Assert.Contains(pastrItemExam(226), p.Game.rtxtEvent.Text)
            ' Examining the cards puts item 12 into room slot 1 and earns a progress point.
            Assert.Equal(12, paintRoomItem(1, 2, 1))
            Assert.Contains("$20 notes", p.Game.lstExamine.Items.Cast(Of String))
            Assert.Equal(1, paintPlayer(4))
            p.Examine("Birthday cards")
            ' A second examine must not add the notes again in slot 2.
            Assert.Equal(0, paintRoomItem(1, 2, 2))
        End Using
    End Sub

    <Fact>
    Public Sub ExaminingAnItemInTheInventory()
        Using p As New Player
            p.NewGame()
            Player.ClickRow(p.Game.LstInventory, "1-Party invitation")
            ' Clicking an inventory row prints that item's examine text.
            Assert.EndsWith("[Examine Party invitation in Inventory]" & vbCrLf & pastrItemExam(8) & vbCrLf, p.Game.rtxtEvent.Text)
        End Using
    End Sub

    <Fact>
    Public Sub TalkingToTheOldManAnswersDifferentlyTheSecondTime()
        Using p As New Player
            p.NewGame()
            p.MoveTo(34)
            p.TakeOption("Talk to the old man")
            Assert.EndsWith("He ignores you." & vbCrLf, p.Game.rtxtEvent.Text)
            ' After the first talk, the same option carries a new label and gives a different
            ' reply.
            p.TakeOption("Talk to the old man again")
            Assert.Contains("whaps you with his cane", p.Game.rtxtEvent.Text)
        End Using
    End Sub

    <Fact>
    Public Sub WalkingIntoNothingEndsTheGameAndSavesTheScore()
        ' With the table empty, the death's score must land in row 1 and the file must be written.
        IO.File.Delete(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "HOF.DAT"))
        Player.ForgetHallOfFame()
        Using p As New Player
            p.NewGame("Unlucky")
            p.MoveTo(57)
            p.AnswerMessage("OK")
            p.Go("N")
            Assert.Contains("You walk into NOTHING", p.Game.rtxtEvent.Text)
            ' A death disables movement, pick and save.
            Assert.False(p.Game.btnNorth.Enabled)
            Assert.False(p.Game.btnPick.Enabled)
            Assert.False(p.Game.btnSaveGame.Enabled)
            Assert.Equal("Unlucky", pastrHOF(1))
            Assert.Equal(20, paintHOF(1))
            Assert.True(IO.File.Exists("HOF.DAT"))
        End Using
    End Sub

    <Fact>
    Public Sub AFullGameReachesTheParty()
        ' The party text is captured inside the answer, because the completion window closes right
        ' after.
        Dim party As String = Nothing
        Using p As New Player
            p.NewGame()
            p.OpenThing("North:Closed door")
            p.Go("NN")
            p.Examine("Carpet")
            p.Pick("Skeleton key")
            p.Go("N")
            p.Examine("Birthday cards")
            p.Pick("$20 notes")
            p.Go("EES")
            p.Pick("Raw chicken")
            p.Go("EEEEN")
            p.Examine("Stand")
            p.Pick("Bottle of kaopectate")
            p.Go("SWWWWNWWSSW")
            p.TakeOption("Put the chicken in the microwave")
            p.Pick("Cooked chicken")
            p.Go("ESEEE")
            p.OpenThing("South:Closed door")
            p.Go("S")
            p.Use("$20 notes")
            p.Use("Hockey mask")
            p.Go("NWW")
            p.Use("Skeleton key")
            p.OpenThing("South:Closed gate")
            p.Go("SE")
            p.Pick("Spade")
            p.Go("S")
            p.OpenThing("Coffin")
            p.Examine("Coffin (opened)")
            p.Pick("Femur bone")
            p.Go("NW")
            p.Use("Cooked chicken")
            p.Use("Spade")
            p.Pick("Rhinoceros teeth")
            p.Go("NWSSSS")
            p.TakeOption("Climb the rope ladder")
            p.Examine("Tools")
            p.Pick("Sturdy pry bar")
            p.TakeOption("Climb down the rope ladder")
            p.Go("NNNNEEEE")
            p.Use("Sturdy pry bar")
            p.TakeOption("Climb down into the sewer")
            p.Go("S")
            p.Use("Femur bone")
            p.Go("SE")
            p.Use("Bottle of kaopectate")
            p.Use("Rhinoceros teeth")
            p.Go("WNN")
            p.TakeOption("Climb up the rungs")
            p.Go("WWWWN")
            ' The completion window opens during the option click, so its answer must already be
            ' queued.
            p.Answer(Of frmComplete)(Sub(f)
                                         party = f.lblParty.Text
                                         f.btnOK.PerformClick()
                                     End Sub)
            p.TakeOption("Wait for Qualeza's party")
            Assert.True(pblnComplete)
            ' Finishing the game also disables movement.
            Assert.False(p.Game.btnNorth.Enabled)
        End Using
        Assert.Contains("Qualeza comes home", party)
    End Sub

End Class
