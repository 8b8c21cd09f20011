''' <summary>
''' Checks the start of play: the first room and inventory after New Game, that closing the window
''' leads through the title back into a fresh game in the same window, and that a game ended by
''' death leaves its buttons usable again after a new start.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub NewGameShowsRoom26WithItem8()
        Using p As New Player
            p.NewGame("Ann")
            Assert.Equal(26, paintPlayer(2))
            Assert.Equal(8, paintPlayer(20))
            Assert.Equal(0, paintPlayer(21))
            ' The label shows the area, then the room.
            Assert.Equal("(1,26)", p.Game.lblRoomId.Text)
            Assert.Equal("Front porch", p.Game.lblDesc.Text)
            Assert.Contains("Qualeza's birthday", p.Game.rtxDesc2.Text)
            Assert.Contains("NORTH  SOUTH  EAST  WEST", p.Game.rtxDesc2.Text)
            Assert.Equal("1-Party invitation", p.Game.LstInventory.Items(0))
            Assert.Equal("Ann", p.Game.lblName.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ClosingTheWindowReturnsToTheTitleAndANewGameKeepsItOpen()
        Using p As New Player
            p.NewGame("First")
            p.Go("W")
            p.AnswerMessage("Yes")
            p.Answer(Of frmTitle)(Sub(t) t.btnNewGame.PerformClick())
            p.Answer(Of frmEntry)(Sub(f)
                                      f.txtEntry.Text = "Second"
                                      f.btnOK.PerformClick()
                                  End Sub)
            ' Closing runs the queued Yes, the title and the name entry. Because New Game was
            ' picked, the same window stays open with its counters reset.
            p.Game.Close()
            Assert.False(p.Game.IsDisposed)
            Assert.True(p.Game.Visible)
            Assert.Equal(26, paintPlayer(2))
            Assert.Equal("Second", p.Game.lblName.Text)
            Assert.Equal(0, pintMove)
        End Using
    End Sub

    <Fact>
    Public Sub ANewGameAfterADeathCanBePlayed()
        Using p As New Player
            p.NewGame("Dead")
            ' Entering room 57 shows a message, so its OK answer is queued before the move north.
            p.MoveTo(57)
            p.AnswerMessage("OK")
            p.Go("N")
            Assert.False(p.Game.btnPick.Enabled)
            p.AnswerMessage("Yes")
            p.Answer(Of frmTitle)(Sub(t) t.btnNewGame.PerformClick())
            p.Answer(Of frmEntry)(Sub(f) f.btnOK.PerformClick())
            p.Game.Close()
            ' A new game must enable again the buttons that the death disabled.
            Assert.True(p.Game.btnPick.Enabled)
            Assert.True(p.Game.btnNorth.Enabled)
            Assert.True(p.Game.btnNW.Enabled)
        End Using
    End Sub

End Class
