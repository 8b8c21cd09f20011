<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTitle
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblTitle = New System.Windows.Forms.Label
        Me.lblHOF = New System.Windows.Forms.Label
        Me.lstHOF = New System.Windows.Forms.ListBox
        Me.btnNewGame = New System.Windows.Forms.Button
        Me.btnLoadGame = New System.Windows.Forms.Button
        Me.btnQuit = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("Comic Sans MS", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(12, 9)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(460, 50)
        Me.lblTitle.Text = pstrTitle
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHOF
        '
        Me.lblHOF.Location = New System.Drawing.Point(12, 65)
        Me.lblHOF.Name = "lblHOF"
        Me.lblHOF.Size = New System.Drawing.Size(460, 20)
        Me.lblHOF.Text = "HALL OF FAME - place, name, score, completion, moves"
        '
        'lstHOF
        '
        Me.lstHOF.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstHOF.Location = New System.Drawing.Point(12, 88)
        Me.lstHOF.Name = "lstHOF"
        Me.lstHOF.Size = New System.Drawing.Size(460, 180)
        Me.lstHOF.TabStop = False
        '
        'btnNewGame
        '
        Me.btnNewGame.Location = New System.Drawing.Point(12, 280)
        Me.btnNewGame.Name = "btnNewGame"
        Me.btnNewGame.Size = New System.Drawing.Size(140, 30)
        Me.btnNewGame.TabIndex = 0
        Me.btnNewGame.Text = "&New Game"
        '
        'btnLoadGame
        '
        Me.btnLoadGame.Location = New System.Drawing.Point(172, 280)
        Me.btnLoadGame.Name = "btnLoadGame"
        Me.btnLoadGame.Size = New System.Drawing.Size(140, 30)
        Me.btnLoadGame.TabIndex = 1
        Me.btnLoadGame.Text = "&Load Game"
        '
        'btnQuit
        '
        Me.btnQuit.Location = New System.Drawing.Point(332, 280)
        Me.btnQuit.Name = "btnQuit"
        Me.btnQuit.Size = New System.Drawing.Size(140, 30)
        Me.btnQuit.TabIndex = 2
        Me.btnQuit.Text = "&Quit"
        '
        'frmTitle
        '
        Me.ClientSize = New System.Drawing.Size(484, 345)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.lblHOF)
        Me.Controls.Add(Me.lstHOF)
        Me.Controls.Add(Me.btnNewGame)
        Me.Controls.Add(Me.btnLoadGame)
        Me.Controls.Add(Me.btnQuit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmTitle"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = pstrTitle & " " & pstrVersion
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblHOF As System.Windows.Forms.Label
    Friend WithEvents lstHOF As System.Windows.Forms.ListBox
    Friend WithEvents btnNewGame As System.Windows.Forms.Button
    Friend WithEvents btnLoadGame As System.Windows.Forms.Button
    Friend WithEvents btnQuit As System.Windows.Forms.Button
End Class
