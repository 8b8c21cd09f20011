Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Plays the game as a person would: the test clicks the main window's controls, and each modal
''' window the game opens is answered in turn from a queue of answers.
''' </summary>
Public Class Player
    Implements IDisposable

    Private ReadOnly mAnswers As New Queue(Of Action(Of Form))
    Private WithEvents mTimer As New Timer With {.Interval = 20}
    Public ReadOnly Unexpected As New List(Of String)
    Public ReadOnly Messages As New List(Of String)
    Public Game As frmMain

    Public Sub New()
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        AddHandler Application.ThreadException, AddressOf GameFailed
        mTimer.Start()
    End Sub

    Private Sub GameFailed(ByVal sender As Object, ByVal e As Threading.ThreadExceptionEventArgs)
        Unexpected.Add(e.Exception.ToString())
    End Sub

    ''' <summary>Answers the next modal window, which must be a T.</summary>
    Public Sub Answer(Of T As Form)(ByVal act As Action(Of T))
        mAnswers.Enqueue(Sub(f)
                             If TypeOf f Is T Then
                                 act(DirectCast(f, T))
                             Else
                                 Unexpected.Add(f.GetType().Name & " (wanted " & GetType(T).Name & ")")
                                 f.Close()
                             End If
                         End Sub)
    End Sub

    ''' <summary>Answers the next message box with the button that bears this text.</summary>
    Public Sub AnswerMessage(ByVal vstrButton As String)
        mAnswers.Enqueue(Sub(f)
                             Messages.Add(f.Text)
                             For Each c As Control In f.Controls
                                 If TypeOf c Is Button AndAlso c.Text.Replace("&", "") = vstrButton Then
                                     DirectCast(c, Button).PerformClick()
                                     Return
                                 End If
                             Next
                             Unexpected.Add("message box " & f.Text & " has no " & vstrButton)
                             f.Close()
                         End Sub)
    End Sub

    Private Sub mTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles mTimer.Tick
        For Each f As Form In Application.OpenForms
            If f.Visible AndAlso f.Modal Then
                If mAnswers.Count = 0 Then
                    Unexpected.Add(f.GetType().Name & " " & f.Text)
                    f.Close()
                Else
                    mAnswers.Dequeue()(f)
                End If
                Return
            End If
        Next
    End Sub

    ''' <summary>Starts the program's main window: the title, then New Game under this name.</summary>
    Public Sub NewGame(Optional ByVal vstrName As String = "Tester")
        Answer(Of frmTitle)(Sub(t) t.btnNewGame.PerformClick())
        Answer(Of frmEntry)(Sub(f)
                                f.txtEntry.Text = vstrName
                                f.btnOK.PerformClick()
                            End Sub)
        Start()
    End Sub

    Public Sub Start()
        Game = New frmMain
        Game.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>Clicks a list row as the mouse does, raising the list's Click event.</summary>
    Public Shared Sub ClickRow(ByVal lst As ListBox, ByVal vstrRow As String)
        lst.SelectedIndex = lst.Items.IndexOf(vstrRow)
        Assert.NotEqual(-1, lst.SelectedIndex)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(lst, New Object() {EventArgs.Empty})
    End Sub

    Public Sub Examine(ByVal vstrRow As String)
        ClickRow(Game.lstExamine, vstrRow)
    End Sub

    ''' <summary>Picks the row "n - vstrItem" in the next frmInput; Nothing picks no row.</summary>
    Public Sub Choose(ByVal vstrItem As String)
        Answer(Of frmInput)(Sub(f)
                                SelectRowEndingWith(f.lstItem, " - " & vstrItem)
                                f.btnOK.PerformClick()
                            End Sub)
    End Sub

    ''' <summary>Picks the row that ends with this text in the next open or close list.</summary>
    Public Sub ChooseToOpenOrClose(ByVal vstrRowEnd As String)
        Answer(Of frmEntry2)(Sub(f)
                                 SelectRowEndingWith(f.lstItem, vstrRowEnd)
                                 f.btnOK.PerformClick()
                             End Sub)
    End Sub

    Private Shared Sub SelectRowEndingWith(ByVal lst As ListBox, ByVal vstrRowEnd As String)
        For i = 0 To lst.Items.Count - 1
            If CStr(lst.Items(i)).EndsWith(vstrRowEnd) Then lst.SelectedIndex = i
        Next
    End Sub

    ''' <summary>Walks one room for each letter: N, S, E or W.</summary>
    Public Sub Go(ByVal vstrWay As String)
        For Each c In vstrWay
            Select Case c
                Case "N"c : Game.btnNorth.PerformClick()
                Case "S"c : Game.btnSouth.PerformClick()
                Case "E"c : Game.btnEast.PerformClick()
                Case "W"c : Game.btnWest.PerformClick()
            End Select
        Next
    End Sub

    Public Sub Pick(ByVal vstrItem As String)
        Choose(vstrItem)
        Game.btnPick.PerformClick()
    End Sub

    Public Sub Use(ByVal vstrItem As String)
        Choose(vstrItem)
        Game.btnUseItem.PerformClick()
    End Sub

    Public Sub OpenThing(ByVal vstrRowEnd As String)
        ChooseToOpenOrClose(vstrRowEnd)
        Game.btnOpen.PerformClick()
    End Sub

    ''' <summary>Presses the special option button whose label reads vstrOption.</summary>
    Public Sub TakeOption(ByVal vstrOption As String)
        Dim labels = {Game.lblOpt1, Game.lblOpt2, Game.lblOpt3, Game.lblOpt4, Game.lblOpt5}
        Dim buttons = {Game.btnOpt1, Game.btnOpt2, Game.btnOpt3, Game.btnOpt4, Game.btnOpt5}
        For i = 0 To 4
            If labels(i).Visible AndAlso labels(i).Text = vstrOption Then
                buttons(i).PerformClick()
                Return
            End If
        Next
        Assert.Fail("no option " & vstrOption & " in room " & paintPlayer(2))
    End Sub

    ''' <summary>Puts the player in another room, as the special options do.</summary>
    Public Sub MoveTo(ByVal vintRoom As Integer)
        paintPlayer(2) = vintRoom
        pblnNewRoom = True
        Game.UPDATEDISPLAY()
    End Sub

    ''' <summary>Forgets the Hall of Fame in memory, as a new start of the program does.</summary>
    Public Shared Sub ForgetHallOfFame()
        Array.Clear(pastrHOF, 0, 11)
        Array.Clear(paintHOF, 0, 11)
        Array.Clear(paintHOFP, 0, 11)
        Array.Clear(paintHOFM, 0, 11)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Game IsNot Nothing Then Game.Dispose()
        mTimer.Dispose()
        RemoveHandler Application.ThreadException, AddressOf GameFailed
        Assert.True(Unexpected.Count = 0, String.Join(vbLf, Unexpected))
        Assert.Empty(mAnswers)
    End Sub

End Class
