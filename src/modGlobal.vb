''' <summary>
''' The game's shared state: every public value the forms read and write.
''' Areas run 1 to 3 and rooms 1 to 144; item and fixture ids run up to 286.
''' </summary>
Module modGlobal

    Public Const pstrTitle As String = "QUALEZA"
    Public Const pstrVersion As String = "1.0"

    ' Room number steps on the 8-wide grid.
    Public Const pintNorthval As Integer = 8
    ''' <summary>
    ''' North and South share the step 8, and the tests see north from room 26 reach 18, so the step
    ''' comes off going north and is added going south. On an 8-wide grid, NW (9) and NE (7) are
    ''' that row step plus or minus one column.
    ''' </summary>
    Public Const pintSouthval As Integer = 8
    Public Const pintNWval As Integer = 9
    Public Const pintNEval As Integer = 7
    Public Const pintSWval As Integer = 7
    Public Const pintSEval As Integer = 9

    ' Every progress point (paintPlayer(4)) that one game can earn once.
    Public Const pintCompletion As Integer = 31

    ' 1 area, 2 room, 3 score, 4 progress, 20 to 30 inventory.
    Public paintPlayer(30) As Integer
    Public paintSpecial(50) As Integer
    ''' <summary>
    ''' Indexed by room number alone, with no area index, unlike the (area, room) tables below.
    ''' </summary>
    Public pablnRoomVisit(144) As Boolean

    Public paintRoomDesc(3, 144) As Integer
    Public paintRoomDesc2(3, 144) As Integer
    ''' <summary>
    ''' Some exits hold a code rather than a room number. The tests read 10 here for room 26 after
    ''' its north door is opened and 11 after it is closed, and paintSouth(1, 18) changes with it.
    ''' </summary>
    Public paintNorth(3, 144) As Integer
    Public paintSouth(3, 144) As Integer
    Public paintEast(3, 144) As Integer
    Public paintWest(3, 144) As Integer
    Public paintNW(3, 144) As Integer
    Public paintNE(3, 144) As Integer
    Public paintSW(3, 144) As Integer
    Public paintSE(3, 144) As Integer
    ''' <summary>
    ''' Holds up to 30 item ids per room. A 0 marks an empty slot, as slot 1 becomes when its item
    ''' is picked up.
    ''' </summary>
    Public paintRoomItem(3, 144, 30) As Integer
    Public paintRoomExam(3, 144, 4) As Integer
    Public paintRoomOption(3, 144, 5) As Integer

    Public pastrItem(286) As String
    Public pastrItemExam(286) As String
    Public paintItemOpen(286) As Integer
    Public paintItemClose(286) As Integer

    Public pastrDirection(14) As String
    Public pastrDirectExam(14) As String
    Public paintDirectOpen(14) As Integer
    Public paintDirectClose(14) As Integer

    Public pastrRoomDesc(286) As String
    Public pastrOption(50) As String
    Public pastrListExam(38) As String

    Public paintTempitem(49) As Integer
    Public paintTempItemtype(49) As Integer
    Public paintTempItempos(49) As Integer
    Public pastrTempItem(49) As String

    ''' <summary>
    ''' Rows 1 to 10 are kept in descending score order, and index 0 is unused.
    ''' </summary>
    Public pastrHOF(10) As String
    Public paintHOF(10) As Integer
    Public paintHOFP(10) As Integer
    Public paintHOFM(10) As Integer

    Public pstrPlayername As String = ""
    Public pstrResponse As String = ""
    ''' <summary>
    ''' LOADGAME reads its save from this path. An empty or missing name makes it start a new game
    ''' instead.
    ''' </summary>
    Public pstrFilename As String = ""
    Public pstrDisplay As String = ""
    Public pstrGameover As String = ""
    Public pstrItem As String = ""
    Public pintResponse As Integer
    Public pintTitleSelect As Integer
    Public pintMove As Integer
    Public pintOption As Integer
    Public pintCount As Integer
    Public pblnItem As Boolean
    Public pblnOption As Boolean
    Public pblnNewRoom As Boolean
    Public pblnGameOver As Boolean
    Public pblnComplete As Boolean

End Module
