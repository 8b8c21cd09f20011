''' <summary>
''' Drives the save file, the load path and the Hall of Fame through the Player harness. A round
''' trip saves mid-game, changes the state, loads, and checks that the room, doors, room items,
''' counters and inventory list all come back. A second test feeds four unusable save names and
''' expects a fresh game under a new name each time. The last two tests check ranking: an ended game
''' is written to HOF.DAT and read back by the next title screen, and SETHIGHSCORE moves a listed
''' name only for a higher score. Each modal answer is queued before the click that opens its
''' window, because the harness timer uses up answers in order.
''' </summary>
Public Class SaveLoadTests

    <Fact>
    Public Sub SaveThenLoadRestoresTheGame()
        Using p As New Player
            p.NewGame("Saver")
            p.OpenThing("North:Closed door")
            p.Game.btnNorth.PerformClick()
            p.Examine("Lamps in living room")
            p.Pick("Lampshade")
            ' These two answers are used by the save click that follows, which asks Yes and then
            ' shows an OK message.
            p.AnswerMessage("Yes")
            p.AnswerMessage("OK")
            p.Game.btnSaveGame.PerformClick()
            ' Clone takes a copy of the Integer array, so later moves cannot change the snapshot.
            Dim saved = paintPlayer.Clone(), moves = pintMove, special1 = paintSpecial(1)

            p.Game.btnSouth.PerformClick()
            p.Choose("Lampshade")
            p.Game.btnDrop.PerformClick()
            ' Dropping the lampshade must change the state; otherwise the later equality would not
            ' prove that the load restored anything.
            Assert.NotEqual(saved, paintPlayer)

            pstrFilename = IO.Path.GetFullPath("Saver.ADV")
            ' The OK answer is queued before LOADGAME runs, because the message box it shows is
            ' modal and would otherwise block the call.
            p.AnswerMessage("OK")
            p.Game.LOADGAME()
            Assert.Equal(saved, paintPlayer)
            Assert.Equal(18, paintPlayer(2))
            Assert.Equal(1, paintPlayer(21))
            Assert.Equal(moves, pintMove)
            Assert.Equal(special1, paintSpecial(1))
            ' The opened door north of room 26 (code 10) must come back from the save, not just
            ' the player's room.
            Assert.Equal(10, paintNorth(1, 26))
            Assert.Equal(204, paintRoomExam(1, 18, 1))
            ' Slot 1 of room 26 is still empty after the load, even though the drop filled it
            ' after the save.
            Assert.Equal(0, paintRoomItem(1, 26, 1))
            Assert.True(pablnRoomVisit(18))
            Assert.Equal("Living room", p.Game.lblDesc.Text)
            Assert.Equal("2-Lampshade", p.Game.LstInventory.Items(1))
        End Using
    End Sub

    <Fact>
    Public Sub MissingOrBrokenSaveStartsANewGame()
        ' These 13 arbitrary bytes give a file that exists but cannot be read as a save.
        IO.File.WriteAllBytes(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Broken.ADV"), New Byte() {1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13})
        Dim shortText = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Short.txt")
        ' Encrypting with the same crypt class and password gives a file that decrypts but holds
        ' only three lines.
        IO.File.WriteAllText(shortText, "Short" & vbCrLf & "1,1" & vbCrLf & "2,30" & vbCrLf)
        Dim crypter As New crypt("encrypt") With {.filetoopen = shortText, .filetosave = IO.Path.ChangeExtension(shortText, "ADV"), .password = "24681357"}
        crypter.cryptIt()
        ' The four cases are a missing file, an unreadable file, an empty name and a truncated
        ' file. Each must land in the same fresh game.
        For Each name In {"Nobody.ADV", "Broken.ADV", "", "Short.ADV"}
            Using p As New Player
                p.NewGame("Old")
                ' One move west makes the old game differ from a fresh start.
                p.Game.btnWest.PerformClick()
                pstrFilename = If(name = "", "", IO.Path.GetFullPath(name))
                p.AnswerMessage("OK")
                p.Answer(Of frmEntry)(Sub(f)
                                          f.txtEntry.Text = "Fresh"
                                          f.btnOK.PerformClick()
                                      End Sub)
                p.AnswerMessage("OK")
                p.Game.LOADGAME()
                ' Only the truncated file gets a first message captioned "Short"; the other three
                ' get the not-found caption.
                Assert.Equal({If(name = "Short.ADV", "Short", "PREVIOUS SAVED GAME NOT FOUND!"), "LOAD GAME DATA"}, p.Messages)
                Assert.Equal(26, paintPlayer(2))
                Assert.Equal(8, paintPlayer(20))
                Assert.Equal("Fresh", p.Game.lblName.Text)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub EndGameRanksTheScoreAndTheNextTitleListsIt()
        ' Deleting HOF.DAT and clearing memory leaves "Champion" as the only entry above the new
        ' score.
        IO.File.Delete(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "HOF.DAT"))
        Player.ForgetHallOfFame()
        pastrHOF(1) = "Champion"
        paintHOF(1) = 500
        Using p As New Player
            p.NewGame("Ranker")
            p.Game.btnWest.PerformClick()
            p.AnswerMessage("Yes")
            p.Answer(Of frmTitle)(Sub(t) t.btnNewGame.PerformClick())
            p.Answer(Of frmEntry)(Sub(f) f.btnOK.PerformClick())
            p.Game.btnExit.PerformClick()
        End Using

        ' Memory is cleared again, so the listing can only come from the HOF.DAT that the first
        ' game wrote.
        Player.ForgetHallOfFame()
        Dim listing As String() = Nothing
        Using p As New Player
            p.Answer(Of frmTitle)(Sub(t)
                                      ' The rows are captured inside the answer, while the title
                                      ' window is still open.
                                      listing = t.lstHOF.Items.Cast(Of String).ToArray()
                                      t.btnNewGame.PerformClick()
                                  End Sub)
            p.Answer(Of frmEntry)(Sub(f) f.btnOK.PerformClick())
            p.Start()
        End Using
        Assert.Matches("^ 1\. Champion +500 +0% +0$", listing(0))
        Assert.Matches("^ 2\. Ranker +20 +0% +1$", listing(1))
        Assert.Matches("^ 3\. +0 +0% +0$", listing(2))
    End Sub

    <Fact>
    Public Sub SetHighScoreMovesAListedPlayerUpOnlyForAHigherScore()
        Player.ForgetHallOfFame()
        ' Rows 1 to 5 get the scores 100, 80, 60, 40 and 20, with "Me" at row 4 on 40.
        Dim names = {"", "A", "B", "C", "Me", "D"}
        For x = 1 To 5
            pastrHOF(x) = names(x)
            paintHOF(x) = 120 - x * 20
        Next
        pstrPlayername = "Me"
        Using game As New frmMain
            paintPlayer(3) = 30
            ' Score 30 is below Me's listed 40, so the table stays the same.
            game.SETHIGHSCORE()
            Assert.Equal({Nothing, "A", "B", "C", "Me", "D", Nothing}, pastrHOF.Take(7))
            Assert.Equal(40, paintHOF(4))

            paintPlayer(3) = 90
            ' Score 90 beats 80, so Me goes to row 2, B and C each move down one row, and Me's old
            ' row disappears; D stays fifth on 20.
            game.SETHIGHSCORE()
            Assert.Equal({Nothing, "A", "Me", "B", "C", "D", Nothing}, pastrHOF.Take(7))
            Assert.Equal({0, 100, 90, 80, 60, 20, 0}, paintHOF.Take(7))
        End Using
    End Sub

End Class
