' Saves and loads game progress, keeps a ten-entry hall of fame, fills the examine list for the
' current room and routes the five option buttons. Save and high-score data are first built as
' lines in the hidden TextBox1, written to a temporary plain-text file, encrypted by a crypt
' object into the final file, and then the temporary file is deleted. SETHIGHSCORE reorders the
' parallel hall-of-fame arrays in memory and then calls UPDATEHIGHSCORE to persist them. All
' routines share the form-level game arrays indexed by the player's position in paintPlayer(1) and
' paintPlayer(2).
Imports System.IO

Partial Public Class frmMain

#Region "LOADING AND SAVING OF GAME DATA"
    Private Sub btnLoadGame_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadGame.Click
        Dim msgLoad As DialogResult
        msgLoad = MessageBox.Show("Loading Data from existing file?", "Loading previous saved game data", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
        ' Any answer but Yes skips loading entirely, but ENABLEBUTTONS below still runs.
        If msgLoad = DialogResult.Yes Then                                     'only load if user selects YES
            Call LOADGAMEDIALOG()                               'get filename user wants to LOAD
            Dim frm As frmStatus = New frmStatus()
            frm.Show("Setting up standard data")
            ' Standard data is set up before either branch, so a loaded game or a new game starts
            ' from the same base tables.
            Call INITIALDATA()
            frm.Close()
            ' An empty pstrFilename after the dialog is treated as no file chosen, so a new game
            ' is started under a freshly entered name.
            If pstrFilename = "" Then
                Call GETUSERNAME()
                Dim frm2 As frmStatus = New frmStatus
                frm2.Show("Loading New Game Data")
                Call NEWGAME()
                frm2.Close()
            Else
                Call LOADGAME()
            End If
        End If

        Call ENABLEBUTTONS()
    End Sub

    Private Sub btnSaveGame_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveGame.Click
        Dim msgSave As DialogResult
        msgSave = MessageBox.Show("Saving Current Game? (will overwrite any existing file)", "Confirmation Needed...", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
        If msgSave = DialogResult.No Then Exit Sub
        Dim frm As frmStatus = New frmStatus()
        frm.Show("Saving Current Game...")
        TextBox1.Text = ""
        ' The save file is named after the player, so each player name maps to one file that a
        ' later save overwrites.
        Dim strSaveFilename As String = pstrPlayername & ".ADV"
        TextBox1.Text = pstrPlayername & vbCrLf
        ''SAVE PLAYER DATA
        For i = 1 To 30
            TextBox1.Text = TextBox1.Text & i & "," & paintPlayer(i) & vbCrLf
        Next
        'SAVE DATA FOR EACH ROOM
        Dim x As Integer = 1
        Dim y As Integer
        ' Room data is written only for the first index held in paintPlayer(1), over the 144
        ' second-index slots.
        x = paintPlayer(1)
        ' Each slot gives 49 lines, all prefixed "(x,y) #": two descriptions, eight exits, 30
        ' items, 4 examine entries and 5 options. For 144 slots that is 7056 lines.
        For y = 1 To 144
            TextBox1.Text = TextBox1.Text & "(" & x & "," & y & ") #" & paintRoomDesc(x, y) & vbCrLf
            TextBox1.Text = TextBox1.Text & "(" & x & "," & y & ") #" & paintRoomDesc2(x, y) & vbCrLf
            TextBox1.Text = TextBox1.Text & "(" & x & "," & y & ") #" & paintNorth(x, y) & vbCrLf
            TextBox1.Text = TextBox1.Text & "(" & x & "," & y & ") #" & paintSouth(x, y) & vbCrLf
            TextBox1.Text = TextBox1.Text & "(" & x & "," & y & ") #" & paintEast(x, y) & vbCrLf
            TextBox1.Text = TextBox1.Text & "(" & x & "," & y & ") #" & paintWest(x, y) & vbCrLf
            TextBox1.Text = TextBox1.Text & "(" & x & "," & y & ") #" & paintNW(x, y) & vbCrLf
            TextBox1.Text = TextBox1.Text & "(" & x & "," & y & ") #" & paintNE(x, y) & vbCrLf
            TextBox1.Text = TextBox1.Text & "(" & x & "," & y & ") #" & paintSW(x, y) & vbCrLf
            TextBox1.Text = TextBox1.Text & "(" & x & "," & y & ") #" & paintSE(x, y) & vbCrLf
            For i = 1 To 30
                TextBox1.Text = TextBox1.Text & "(" & x & "," & y & ") #" & paintRoomItem(x, y, i) & vbCrLf
            Next
            For i = 1 To 4
                TextBox1.Text = TextBox1.Text & "(" & x & "," & y & ") #" & paintRoomExam(x, y, i) & vbCrLf
            Next
            For i = 1 To 5
                TextBox1.Text = TextBox1.Text & "(" & x & "," & y & ") #" & paintRoomOption(x, y, i) & vbCrLf
            Next
        Next
        'ADD AN INDICATION THAT THIS ROOM'S DATA HAS BEEN VISITED
        For y = 1 To 144
            TextBox1.Text = TextBox1.Text & pablnRoomVisit(y) & vbCrLf
        Next
        'ADD THE SPECIAL ARRAY
        For y = 1 To 50
            TextBox1.Text = TextBox1.Text & paintSpecial(y) & vbCrLf
        Next
        'ADD THE CURRENT MOVE COUNT
        TextBox1.Text = TextBox1.Text & pintMove & vbCrLf
        'add the location type of stuff
        TextBox1.Text = TextBox1.Text & pstrTitle & vbCrLf
        MessageBox.Show("THE CURRENT GAME DATA HAS BEEN SAVED" & vbCrLf & "CLICK OK TO CONTINUE YOUR QUEST...", "SAVING GAME DATA", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Dim encryptme As crypt
        Dim strTempFileName As String = "tmpldds"
        encryptme = New crypt("encrypt")
        encryptme.filetoopen = strTempFileName
        encryptme.filetosave = strSaveFilename
        encryptme.password = "24681357"

        Dim strText As String = TextBox1.Text

        ' The text always holds at least the player name line, so this guard only stops an empty
        ' buffer from being encrypted.
        If strText.Length < 1 Then
            MsgBox("Nothing in hidden textbox to encrypt.")
            Exit Sub
        End If

        ' FileMode.Create truncates any leftover temporary file so stale content from an earlier
        ' save cannot be encrypted.
        Dim fs As New IO.FileStream(strTempFileName, IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.None)
        Dim sw As New IO.StreamWriter(fs)
        sw.WriteLine(strText)
        sw.Close()
        fs.Close()

        ' Encryption reads the temporary file and writes the player's .ADV file, so the
        ' StreamWriter must be closed first to flush the text to disk.
        encryptme.cryptIt()
        frm.Close()

        'Delete temp (decrypted) file so it won't confuse user into thinking it's supposed to be a text file and not binary.
        Try
            Dim fi As New IO.FileInfo(strTempFileName)
            fi.Delete()
        Catch ex As Exception
            MsgBox("ERROR SAVING FILE!")
        End Try
    End Sub

    Sub SETHIGHSCORE()
        'CHECK FOR PLAYER NAME SLOTTED
        Dim intpos As Integer = 0
        Dim intListedPos As Integer = 0
        Dim intPercent As Integer
        ' The percentage is computed as a Double and rounded on assignment to Integer, e.g. 3 of 8
        ' gives 37.5, stored as 38.
        intPercent = (paintPlayer(4) / pintCompletion) * 100
        ' Scanning from 10 up to 1 leaves intListedPos at the highest-ranked slot holding this
        ' name, or 0 if the name is absent.
        For x = 10 To 1 Step -1                         'check for a previous known player
            If pstrPlayername = pastrHOF(x) Then
                intListedPos = x
            End If
        Next
        If intListedPos <> 0 Then                            'PLAYER EXISTS IN LIST ALREADY
            ' A top-ranked player beating their own score is overwritten in place, because no
            ' other entries need to move.
            If intListedPos = 1 AndAlso paintPlayer(3) > paintHOF(1) Then    'ALREADY HIGHEST SCORE - CURRENT GAME IS HIGHEST
                pastrHOF(1) = pstrPlayername            '.
                paintHOF(1) = paintPlayer(3)
                paintHOFM(1) = pintMove
                paintHOFP(1) = intPercent
                Call UPDATEHIGHSCORE()                  'do the file write
                Exit Sub                                'exit
            End If
            If paintPlayer(3) > paintHOF(intListedPos) Then          'PLAYER SCORE HAS INCREASED
                ' Entries below the player's old slot move up one place, removing the old entry.
                ' Slot 10 keeps its value, so it briefly appears twice until the insert below
                ' shifts it down.
                For x = intListedPos To 9
                    pastrHOF(x) = pastrHOF(x + 1)
                    paintHOF(x) = paintHOF(x + 1)
                    paintHOFP(x) = paintHOFP(x + 1)             'move up one place on HOF
                    paintHOFM(x) = paintHOFM(x + 1)
                Next
            Else
                ' A score that has not improved leaves the table and the file unchanged.
                Exit Sub                                        'exit there is no need to update the HOF
            End If
        End If
        'IDENTIFY PLACE TO SLOT IN CURRENT PLAYER DATA
        For x = 10 To 1 Step -1                                     'cycle from bottom up to check in which slot
            If paintPlayer(3) >= paintHOF(x) Then
                intpos = x
            End If
        Next
        If intpos = 0 Then Exit Sub                                 'score too low for the HOF
        ' Shifting runs from the bottom upward so each entry is copied before it is overwritten,
        ' and the entry in slot 10 drops off.
        For x = 10 To intpos + 1 Step -1
            pastrHOF(x) = pastrHOF(x - 1)                           'save each below it to TOP to make way for this player
            paintHOF(x) = paintHOF(x - 1)
            paintHOFP(x) = paintHOFP(x - 1)
            paintHOFM(x) = paintHOFM(x - 1)
        Next
        pastrHOF(intpos) = pstrPlayername                           'slot the current player into the HOF
        paintHOF(intpos) = paintPlayer(3)
        paintHOFP(intpos) = intPercent
        paintHOFM(intpos) = pintMove
        Call UPDATEHIGHSCORE()                                      'do the update
    End Sub
    Sub UPDATEHIGHSCORE()                                           'update the HIGH OF HIGHSCORES
        ' The file holds 41 lines: ten names, then ten scores, ten percentages, ten move counts,
        ' and the title last.
        TextBox1.Text = ""                                          'clear textbox
        Dim fi As FileInfo
        For x = 1 To 10
            TextBox1.Text = TextBox1.Text & pastrHOF(x) & vbCrLf
        Next
        For x = 1 To 10
            TextBox1.Text = TextBox1.Text & paintHOF(x) & vbCrLf
        Next
        For x = 1 To 10
            TextBox1.Text = TextBox1.Text & paintHOFP(x) & vbCrLf
        Next
        For x = 1 To 10
            TextBox1.Text = TextBox1.Text & paintHOFM(x) & vbCrLf
        Next
        TextBox1.Text = TextBox1.Text & pstrTitle & vbCrLf
        Dim encryptme As crypt
        Dim strTempFileName As String = "lddtmps"
        encryptme = New crypt("encrypt")
        encryptme.filetoopen = strTempFileName
        encryptme.filetosave = "HOF.DAT"
        encryptme.password = "24681357"

        Dim strText As String = TextBox1.Text

        If strText.Length < 1 Then
            MsgBox("Nothing in hidden textbox to encrypt.")
            Exit Sub
        End If

        Dim fs As New IO.FileStream(strTempFileName, IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.None)
        Dim sw As New IO.StreamWriter(fs)
        sw.WriteLine(strText)
        sw.Close()
        fs.Close()

        ' crypt reads the temporary plain file and writes the encrypted HOF.DAT, so the writer
        ' above must already be closed.
        encryptme.cryptIt()

        'Delete temp (decrypted) file so it won't confuse user into thinking it's supposed to be a text file and not binary.
        fi = New IO.FileInfo(strTempFileName)
        fi.Delete()
    End Sub

    ''' <summary>
    ''' Writes the same four ten-line blocks as plain text straight to HOF.DAT, with no title line
    ''' and no encryption. Any failure is reported in a message box titled with the path.
    ''' </summary>
    Sub UPDATEHIGHSCORE2()                                      'update the HIGH OF HIGHSCORES
        Dim path As String
        path = "HOF.DAT"
        Try
            ' File.CreateText replaces any existing HOF.DAT rather than appending to it.
            Dim sw As StreamWriter = File.CreateText(path)
            For x = 1 To 10
                sw.WriteLine(pastrHOF(x))
            Next
            For x = 1 To 10
                sw.WriteLine(paintHOF(x))
            Next
            For x = 1 To 10
                sw.WriteLine(paintHOFP(x))
            Next
            For x = 1 To 10
                sw.WriteLine(paintHOFM(x))
            Next
            sw.Close()
        Catch e As Exception
            MessageBox.Show(e.Message, path, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
#End Region

#Region "EXAMINE BOX"
    Sub UPDATEEXAMINEBOX()
        Dim count As Integer
        ' List entries and pastrListExam run in step, so list index i (from 0) matches
        ' pastrListExam(i + 1) and gives the examine text for that row.
        lstExamine.Items.Clear()
        count = 0
        For x = 1 To 4
            ' Zero marks the end of the room's examine entries, so any slots after the first zero
            ' are ignored.
            If paintRoomExam(paintPlayer(1), paintPlayer(2), x) = 0 Then
                Exit For
            End If
            lstExamine.Items.Add(pastrItem(paintRoomExam(paintPlayer(1), paintPlayer(2), x)))
            count = count + 1
            pastrListExam(count) = pastrItemExam(paintRoomExam(paintPlayer(1), paintPlayer(2), x))
        Next
        ' Room items follow the examine entries in the list and also stop at the first empty slot.
        For x = 1 To 30
            If paintRoomItem(paintPlayer(1), paintPlayer(2), x) = 0 Then
                Exit For
            End If
            lstExamine.Items.Add(pastrItem(paintRoomItem(paintPlayer(1), paintPlayer(2), x)))
            count = count + 1
            pastrListExam(count) = pastrItemExam(paintRoomItem(paintPlayer(1), paintPlayer(2), x))
        Next
        ' Only exit values above 1 are listed, and only the four compass directions appear, not
        ' the diagonal exits.
        If paintNorth(paintPlayer(1), paintPlayer(2)) > 1 Then
            lstExamine.Items.Add("North: " & pastrDirection(paintNorth(paintPlayer(1), paintPlayer(2))))
            count = count + 1
            pastrListExam(count) = pastrDirectExam(paintNorth(paintPlayer(1), paintPlayer(2)))
        End If
        If paintSouth(paintPlayer(1), paintPlayer(2)) > 1 Then
            lstExamine.Items.Add("South: " & pastrDirection(paintSouth(paintPlayer(1), paintPlayer(2))))
            count = count + 1
            pastrListExam(count) = pastrDirectExam(paintSouth(paintPlayer(1), paintPlayer(2)))
        End If
        If paintEast(paintPlayer(1), paintPlayer(2)) > 1 Then
            lstExamine.Items.Add("East: " & pastrDirection(paintEast(paintPlayer(1), paintPlayer(2))))
            count = count + 1
            pastrListExam(count) = pastrDirectExam(paintEast(paintPlayer(1), paintPlayer(2)))
        End If
        If paintWest(paintPlayer(1), paintPlayer(2)) > 1 Then
            lstExamine.Items.Add("West: " & pastrDirection(paintWest(paintPlayer(1), paintPlayer(2))))
            count = count + 1
            pastrListExam(count) = pastrDirectExam(paintWest(paintPlayer(1), paintPlayer(2)))
        End If
    End Sub
#End Region

#Region "OPTION BUTTONS TO PROCESS"
    Private Sub btnOpt1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpt1.Click
        ' Each option press counts as a move before the response runs, so pintMove includes the
        ' move being processed.
        pintMove = pintMove + 1
        ' pintOption tells OPTIONRESPONSE which of the room's five options was chosen.
        pintOption = 1
        Call OPTIONRESPONSE()
    End Sub
    Private Sub btnOpt2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpt2.Click
        pintMove = pintMove + 1
        pintOption = 2
        Call OPTIONRESPONSE()
    End Sub
    Private Sub btnOpt3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpt3.Click
        pintMove = pintMove + 1
        pintOption = 3
        Call OPTIONRESPONSE()
    End Sub
    Private Sub btnOpt4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpt4.Click
        pintMove = pintMove + 1
        pintOption = 4
        Call OPTIONRESPONSE()
    End Sub
    Private Sub btnOpt5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpt5.Click
        pintMove = pintMove + 1
        pintOption = 5
        Call OPTIONRESPONSE()
    End Sub
#End Region


End Class
