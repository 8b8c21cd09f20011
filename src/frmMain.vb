' Partial class holding the main form's control fields plus per-form ADODB connection and
' recordset objects and two state fields. The constructor runs InitializeComponent to build the
' controls. Dispose frees the designer's component container before handing off to the base form.
' Every control is declared WithEvents, so event handlers written with Handles clauses attach to
' whatever instance is stored in that field.
Option Strict On
Option Explicit On

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend access lets other code in the same assembly reach these controls directly.
    ''' Reassigning one of these WithEvents fields moves its Handles bindings to the new object.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnLoadGame As System.Windows.Forms.Button
    Friend WithEvents btnSaveGame As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lblRoomId As System.Windows.Forms.Label
    Friend WithEvents lblDesc As System.Windows.Forms.Label
    Friend WithEvents btnNorth As System.Windows.Forms.Button
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents btnPick As System.Windows.Forms.Button
    Friend WithEvents btnDrop As System.Windows.Forms.Button
    Friend WithEvents btnWest As System.Windows.Forms.Button
    Friend WithEvents btnSouth As System.Windows.Forms.Button
    Friend WithEvents btnEast As System.Windows.Forms.Button
    Friend WithEvents btnUseItem As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents LstInventory As System.Windows.Forms.ListBox
    Friend WithEvents lstExamine As System.Windows.Forms.ListBox
    Friend WithEvents lblExamine As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents btnOpt1 As System.Windows.Forms.Button
    Friend WithEvents btnOpt2 As System.Windows.Forms.Button
    Friend WithEvents lblOpt1 As System.Windows.Forms.Label
    Friend WithEvents lblOpt2 As System.Windows.Forms.Label
    Friend WithEvents lblOpt3 As System.Windows.Forms.Label
    Friend WithEvents btnOpt3 As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lblComplete As System.Windows.Forms.Label
    Friend WithEvents btnMap As System.Windows.Forms.Button
    Friend WithEvents btnOpt4 As System.Windows.Forms.Button
    Friend WithEvents lblOpt4 As System.Windows.Forms.Label
    Friend WithEvents lblOpt5 As System.Windows.Forms.Label
    Friend WithEvents btnOpt5 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnSay As System.Windows.Forms.Button
    Friend WithEvents rtxtEvent As System.Windows.Forms.RichTextBox
    Friend WithEvents lblScore As System.Windows.Forms.Label
    Friend WithEvents picLocation As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents btnNW As System.Windows.Forms.Button
    Friend WithEvents btnNE As System.Windows.Forms.Button
    Friend WithEvents btnSW As System.Windows.Forms.Button
    Friend WithEvents btnSE As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents rtxDesc2 As System.Windows.Forms.RichTextBox
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button

    ' ADODB object references  
    Private mCN As New ADODB.Connection
    ''' <summary>
    ''' Both mCN above and mRS are created with New in their declarations. Each form instance
    ''' therefore owns its own connection and recordset objects before the constructor body runs.
    ''' </summary>
    Private mRS As New ADODB.Recordset
    Private mstrSQL As String
    ''' <summary>
    ''' The explicit False makes the initial state visible here rather than relying on the Boolean
    ''' default.
    ''' </summary>
    Private mblnLamp As Boolean = False
    ''' <summary>
    ''' The counter starts at 1 rather than the Integer default of 0.
    ''' </summary>
    Private mintEventLine As Integer = 1

    ''' <summary>
    ''' InitializeComponent must run before any code reads a control field, since those fields stay
    ''' Nothing until it assigns them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The component container is disposed only on an explicit dispose, and only when it exists.
    ''' The base call always runs, so the form's own resources are released on both paths.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
