Option Strict Off
Option Explicit On

Partial Public Class frmMain

    ''' <summary>
    ''' The title dialog is modal, so it closes before anything below runs; the main form then stays
    ''' hidden while the base tables load and the title choice is acted on, and CHKTITLESELECT shows
    ''' it again at its end.
    ''' </summary>
    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim mfrmTitle As New frmTitle

        mfrmTitle.ShowDialog()

        Me.Visible = False
        Me.Text = pstrTitle & " " & pstrVersion & " (www.gamestudio.example)"

        ' The direction and item tables must be loaded before CHKTITLESELECT, because NEWGAME ends
        ' in UPDATEDISPLAY, which reads pastrItem for the inventory and room item lists.
        INITIALDATA()
        CHKTITLESELECT()

    End Sub

    ''' <summary>
    ''' Fills the direction arrays (kind 1) and the item arrays (kind 2) from GENDATA.MDB; each
    ''' GETDATA call opens and closes its own connection, so the two loads are independent.
    ''' </summary>
    Public Sub INITIALDATA()

        'initial connection
        mstrSQL = "SELECT * FROM DIRECTION"
        GETDATA(1, mstrSQL, "GENDATA.MDB")

        mstrSQL = "SELECT * FROM ITEMS"
        GETDATA(2, mstrSQL, "GENDATA.MDB")

    End Sub

    ''' <summary>
    ''' Loads one table into the shared arrays: a fresh connection and a static, read-only recordset
    ''' go into the shared mCN and mRS, are copied into a new DataSet, and each row is written at
    ''' the index held in column 0, other columns mapped by position. vintDatatype picks the layout:
    ''' 1 directions, 2 items, 3 map 1 room records, 4 description texts, 5 option texts. Column 0
    ''' must lie within the target arrays' bounds.
    ''' </summary>
    Public Sub GETDATA(ByVal vintDatatype As Integer, ByVal vstrSQL As String, ByVal vstrFilename As String)

        Dim mintIndex As Integer
        Dim mDataAccess As ADODB.OleDbDataAdapter
        Dim mDataRow As System.Data.DataRow
        Dim mDataSet As System.Data.DataSet
        Dim mDataTable As System.Data.DataTable

        Dim mstrCON As String

        mstrCON = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & vstrFilename & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

        mCN = New ADODB.Connection
        mCN.Open(mstrCON)

        mDataAccess = New ADODB.OleDbDataAdapter 'enable the use of  SQL from a ADODB recordset
        mDataSet = New System.Data.DataSet 'create a new dataset object

        mRS = New ADODB.Recordset
        mRS.Open(vstrSQL, mCN, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly, -1)

        Select Case vintDatatype

            ' Direction rows hold index, name, examine text, open flag and close flag;
            ' TABULATEITEM lists a door only where its flag is exactly 1.
            Case 1
                mDataAccess.Fill(mDataSet, mRS, "tblDirection")
                mDataTable = mDataSet.Tables("tblDirection")
                For Each mDataRow In mDataTable.Rows 'For each mDataRow in reference to the rows in the
                    mintIndex = mDataRow.Item(0) 'fields in the order they are in the table

                    pastrDirection(mintIndex) = mDataRow.Item(1)
                    pastrDirectExam(mintIndex) = mDataRow.Item(2)
                    paintDirectOpen(mintIndex) = mDataRow.Item(3)
                    paintDirectClose(mintIndex) = mDataRow.Item(4)

                Next

            Case 2
                mDataAccess.Fill(mDataSet, mRS, "tblItem")
                mDataTable = mDataSet.Tables("tblItem")
                For Each mDataRow In mDataTable.Rows 'For each mDataRow in reference to the rows in the
                    mintIndex = mDataRow.Item(0) 'fields in the order they are in the table

                    pastrItem(mintIndex) = mDataRow.Item(1)
                    pastrItemExam(mintIndex) = mDataRow.Item(2)
                    paintItemOpen(mintIndex) = mDataRow.Item(3)
                    paintItemClose(mintIndex) = mDataRow.Item(4)

                Next
            ' Room rows always go into map 1, the first subscript, whatever map the player is on.
            ' Columns: 0 room number, 1 and 2 description ids, 3 to 10 exits in the order N, S, E,
            ' W, NW, NE, SW, SE, 11 to 15 room items, 16 to 19 examine slots, 20 to 24 options.
            ' For example, column 13 of room 26 becomes paintRoomItem(1, 26, 3).
            Case 3
                mDataAccess.Fill(mDataSet, mRS, "tblOption")
                mDataTable = mDataSet.Tables("tblOption")
                For Each mDataRow In mDataTable.Rows 'For each mDataRow in reference to the rows in the
                    mintIndex = mDataRow.Item(0) 'fields in the order they are in the table

                    paintRoomDesc(1, mintIndex) = mDataRow.Item(1)
                    paintRoomDesc2(1, mintIndex) = mDataRow.Item(2)
                    paintNorth(1, mintIndex) = mDataRow.Item(3)
                    paintSouth(1, mintIndex) = mDataRow.Item(4)
                    paintEast(1, mintIndex) = mDataRow.Item(5)
                    paintWest(1, mintIndex) = mDataRow.Item(6)
                    paintNW(1, mintIndex) = mDataRow.Item(7)
                    paintNE(1, mintIndex) = mDataRow.Item(8)
                    paintSW(1, mintIndex) = mDataRow.Item(9)
                    paintSE(1, mintIndex) = mDataRow.Item(10)

                    Dim i As Integer
                    ' Only room item slots 1 to 5 are loaded; slots 6 to 30, which DISPLAYITEM and
                    ' CHKROOMITEM also scan, are not touched here.
                    For i = 1 To 5
                        paintRoomItem(1, mintIndex, i) = mDataRow.Item(10 + i)
                    Next i

                    For i = 1 To 4
                        paintRoomExam(1, mintIndex, i) = mDataRow.Item(15 + i)
                    Next i

                    For i = 1 To 5
                        paintRoomOption(1, mintIndex, i) = mDataRow.Item(19 + i)
                    Next i

                Next

            ' The ids stored in paintRoomDesc and paintRoomDesc2 index into the pastrRoomDesc
            ' texts loaded here.
            Case 4
                mDataAccess.Fill(mDataSet, mRS, "tblDesc")
                mDataTable = mDataSet.Tables("tblDesc")
                For Each mDataRow In mDataTable.Rows 'For each mDataRow in reference to the rows in the
                    mintIndex = mDataRow.Item(0) 'fields in the order they are in the table

                    pastrRoomDesc(mintIndex) = mDataRow.Item(1)

                Next

            Case 5
                mDataAccess.Fill(mDataSet, mRS, "tblOption")
                mDataTable = mDataSet.Tables("tblOption")
                For Each mDataRow In mDataTable.Rows 'For each mDataRow in reference to the rows in the
                    mintIndex = mDataRow.Item(0) 'fields in the order they are in the table

                    pastrOption(mintIndex) = mDataRow.Item(1)

                Next

            ' An unknown kind shows the error box and loads nothing, but the connection is still
            ' closed below.
            Case Else
                MsgBox("ERROR!", MsgBoxStyle.Critical, "Data Connection problem")

        End Select

        mCN.Close()

    End Sub

    ''' <summary>
    ''' Acts on pintTitleSelect: 1 asks for a name and builds a new game; 2 asks for a saved game
    ''' and loads it, or starts a new game when no file was picked; 3, 4 and any other value do
    ''' nothing. In every case the form is then shown and the buttons enabled.
    ''' </summary>
    Public Sub CHKTITLESELECT()
        Dim mfrmStatus As frmStatus

        Select Case pintTitleSelect
            Case 1
                GETUSERNAME()

                mfrmStatus = New frmStatus
                mfrmStatus.Show("Setting up New Game Data" & vbCrLf & "Please wait...")

                NEWGAME()

                mfrmStatus.Close()
            Case 2
                LOADGAMEDIALOG()

                mfrmStatus = New frmStatus
                mfrmStatus.Show("Setting up standard data")
                ' The base tables are loaded again before the saved game is read, repeating the
                ' load done in frmMain_Load.
                INITIALDATA()
                mfrmStatus.Close()

                ' An empty pstrFilename means no file came from the load dialog, so this falls
                ' back to the same steps as case 1.
                If pstrFilename <> "" Then
                    LOADGAME()

                Else
                    GETUSERNAME()

                    mfrmStatus = New frmStatus
                    mfrmStatus.Show("Loading New Game Data")
                    NEWGAME()

                    mfrmStatus.Close()
                End If

            Case 3
            Case 4
        End Select

        Me.Visible = True
        ENABLEBUTTONS()

    End Sub

    ''' <summary>
    ''' frmEntry clears pstrResponse when it loads and sets it only when OK is clicked, so closing
    ''' the dialog any other way gives an empty player name.
    ''' </summary>
    Public Sub GETUSERNAME()
        Dim mfrmEntry As New frmEntry

        mfrmEntry.lblDisplay.Text = "Please enter a player name"
        mfrmEntry.lblRemark.Text = "Only maximum 15 characters allowed for your name."
        mfrmEntry.ShowDialog()

        pstrPlayername = pstrResponse

    End Sub

    ''' <summary>
    ''' Resets the game: the map 1 room records are read first, then player state, visit flags,
    ''' inventory and special flags are cleared, then the description and option texts are loaded;
    ''' UPDATEDISPLAY needs all of these, so it comes last.
    ''' </summary>
    Public Sub NEWGAME()
        Dim mintLoop As Integer

        'Clear variable

        mstrSQL = "SELECT * FROM ROOMINFO1"
        GETDATA(3, mstrSQL, "ROOM.MDB")

        rtxtEvent.Text = ""

        ' paintPlayer(1) is the first subscript of the room arrays, paintPlayer(2) the room
        ' number, paintPlayer(3) the score shown in lblScore and paintPlayer(4) the completion
        ' count, so play starts in room 26 of map 1 with both counts at 0.
        paintPlayer(1) = 1
        paintPlayer(2) = 26
        paintPlayer(3) = 0
        paintPlayer(4) = 0
        pintMove = 0

        'Initialization
        For mintLoop = 1 To 64
            pablnRoomVisit(mintLoop) = False
        Next mintLoop

        For mintLoop = 20 To 30
            paintPlayer(mintLoop) = 0
        Next mintLoop

        ' Inventory lives in paintPlayer(20) to paintPlayer(30) and must stay packed from slot 20,
        ' because UPDATEDISPLAY stops at the first 0; the player starts with item 8 alone.
        paintPlayer(20) = 8

        'special flag variables
        'for 1:50
        For mintLoop = 1 To 50
            paintSpecial(mintLoop) = 0
        Next mintLoop
        paintSpecial(1) = 500

        pblnGameOver = False
        pblnComplete = False


        Dim mfrmStatus1 As New frmStatus
        mfrmStatus1.Show("Setting up Description...")
        LOADDESCDATA()

        mfrmStatus1.Show("Setting up Options...")
        LOADOPTIONDATA()

        UPDATEDISPLAY()

        ' The pictures are found in the PIC folder beside the program through BaseDirectory, while
        ' the database files are opened by bare file name.
        Panel3.BackgroundImage = New System.Drawing.Bitmap(System.IO.Path.Combine(System.AppDomain.CurrentDomain.BaseDirectory, "PIC/PANEL3-1.JPG"))
        Me.BackgroundImage = New System.Drawing.Bitmap(System.IO.Path.Combine(System.AppDomain.CurrentDomain.BaseDirectory, "PIC/MAINBACK1.JPG"))

        mfrmStatus1.Close()

    End Sub

    Public Sub LOADDESCDATA()

        mstrSQL = "SELECT * FROM RMDESCL1"
        GETDATA(4, mstrSQL, "GENDATA.MDB")

    End Sub


    Public Sub LOADOPTIONDATA()

        mstrSQL = "SELECT * FROM OPTIONL1"
        GETDATA(5, mstrSQL, "GENDATA.MDB")

    End Sub

    Public Sub GETSCORE(ByRef pintScore As Object)


    End Sub

    ''' <summary>
    ''' Redraws the screen from the shared state. Order matters: rtxDesc2 is replaced with the
    ''' second description, DESCAMEND and DISPLAYITEM then append to it, and TEXTHIGHLIGHT runs last
    ''' because it searches that finished text.
    ''' </summary>
    Public Sub UPDATEDISPLAY()
        'Update the room data

        'playerid()=1= room id
        'playerid()=2=roomnumber
        'playerid()=3=complete
        'playerid()=4=score

        'Update room id
        lblRoomId.Text = "(" & paintPlayer(1) & "," & paintPlayer(2) & ")"

        'update inventory items
        LstInventory.Items.Clear()

        Dim mintLoop As Integer
        Dim mstrLineItem As String

        ' Inventory lines are numbered from 1 and the loop stops at the first empty slot; with
        ' paintPlayer(20) = 8 and paintPlayer(21) = 0 the list shows one line, "1-" followed by
        ' pastrItem(8).
        For mintLoop = 20 To 30
            If paintPlayer(mintLoop) = 0 Then Exit For
            mstrLineItem = CStr(mintLoop - 19) & "-" & pastrItem(paintPlayer(mintLoop))
            LstInventory.Items.Add(mstrLineItem)
        Next mintLoop

        lblName.Text = pstrPlayername

        '''''''''''''''''''''''''''''Update events here!!

        lblDesc.Text = pastrRoomDesc(paintRoomDesc(paintPlayer(1), paintPlayer(2)))

        ' Assigning Text discards what earlier redraws appended, so each redraw rebuilds the
        ' description from scratch.
        rtxDesc2.Text = pastrRoomDesc(paintRoomDesc2(paintPlayer(1), paintPlayer(2))) & vbCrLf

        DESCAMEND()

        DISPLAYITEM()

        ' The event log is cleared and restarted with the room heading once mintEventLine passes
        ' 5000; below that the heading is appended after a blank line. Either way pblnNewRoom is
        ' reset so the heading is written once per room change.
        If pblnNewRoom = True And mintEventLine > 5000 Then


            rtxtEvent.Text = ""
            rtxtEvent.Text = "* " & lblDesc.Text & " *" & vbCrLf
            mintEventLine = mintEventLine + 1

            pblnNewRoom = False
        End If

        If pblnNewRoom = True And mintEventLine < 5000 Then
            rtxtEvent.Text &= vbCrLf
            rtxtEvent.Text &= "* " & lblDesc.Text & " *" & vbCrLf
            mintEventLine = mintEventLine + 1

            pblnNewRoom = False
        End If

        ' Visit flags are keyed by room number alone, paintPlayer(2); a room's first display adds
        ' 10 to the score in paintPlayer(3).
        If pablnRoomVisit(paintPlayer(2)) = False Then
            pablnRoomVisit(paintPlayer(2)) = True
            paintPlayer(3) = paintPlayer(3) + 10
        End If
        'update data
        '''''''''''''''''''''''''''''''''''''''''

        SCROLLEVENT()
        TABULATEOPTIONS()

        UPDATEEXAMINEBOX()

        TEXTHIGHLIGHT()


        Dim mintCompletePercentage As Integer
        ' The division is done in floating point and CInt rounds the result: a completion count of
        ' 2 with pintCompletion 3 gives 66.67 and shows 67%.
        mintCompletePercentage = CInt(paintPlayer(4) / pintCompletion * 100)
        lblComplete.Text = mintCompletePercentage & "%"
        lblScore.Text = CStr(paintPlayer(3))

        ' GAMEOVER runs only after the display has been refreshed with the final state.
        If pblnGameOver Then
            GAMEOVER()
        End If

        Label17.Focus()
        Me.Focus()
    End Sub

    ''' <summary>
    ''' Places the caret after the last character of rtxtEvent while the box has focus, then moves
    ''' focus on to Label17; lstExamine_Click calls this after adding its lines.
    ''' </summary>
    Public Sub SCROLLEVENT()

        rtxtEvent.SelectionStart = Len(rtxtEvent.Text)
        rtxtEvent.Focus()
        Label17.Focus()

    End Sub

    ''' <summary>
    ''' Appends map 1 room extras to rtxDesc2 and always ends with the exit list. Because
    ''' UPDATEDISPLAY calls this on every redraw, the option changes here follow the inventory: room
    ''' 17 offers options 45, 46 and 49 while items 17, 19 and 6 are carried (49 only once examine
    ''' slot 3 reads 285), and room 18 offers 48 while item 24 is carried or lying there.
    ''' </summary>
    Public Sub DESCAMEND()
        Dim mblnExit As Boolean = True

        Select Case paintPlayer(1)
            Case 1
                Select Case paintPlayer(2)
                    Case 3
                        If paintSpecial(3) = 0 Then
                            rtxDesc2.Text += "You feel out of place here..."
                        End If

                        If paintSpecial(3) = 1 Or paintSpecial(3) = 3 Then
                            rtxDesc2.Text += "Your lampshade on your head makes you fit right in with this crowd!"
                        End If
                    Case 12
                        ' Flag 2 is set before the text is added, so the scene and its sound come
                        ' only once per game; NEWGAME clears it.
                        If paintSpecial(2) = 0 Then
                            paintSpecial(2) = 1

                            rtxDesc2.Text += "You watch in morbid facination as a chicken crosses the road and is hit by a speeding car. Now why the chicken cross the road? Who cares. Better the chicken then you."
                            Sound.WAV("Chicken", 0)

                        End If

                    Case 17
                        Call CHKINVENTORY(17)

                        If pblnItem = True Then
                            Call CHKADDOPTION(45)
                        Else
                            Call REMOVEOPTIONID(45)
                        End If

                        Call CHKINVENTORY(19)
                        If pblnItem = True Then
                            Call CHKADDOPTION(46)
                        Else
                            Call REMOVEOPTIONID(46)
                        End If

                        If paintRoomExam(1, 17, 3) = 285 Then

                            Call CHKINVENTORY(6)
                            If pblnItem = True Then
                                Call CHKADDOPTION(49)
                            Else
                                Call REMOVEOPTIONID(49)
                            End If

                        End If
                    Case 18
                        Call CHKINVENTORY(24)
                        ' CHKROOMITEM runs only when the item is not carried, and both report
                        ' through pblnItem, so either place makes it True.
                        If pblnItem = False Then
                            Call CHKROOMITEM(24)
                        End If

                        If pblnItem = True Then
                            Call CHKADDOPTION(48)
                        Else
                            Call REMOVEOPTIONID(48)
                        End If
                    ' These three sounds play on every redraw in their rooms, not only on arrival.
                    Case 27
                        Sound.WAV("wind", 0)

                    Case 28

                        Sound.WAV("car", 0)
                    Case 32

                        Sound.WAV("oceansea", 0)

                    Case 35

                        If paintSpecial(6) = 1 Then

                            rtxDesc2.Text += "They all ignore you thinking that you are one of them, the graveyard continues to the south and east."

                            If paintSpecial(15) = 1 Or paintSpecial(14) = 1 Then

                                rtxDesc2.Text += "The zombies continue to chew the cooked chicken..."
                            End If

                        Else
                            rtxDesc2.Text += "The zombies seem to be wandering towards you!! Better step out of this cemetry back to where you came from!"
                        End If

                    Case 45, 46, 61, 62


                        paintSpecial(4) = 1

                    Case 53


                        paintSpecial(4) = 1
                        If paintSpecial(5) = 1 Then

                            rtxDesc2.Text += "The rabid sewer badges are still fighting over the smelly bone."

                        End If

                    Case 54
                        paintSpecial(4) = 1

                        'In Yosh's home, TMNT show featured on TV


                        If paintSpecial(8) = 0 Then

                            paintSpecial(8) = 1

                            pstrItem = "You catch a flash of green out of your corner of your eye."
                            pstrItem += "Hmmm...It could be Teenage mutant ninja turtles off to fight evil!"

                            rtxDesc2.Text += pstrItem
                        End If


                End Select  'case 1
        End Select 'case playerid(1)

        ' mblnExit is reset here so that "None" is added only when all eight exit codes are 0; any
        ' nonzero code, whatever its value, lists the direction.
        mblnExit = False
        rtxDesc2.Text += vbCrLf & "Obvious exits are:" & vbCrLf


        If paintNorth(paintPlayer(1), paintPlayer(2)) <> 0 Then
            rtxDesc2.Text += "NORTH  "
            mblnExit = True
        End If

        If paintSouth(paintPlayer(1), paintPlayer(2)) <> 0 Then
            rtxDesc2.Text += "SOUTH  "
            mblnExit = True
        End If

        If paintEast(paintPlayer(1), paintPlayer(2)) <> 0 Then
            rtxDesc2.Text += "EAST  "
            mblnExit = True
        End If

        If paintWest(paintPlayer(1), paintPlayer(2)) <> 0 Then
            rtxDesc2.Text += "WEST  "
            mblnExit = True
        End If

        If paintNW(paintPlayer(1), paintPlayer(2)) <> 0 Then
            rtxDesc2.Text += "NORTHWEST  "
            mblnExit = True
        End If

        If paintNE(paintPlayer(1), paintPlayer(2)) <> 0 Then
            rtxDesc2.Text += "NORTHEAST  "
            mblnExit = True
        End If

        If paintSW(paintPlayer(1), paintPlayer(2)) <> 0 Then
            rtxDesc2.Text += "SOUTHWEST  "
            mblnExit = True
        End If

        If paintSE(paintPlayer(1), paintPlayer(2)) <> 0 Then
            rtxDesc2.Text += "SOUTHEAST  "
            mblnExit = True
        End If


        If Not mblnExit Then
            rtxDesc2.Text += "None"
        End If


    End Sub

    ''' <summary>
    ''' Sets the shared pblnItem to True when any of the eleven inventory slots equals vintItem; all
    ''' slots are checked, so an empty slot makes a search for 0 come back True.
    ''' </summary>
    Public Sub CHKINVENTORY(ByVal vintItem As Object)

        Dim mintLoop As Integer

        pblnItem = False

        For mintLoop = 20 To 30
            If paintPlayer(mintLoop) = vintItem Then
                pblnItem = True
            End If
        Next mintLoop

    End Sub

    ''' <summary>
    ''' Same check over slots 1 to 30 of the current room's items, also reported in pblnItem.
    ''' </summary>
    Public Sub CHKROOMITEM(ByVal vintItem As Object)

        Dim mintCount As Integer

        pblnItem = False

        For mintCount = 1 To 30
            If paintRoomItem(paintPlayer(1), paintPlayer(2), mintCount) = vintItem Then
                pblnItem = True
            End If
        Next mintCount


    End Sub

    ''' <summary>
    ''' Colours fixed phrases in rtxDesc2: FindMyText selects a match through RichTextBox.Find and
    ''' HIGHLIGHT styles that selection. Matches are sought only between characters 1 and 1000, so a
    ''' phrase lying partly past 1000 stays plain. Any exception ends the method quietly, leaving
    ''' later phrases unstyled.
    ''' </summary>
    Public Sub TEXTHIGHLIGHT()

        Try

            ' DISPLAYITEM sets pintCount to the first empty item slot before calling here and
            ' resets it to 0 afterwards, so the item heading in pstrItem is styled only during
            ' that call and only when items were listed.
            If pintCount <> 0 And pintCount <> 1 Then
                Call FindMyText(pstrItem, 1, 1000)
                Call HIGHLIGHT(3)
            End If

            Call FindMyText("Obvious exits are:", 1, 1000)
            Call HIGHLIGHT(2)

            Select Case paintPlayer(1)

                Case 1

                    Select Case paintPlayer(2)

                        Case 3
                            Call FindMyText("You feel out of place here...", 1, 1000)
                            Call HIGHLIGHT(1)
                            Call FindMyText("Your lampshade on your head makes you fit right in with this crowd!", 1, 1000)
                            Call HIGHLIGHT(1)

                        Case 12
                            Call FindMyText("You watch in morbid facination as a chicken crosses the road and is hit by a speeding car. Now why the chicken cross the road? Who cares. Better the chicken then you.", 1, 1000)
                            Call HIGHLIGHT(1)

                        Case 33

                            Call FindMyText("The rabid sewer badges are still fighting over the smelly bone.", 1, 1000)
                            Call HIGHLIGHT(1)

                        Case 35

                            Call FindMyText("They all ignore you thinking that you are one of them, the graveyard continues to the south and east.", 1, 1000)
                            Call HIGHLIGHT(1)

                            Call FindMyText("The zombies seem to be wandering towards you!! Better step out of this cemetry back to where you came from!", 1, 1000)
                            Call HIGHLIGHT(1)

                            Call FindMyText("The zombies continue to chew the cooked chicken...", 1, 1000)
                            Call HIGHLIGHT(1)

                        Case 53

                            Call FindMyText("The rabid sewer badges are still fighting over the smelly bone.", 1, 1000)
                            Call HIGHLIGHT(1)

                        Case 54
                            Call FindMyText(pstrItem, 1, 1000)
                            Call HIGHLIGHT(1)


                    End Select


            End Select

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Styles the current selection: 1 brown text, 2 bold black on cyan, 3 bold white on red, 4
    ''' bold green-yellow; other values change no style. Setting SelectionLength to 0 at the end
    ''' leaves no text selected for the next search.
    ''' </summary>
    Public Sub HIGHLIGHT(ByVal intType As Integer)

        Select Case intType

            Case 1

                rtxDesc2.SelectionColor = Color.Brown

            Case 2

                rtxDesc2.SelectionColor = Color.Black
                Call ChangeBold()
                rtxDesc2.SelectionBackColor = Color.Cyan

            Case 3

                rtxDesc2.SelectionColor = Color.White
                Call ChangeBold()
                rtxDesc2.SelectionBackColor = Color.Red

            Case 4

                rtxDesc2.SelectionColor = Color.GreenYellow
                Call ChangeBold()

        End Select

        rtxDesc2.SelectionLength = 0

    End Sub

    ''' <summary>
    ''' Returns the match index or -1, but the callers here ignore it and rely on the selection Find
    ''' sets on a match. The text must be non-empty, the start 0 or more, and the end above the
    ''' start or -1.
    ''' </summary>
    Public Function FindMyText(ByVal searchText As String, _
          ByVal searchStart As Integer, ByVal searchEnd As Integer) As Integer

        ' Initialize the return value to -1 by default.
        Dim returnValue As Integer = -1

        ' Ensure that a search string and a valid start point are specified.
        If searchText.Length > 0 And searchStart >= 0 AndAlso _
              (searchEnd > searchStart Or searchEnd = -1) Then

            ' Obtain the location of the search string in rtxDesc2.
            Dim indexToText As Integer = rtxDesc2.Find(searchText, _
                  searchStart, searchEnd, RichTextBoxFinds.MatchCase)

            ' Determine whether the text was found in rtxDesc2.
            If indexToText >= 0 Then
                ' Return the index to the specified search text.
                returnValue = indexToText

            End If


        End If

        Return returnValue

    End Function

    ''' <summary>
    ''' The selection gets a new bold font of the same family and size, so other styles it had, such
    ''' as italic, are dropped.
    ''' </summary>
    Public Sub ChangeBold()
        ' Get the current font and its size.
        Dim currentFont As System.Drawing.Font = rtxDesc2.SelectionFont

        ' Set the font to the same family and size in bold.
        rtxDesc2.SelectionFont = New Font( _
           currentFont.FontFamily, currentFont.Size, FontStyle.Bold)

    End Sub


    ''' <summary>
    ''' Appends the room's items after a heading. pintCount becomes the first empty slot, so slots 1
    ''' to pintCount - 1 are listed: slots [24, 6, 0, ...] give pintCount 3 and two lines,
    ''' pastrItem(24) and pastrItem(6).
    ''' </summary>
    Public Sub DISPLAYITEM()

        Dim mintLoop As Integer

        For mintLoop = 1 To 30

            If paintRoomItem(paintPlayer(1), paintPlayer(2), mintLoop) = 0 Then
                pintCount = mintLoop
                Exit For

            End If

        Next

        ' A 0 in slot 1 means the room holds no items, so no heading is added.
        If pintCount = 1 Then

            Exit Sub

        End If

        pstrItem = "You see the following items here..."

        rtxDesc2.Text += vbCrLf & pstrItem & vbCrLf

        For mintLoop = 1 To pintCount - 1
            rtxDesc2.Text += pastrItem(paintRoomItem(paintPlayer(1), paintPlayer(2), mintLoop)) & vbCrLf


        Next mintLoop

        ' Highlighting runs here while pintCount still holds the count, since TEXTHIGHLIGHT styles
        ' the heading only when it is above 1.
        Call TEXTHIGHLIGHT()
        pintCount = 0

    End Sub

End Class
