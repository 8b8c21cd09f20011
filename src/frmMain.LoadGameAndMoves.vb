' Partial class of the main game form that restores a saved game and handles movement, pick-up,
' drop and quitting to the title screen. LOADGAME decrypts the chosen file into a temporary file,
' parses it line by line into the shared game arrays, then redraws the form. Each direction button
' adds to the move count, lowers paintSpecial(1), then calls its direction routine. Each direction
' routine asks VALIDATEDIRECTION about the exit code of the current cell and moves only when that
' leaves pstrDisplay empty. Pick-up and drop move item codes between a room's 30 item slots and
' the player's inventory in paintPlayer(20) to paintPlayer(30), keeping both lists packed toward
' the front.
Partial Public Class frmMain

#Region " LOAD SAVED GAME "
    ''' <summary>
    ''' Rebuilds the whole game state from the file named in pstrFilename. INITIALDATA runs first,
    ''' so any array cell the file does not cover keeps its starting value. If reading fails for any
    ''' reason, the player is asked for a name and a new game is set up instead. The same redraw
    ''' steps follow in both cases.
    ''' </summary>
    Public Sub LOADGAME()
        Dim intHeader As Integer
        Dim uoTextStream As System.IO.StreamReader
        Dim strLine As String
        Dim strTempFilename As String = "tmplddl"
        Dim intPlayerRoom As Integer
        Dim m As Integer
        Dim o As Integer
        pblnGameOver = False
        pblnComplete = False
        Dim frmLoading As New frmStatus
        ' The status form stays open for the whole load and is closed only after the panel images
        ' have been set.
        frmLoading.Show("Restore previously Saved game" & vbCrLf & "Please wait...")
        Call INITIALDATA()
        Dim crypter As New crypt("decrypt")

        'initialize decryption
        crypter.filetoopen = pstrFilename
        ' The crypt object writes its plain-text output to this temporary file in the working
        ' folder, and the parser below reads it back.
        crypter.filetosave = strTempFilename
        crypter.password = "24681357"
        crypter.cryptIt()

        Try
            ' Expected layout is 7282 lines in total: the player name, 30 attribute lines, 49
            ' lines for each of 144 rooms, 144 visit flags, 50 special lines and the move count.
            uoTextStream = System.IO.File.OpenText(strTempFilename)

            'Read playername
            pstrPlayername = uoTextStream.ReadLine

            'Read attributes
            For m = 1 To 30
                ' At end of file ReadLine returns Nothing, so a short file fails here. The general
                ' Catch below takes it and starts a new game instead.
                strLine = uoTextStream.ReadLine
                ' Attribute lines hold a label, a comma and a value, and only the text after the
                ' first comma is kept. For "Score,250", IndexOf gives 5 and Substring(6) gives
                ' "250". If there is no comma, IndexOf gives -1, so Substring(0) passes the whole
                ' line to CInt.
                intHeader = strLine.IndexOf(",")
                paintPlayer(m) = CInt(strLine.Substring(intHeader + 1))
            Next m

            'Read attributes which is dependant on playername
            intPlayerRoom = paintPlayer(1)

            'Read RoomDescription
            For m = 1 To 144
                ' Each room takes 49 "label#value" lines in a fixed order: two description codes,
                ' eight exit codes (N, S, E, W, NW, NE, SW, SE), 30 item slots, 4 examine codes
                ' and 5 option codes. Reordering these reads would shift every later value.
                strLine = uoTextStream.ReadLine
                intHeader = strLine.IndexOf("#")
                paintRoomDesc(intPlayerRoom, m) = CInt(strLine.Substring(intHeader + 1))
                strLine = uoTextStream.ReadLine
                intHeader = strLine.IndexOf("#")
                paintRoomDesc2(intPlayerRoom, m) = CInt(strLine.Substring(intHeader + 1))

                'Read NSEW
                strLine = uoTextStream.ReadLine
                intHeader = strLine.IndexOf("#")
                paintNorth(intPlayerRoom, m) = CInt(strLine.Substring(intHeader + 1))
                strLine = uoTextStream.ReadLine
                intHeader = strLine.IndexOf("#")
                paintSouth(intPlayerRoom, m) = CInt(strLine.Substring(intHeader + 1))
                strLine = uoTextStream.ReadLine
                intHeader = strLine.IndexOf("#")
                paintEast(intPlayerRoom, m) = CInt(strLine.Substring(intHeader + 1))
                strLine = uoTextStream.ReadLine
                intHeader = strLine.IndexOf("#")
                paintWest(intPlayerRoom, m) = CInt(strLine.Substring(intHeader + 1))

                'Read NW NE SW SE
                strLine = uoTextStream.ReadLine
                intHeader = strLine.IndexOf("#")
                paintNW(intPlayerRoom, m) = CInt(strLine.Substring(intHeader + 1))
                strLine = uoTextStream.ReadLine
                intHeader = strLine.IndexOf("#")
                paintNE(intPlayerRoom, m) = CInt(strLine.Substring(intHeader + 1))
                strLine = uoTextStream.ReadLine
                intHeader = strLine.IndexOf("#")
                paintSW(intPlayerRoom, m) = CInt(strLine.Substring(intHeader + 1))
                strLine = uoTextStream.ReadLine
                intHeader = strLine.IndexOf("#")
                paintSE(intPlayerRoom, m) = CInt(strLine.Substring(intHeader + 1))

                'Read RoomItem
                For o = 1 To 30
                    strLine = uoTextStream.ReadLine
                    intHeader = strLine.IndexOf("#")
                    paintRoomItem(intPlayerRoom, m, o) = CInt(strLine.Substring(intHeader + 1))
                Next o

                'Read RoomExam
                For o = 1 To 4
                    strLine = uoTextStream.ReadLine
                    intHeader = strLine.IndexOf("#")
                    paintRoomExam(intPlayerRoom, m, o) = CInt(strLine.Substring(intHeader + 1))
                Next o

                'Read RoomOptions
                For o = 1 To 5
                    strLine = uoTextStream.ReadLine
                    intHeader = strLine.IndexOf("#")
                    paintRoomOption(intPlayerRoom, m, o) = CInt(strLine.Substring(intHeader + 1))
                Next o

            Next m

            'Read pablnroomvisit
            For m = 1 To 144
                strLine = uoTextStream.ReadLine
                ' Visit flags are bare Boolean text with no label, so CBool receives the whole
                ' line.
                pablnRoomVisit(m) = CBool(strLine)
            Next m

            'Read Specials data
            For m = 1 To 50
                ' Specials use a comma separator like the attributes, not the "#" used in room
                ' lines.
                strLine = uoTextStream.ReadLine
                intHeader = strLine.IndexOf(",")
                paintSpecial(m) = CInt(strLine.Substring(intHeader + 1))
            Next m

            'Read move
            strLine = uoTextStream.ReadLine
            ' The move count is the last line and has no label.
            pintMove = CInt(strLine)

            uoTextStream.Close()

            ' The decrypted copy is deleted once every line has been read. After an exception
            ' above, the general Catch closes and deletes it.
            Dim fiNewCopy As System.IO.FileInfo
            fiNewCopy = New System.IO.FileInfo(strTempFilename)
            fiNewCopy.Delete()
        Catch e As System.IO.FileNotFoundException
            MessageBox.Show("Cannot locate the file..." & vbCrLf & "Make sure you entered a valid player's name" & vbCrLf & "AUTO START BASED ON NEW GAME DATA", "PREVIOUS SAVED GAME NOT FOUND!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            pintTitleSelect = 0
            Call GETUSERNAME()
            Call NEWGAME()
        Catch ex As Exception
            'Display the error message
            MessageBox.Show(ex.Message, pstrPlayername, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' The reader may never have been opened if the exception came from OpenText, hence the
            ' Nothing check before closing.
            If uoTextStream IsNot Nothing Then uoTextStream.Close()
            System.IO.File.Delete(strTempFilename)
            Call GETUSERNAME()
            Call NEWGAME()
        End Try

        ' This runs after either Catch as well, so the description, option and picture loads must
        ' cope with new-game data.
        Call LOADDESCDATA()
        Call LOADOPTIONDATA()
        ' Picture names are built from the level index. With paintPlayer(1) = 2, the files are
        ' "PIC/PANEL3-2.JPG" and "PIC/MAINBACK2.JPG", the second without a dash.
        Panel3.BackgroundImage = New Bitmap(System.IO.Path.Combine(System.AppDomain.CurrentDomain.BaseDirectory, "PIC/" & "PANEL3-" & paintPlayer(1) & ".JPG"))
        Me.BackgroundImage = New Bitmap(System.IO.Path.Combine(System.AppDomain.CurrentDomain.BaseDirectory, "PIC/" & "MAINBACK" & paintPlayer(1) & ".JPG"))

        ' The event log is cleared here. After UPDATEDISPLAY refreshes lblDesc, the log is started
        ' again with the current description framed by asterisks.
        rtxtEvent.Text = ""
        frmLoading.Close()
        MessageBox.Show("THE GAME DATA HAS BEEN LOADED" & vbCrLf & "CLICK OK TO CONTINUE YOUR QUEST...", "LOAD GAME DATA", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Call UPDATEDISPLAY()
        mintEventLine += 1
        rtxtEvent.Text = "* " & lblDesc.Text & " *" & vbCrLf
    End Sub
    ''' <summary>
    ''' Lets the player choose a saved ".ADV" file, starting in the program folder, and stores the
    ''' chosen path in pstrFilename for LOADGAME.
    ''' </summary>
    Public Sub LOADGAMEDIALOG()
        Dim ofdLoad As New OpenFileDialog

        With ofdLoad
            .Filter = pstrTitle & " Saved Files" & "|*.ADV"
            .Title = "Select File to Load (Esc=NewGame)"
            .Multiselect = False
            .CheckFileExists = True
            .InitialDirectory = System.AppDomain.CurrentDomain.BaseDirectory
            ' The dialog result is not checked, so pstrFilename takes whatever FileName holds
            ' after the dialog closes, and the caller must cope with a cancelled choice.
            .ShowDialog()
            pstrFilename = .FileName
            .Dispose()
        End With
    End Sub
#End Region

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Dim msgQuit As Integer
        Dim frmNewTitle As frmTitle
        ' The default button is No, so pressing Enter keeps the current game.
        msgQuit = MessageBox.Show("Quit Existing Game and Return to Title Screen?", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
        If msgQuit = vbNo Then Exit Sub

        'check HighScore and save them
        If paintPlayer(3) > paintHOF(10) Then
            Call SETHIGHSCORE()
        End If
        ' The main form is hidden while the title form is shown modally. CHKTITLESELECT then acts
        ' on whatever was chosen there, before the form reappears.
        Me.Visible = False
        frmNewTitle = New frmTitle
        frmNewTitle.ShowDialog()
        frmNewTitle.Dispose()

        Call CHKTITLESELECT()
        Me.Visible = True
        Label17.Focus()
    End Sub

    Private Sub btnNorth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNorth.Click
        ' Each direction handler counts the move and lowers paintSpecial(1) before trying to move,
        ' so a blocked move still costs a turn.
        pintMove = pintMove + 1
        paintSpecial(1) = paintSpecial(1) - 1

        Call NORTH()
    End Sub
    Private Sub btnWest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWest.Click
        pintMove = pintMove + 1
        paintSpecial(1) = paintSpecial(1) - 1

        Call WEST()
    End Sub
    Private Sub btnEast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEast.Click
        pintMove = pintMove + 1
        paintSpecial(1) = paintSpecial(1) - 1

        Call EAST()
    End Sub
    Private Sub btnSouth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSouth.Click
        pintMove = pintMove + 1
        paintSpecial(1) = paintSpecial(1) - 1

        Call SOUTH()
    End Sub
    Private Sub btnNW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNW.Click
        pintMove = pintMove + 1
        paintSpecial(1) = paintSpecial(1) - 1

        Call NORTHWEST()
    End Sub
    Private Sub btnNE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNE.Click
        pintMove = pintMove + 1
        paintSpecial(1) = paintSpecial(1) - 1

        Call NORTHEAST()
    End Sub
    Private Sub btnSW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSW.Click
        pintMove = pintMove + 1
        paintSpecial(1) = paintSpecial(1) - 1

        Call SOUTHWEST()
    End Sub
    Private Sub btnSE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSE.Click
        pintMove = pintMove + 1
        paintSpecial(1) = paintSpecial(1) - 1

        Call SOUTHEAST()
    End Sub

    ''' <summary>
    ''' Turns an exit code from the direction arrays into a refusal message in pstrDisplay. An empty
    ''' result means the way is open. Codes 1, 4, 6, 9, 10 and 13 have empty cases, and any code not
    ''' listed (for example 15) also leaves pstrDisplay empty, so all of these allow the move.
    ''' </summary>
    Public Sub VALIDATEDIRECTION(ByVal vintDirection As Integer)
        ' Cleared first because every direction routine tests this field right after the call, and
        ' a message left from an earlier call would block the move.
        pstrDisplay = ""

        Select Case vintDirection
            Case 0
                pstrDisplay = "You cannot go that way!"

            Case 1

            Case 2, 3
                pstrDisplay = "You cannot go through the gate without first opening it!"

            Case 4

            Case 5
                pstrDisplay = "You cannot go through the door without first opening it! Remember you are in physical form!"

            Case 6

            Case 7, 8
                pstrDisplay = "You cannot go through the door without first opening it!"

            Case 9, 10

            Case 11
                pstrDisplay = "You cannot go through the door without first opening it!"

            Case 12
                pstrDisplay = "You cannot go through the door without first opening it!"

            Case 13

            Case 14
                ' Code 14 is the only case that ends the game. It also fills pstrDisplay, so the
                ' caller treats it as a blocked move and does not change rooms.
                pstrGameover = "You walk into NOTHING. You cease to exist. You feel a sudden rush of electricity covers your whole body...You turn into...NOTHING!!"
                pstrDisplay = pstrGameover
                pblnGameOver = True
        End Select
    End Sub

    ''' <summary>
    ''' Rooms in a level are addressed by the single index paintPlayer(2), so each direction is a
    ''' fixed step on that index. North subtracts pintNorthval; for example, room 40 with a step of
    ''' 12 becomes room 28.
    ''' </summary>
    Public Sub NORTH()
        rtxtEvent.Text &= "[Go North]" & vbCrLf
        Call VALIDATEDIRECTION(paintNorth(paintPlayer(1), paintPlayer(2)))

        ' pblnNewRoom tells later display code that the room has changed. It is set only when the
        ' move succeeds.
        If pstrDisplay = "" Then
            paintPlayer(2) -= pintNorthval
            pblnNewRoom = True
            rtxtEvent.Text &= pstrPlayername & " goes North..." & vbCrLf
            mintEventLine += 1
            Sound.WAV("walk", 0)
            Call UPDATEDISPLAY()
        Else
            ' When VALIDATEDIRECTION ended the game, the display is refreshed before the death
            ' message is added to the log.
            If pblnGameOver = True Then
                Call UPDATEDISPLAY()
            End If
            rtxtEvent.Text &= pstrDisplay & vbCrLf
            Call SCROLLEVENT()
        End If
    End Sub

    Public Sub SOUTH()
        rtxtEvent.Text &= "[Go South]" & vbCrLf
        Call VALIDATEDIRECTION(paintSouth(paintPlayer(1), paintPlayer(2)))

        ' These checks use the room the player is standing in and are made after
        ' VALIDATEDIRECTION, whatever it returned. In room 35 with paintSpecial(6) = 0, or room 53
        ' with paintSpecial(5) = 0, moving south ends the game even if the south exit is closed,
        ' and any refusal message is not shown.
        If paintPlayer(2) = 35 AndAlso paintSpecial(6) = 0 Then
            pstrGameover = "They immediately recognise you as an intruder and tear you limb from limb."
            pstrGameover &= "They then spend the next couple of hours feasting on you."
            pstrGameover &= "You are glad you could provide them with a hearty meal, but pretty diswrought that you will miss Qualeza's birthday." & vbCrLf
            pblnGameOver = True
            Call UPDATEDISPLAY()
        ElseIf paintPlayer(2) = 53 AndAlso paintSpecial(5) = 0 Then
            pstrGameover = "The rabid sewer badges smell your warm blood and instantly attact."
            pstrGameover &= "They all leap at you, tearing the meat off your bones."
            pstrGameover &= "Their slobber gets everywhere and just ruins your clothes."
            pstrGameover &= "Bloody badgers. Well, that's the end of things for you." & vbCrLf
            pblnGameOver = True
            Call UPDATEDISPLAY()
        Else
            'Continue as normal
            If pstrDisplay = "" Then
                ' South adds pintSouthval to the room index, the reverse of NORTH.
                paintPlayer(2) += pintSouthval
                pblnNewRoom = True
                rtxtEvent.Text &= pstrPlayername & " goes South..." & vbCrLf
                mintEventLine += 1
                Sound.WAV("walk", 0)
                Call UPDATEDISPLAY()
            Else
                rtxtEvent.Text &= pstrDisplay & vbCrLf
                Call SCROLLEVENT()
            End If
        End If

    End Sub

    Public Sub EAST()
        rtxtEvent.Text &= "[Go East]" & vbCrLf
        Call VALIDATEDIRECTION(paintEast(paintPlayer(1), paintPlayer(2)))

        ' Room 35 has the same deadly condition for east as for south. Room 53 is not checked
        ' here.
        If paintPlayer(2) = 35 AndAlso paintSpecial(6) = 0 Then
            pstrGameover = "They immediately recognise you as an intruder and tear you limb from limb."
            pstrGameover &= "They then spend the next couple of hours feasting on you."
            pstrGameover &= "You are glad you could provide them with a hearty meal, but pretty diswrought that you will miss Qualeza's birthday." & vbCrLf
            pblnGameOver = True
            Call UPDATEDISPLAY()
        Else
            If pstrDisplay = "" Then
                ' East and west step the room index by exactly 1. For example, from room 20, east
                ' gives 21 and west gives 19.
                paintPlayer(2) += 1
                pblnNewRoom = True
                rtxtEvent.Text &= pstrPlayername & " goes East..." & vbCrLf
                mintEventLine += 1
                Sound.WAV("walk", 0)
                Call UPDATEDISPLAY()
            Else
                rtxtEvent.Text &= pstrDisplay & vbCrLf
                Call SCROLLEVENT()
            End If
        End If
    End Sub

    Public Sub WEST()
        rtxtEvent.Text &= "[Go West]" & vbCrLf
        Call VALIDATEDIRECTION(paintWest(paintPlayer(1), paintPlayer(2)))

        If pstrDisplay = "" Then
            paintPlayer(2) -= 1
            pblnNewRoom = True
            rtxtEvent.Text &= pstrPlayername & " goes West..." & vbCrLf
            mintEventLine += 1
            Sound.WAV("walk", 0)
            Call UPDATEDISPLAY()
        Else
            rtxtEvent.Text &= pstrDisplay & vbCrLf
            Call SCROLLEVENT()
        End If

    End Sub

    Public Sub NORTHWEST()
        rtxtEvent.Text &= "[GO NORTHWEST]" & vbCrLf
        Call VALIDATEDIRECTION(paintNW(paintPlayer(1), paintPlayer(2)))

        If pstrDisplay = "" Then
            ' The diagonal moves use their own step values. NW and NE subtract them, while SW and
            ' SE add them.
            paintPlayer(2) -= pintNWval
            pblnNewRoom = True
            rtxtEvent.Text &= pstrPlayername & " goes Northwest..." & vbCrLf
            mintEventLine += 1
            Sound.WAV("walk", 0)
            Call UPDATEDISPLAY()
        Else
            rtxtEvent.Text &= pstrDisplay & vbCrLf
            Call SCROLLEVENT()
        End If
    End Sub

    Public Sub NORTHEAST()
        rtxtEvent.Text &= "[GO NORTHEAST]" & vbCrLf
        Call VALIDATEDIRECTION(paintNE(paintPlayer(1), paintPlayer(2)))

        If pstrDisplay = "" Then
            paintPlayer(2) -= pintNEval
            pblnNewRoom = True
            rtxtEvent.Text &= pstrPlayername & " goes Northeast..." & vbCrLf
            mintEventLine += 1
            Sound.WAV("walk", 0)
            Call UPDATEDISPLAY()
        Else
            rtxtEvent.Text &= pstrDisplay & vbCrLf
            Call SCROLLEVENT()
        End If

    End Sub

    Public Sub SOUTHWEST()
        rtxtEvent.Text &= "[GO SOUTHWEST]" & vbCrLf
        Call VALIDATEDIRECTION(paintSW(paintPlayer(1), paintPlayer(2)))

        If pstrDisplay = "" Then
            paintPlayer(2) += pintSWval
            pblnNewRoom = True
            rtxtEvent.Text &= pstrPlayername & " goes Southwest..." & vbCrLf
            mintEventLine += 1
            Sound.WAV("walk", 0)
            Call UPDATEDISPLAY()
        Else
            rtxtEvent.Text &= pstrDisplay & vbCrLf
            Call SCROLLEVENT()
        End If
    End Sub

    Public Sub SOUTHEAST()
        rtxtEvent.Text &= "[GO SOUTHEAST]" & vbCrLf
        Call VALIDATEDIRECTION(paintSE(paintPlayer(1), paintPlayer(2)))

        If pstrDisplay = "" Then
            paintPlayer(2) += pintSEval
            pblnNewRoom = True
            rtxtEvent.Text &= pstrPlayername & " goes Southeast..." & vbCrLf
            mintEventLine += 1
            Sound.WAV("walk", 0)
            Call UPDATEDISPLAY()
        Else
            rtxtEvent.Text &= pstrDisplay & vbCrLf
            Call SCROLLEVENT()
        End If
    End Sub

    ''' <summary>
    ''' Moves one item from the current room into the inventory. Room slots are packed, so an empty
    ''' first slot means the room holds nothing. A non-zero last inventory slot, paintPlayer(30),
    ''' means the inventory is full.
    ''' </summary>
    Private Sub btnPick_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPick.Click
        Dim intResult As Integer
        Dim intIndex As Integer
        Dim intCount As Integer
        pintMove = pintMove + 1

        If paintRoomItem(paintPlayer(1), paintPlayer(2), 1) = 0 Then
            rtxtEvent.Text &= "[Pick Up ...]" & vbCrLf
            rtxtEvent.Text &= "There is nothing in this place that can be picked up!!" & vbCrLf
            mintEventLine += 2
            Call UPDATEDISPLAY()
            Exit Sub
        End If

        If paintPlayer(30) <> 0 Then
            rtxtEvent.Text &= "[Pick Up ...]" & vbCrLf
            rtxtEvent.Text &= "You are holding too many items!" & vbCrLf
            rtxtEvent.Text &= "You are unable to pick up any more item..." & vbCrLf
            mintEventLine += 2
            Call UPDATEDISPLAY()
            Exit Sub
        End If

        Call GETRESPONSE(1)
        ' GETRESPONSE(1) leaves the player's choice in pstrResponse as text. Values outside 0 to
        ' 30 become 0, and 0 means no pick.
        intResult = CInt(pstrResponse)
        If intResult > 30 OrElse intResult < 0 Then intResult = 0

        ' Choosing a room slot that holds 0 is treated the same as cancelling.
        If intResult = 0 Or paintRoomItem(paintPlayer(1), paintPlayer(2), intResult) = 0 Then
            rtxtEvent.Text &= "[Pick Up ...]" & vbCrLf
            rtxtEvent.Text &= "You decided not to pick up anything at the moment." & vbCrLf
            mintEventLine += 1
            Call UPDATEDISPLAY()
        Else
            ' The caret is placed at the end before text is added, which keeps the log scrolled to
            ' the newest lines.
            rtxtEvent.SelectionStart = Len(rtxtEvent.Text)
            rtxtEvent.Text &= "[Pick up " & pastrItem(paintRoomItem(paintPlayer(1), paintPlayer(2), intResult)) & "]" & vbCrLf
            rtxtEvent.Text &= "You pick up " & pastrItem(paintRoomItem(paintPlayer(1), paintPlayer(2), intResult)) & "." & vbCrLf
            Call ADDINVENTORY(paintRoomItem(paintPlayer(1), paintPlayer(2), intResult))
            intIndex = 30

            ' Slots after the chosen one move down by one to close the gap. Picking slot 3 copies
            ' slot 4 into 3 and so on up to slot 30 into 29. The line after the loop zeroes slot
            ' 30, which also empties slot 30 when that slot itself was picked.
            If intResult < intIndex Then
                For intCount = intResult To intIndex - 1
                    paintRoomItem(paintPlayer(1), paintPlayer(2), intCount) = paintRoomItem(paintPlayer(1), paintPlayer(2), intCount + 1)
                Next intCount

            End If
            paintRoomItem(paintPlayer(1), paintPlayer(2), intIndex) = 0
            Call Sound.WAV("pick", 0)
            Call UPDATEDISPLAY()
        End If
    End Sub

    ''' <summary>
    ''' Moves one inventory item into the first free item slot of the current room. The inventory is
    ''' packed from paintPlayer(20), so a zero there means nothing is carried. A filled room slot 30
    ''' means the room is full.
    ''' </summary>
    Private Sub btnDrop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDrop.Click
        Dim intStart As Integer = 1
        Dim intResult As Integer
        Dim intIndex As Integer
        Dim intIndex2 As Integer = 1
        Dim intCount As Integer
        pintMove = pintMove + 1

        If paintPlayer(20) = 0 Then
            rtxtEvent.Text &= "[Drop ...]" & vbCrLf
            rtxtEvent.Text &= pstrPlayername & " has nothing to drop!" & vbCrLf
            mintEventLine += 1
            Call UPDATEDISPLAY()
            Exit Sub
        End If

        intIndex = 30
        If paintRoomItem(paintPlayer(1), paintPlayer(2), intIndex) <> 0 Then
            rtxtEvent.Text &= "This place is unable to occupy any more items..." & vbCrLf
            rtxtEvent.Text &= "Please try other places..." & vbCrLf
            mintEventLine += 2
            Call UPDATEDISPLAY()
            Exit Sub
        End If

        Call GETRESPONSE(2)
        intResult = CInt(pstrResponse)
        rtxtEvent.SelectionStart = Len(rtxtEvent.Text)
        ' Inventory choices are numbered 1 to 11 and map to paintPlayer(choice + 19). Choice 1 is
        ' paintPlayer(20) and choice 11 is paintPlayer(30). Anything outside that range becomes 0,
        ' which means cancel.
        If intResult > 11 OrElse intResult < 0 Then intResult = 0

        If intResult = 0 OrElse paintPlayer(intResult + 19) = 0 Then
            rtxtEvent.Text &= "[Drop...]" & vbCrLf
            rtxtEvent.Text &= pstrPlayername & " decided not to drop any items." & vbCrLf
            mintEventLine += 1
            Call UPDATEDISPLAY()
            Exit Sub
        Else
            rtxtEvent.Text &= "[Drop " & pastrItem(paintPlayer(intResult + 19)) & "]" & vbCrLf
            rtxtEvent.Text &= pstrPlayername & " dropped " & pastrItem(paintPlayer(intResult + 19)) & vbCrLf
            mintEventLine += 1

            ' Dropping item code 11 in room 43 changes it to code 20 before it is stored. The room
            ' therefore receives the changed item, not the one that was dropped.
            If paintPlayer(intResult + 19) = 11 AndAlso paintPlayer(2) = 43 Then
                rtxtEvent.Text &= "When the arrow is droped into the blue fire, it bounces off the fire and become a spear of heat!!" & vbCrLf
                paintPlayer(intResult + 19) = 20
            End If
        End If

        intIndex2 = 1

        ' Room slot 30 was checked to be empty above, so this scan always finds a free slot at or
        ' before 30. The default of 1 is only a starting value.
        For intCount = 1 To intIndex
            If paintRoomItem(paintPlayer(1), paintPlayer(2), intCount) = 0 Then
                intIndex2 = intCount
                Exit For
            End If
        Next intCount

        paintRoomItem(paintPlayer(1), paintPlayer(2), intIndex2) = paintPlayer(intResult + 19)
        paintPlayer(intResult + 19) = 0

        ' Closes the gap in the inventory by moving later entries down one place. Dropping choice
        ' 3 copies paintPlayer(23) into 22, and so on up to 30 into 29. For choice 11 the loop
        ' does not run. The range check above keeps the start between 1 and 11, so the loop always
        ' ends.
        intStart = intResult
        Do While intStart <> 11
            paintPlayer(intStart + 19) = paintPlayer(intStart + 20)
            intStart += 1
        Loop

        ' The last inventory slot is always free after a drop, which lets a later pick-up pass its
        ' "too many items" check again.
        paintPlayer(30) = 0
        Call UPDATEDISPLAY()
        Call Sound.WAV("drop", 0)
    End Sub
End Class
