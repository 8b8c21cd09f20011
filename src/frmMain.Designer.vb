Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblName = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblScore = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.lblComplete = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnLoadGame = New System.Windows.Forms.Button
        Me.btnSaveGame = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.picLocation = New System.Windows.Forms.PictureBox
        Me.lblDesc = New System.Windows.Forms.Label
        Me.rtxtEvent = New System.Windows.Forms.RichTextBox
        Me.lblRoomId = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.LstInventory = New System.Windows.Forms.ListBox
        Me.btnSouth = New System.Windows.Forms.Button
        Me.btnEast = New System.Windows.Forms.Button
        Me.btnWest = New System.Windows.Forms.Button
        Me.btnNorth = New System.Windows.Forms.Button
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.btnPick = New System.Windows.Forms.Button
        Me.btnDrop = New System.Windows.Forms.Button
        Me.btnSay = New System.Windows.Forms.Button
        Me.btnUseItem = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lstExamine = New System.Windows.Forms.ListBox
        Me.lblExamine = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.btnOpt1 = New System.Windows.Forms.Button
        Me.btnOpt2 = New System.Windows.Forms.Button
        Me.btnOpt3 = New System.Windows.Forms.Button
        Me.lblOpt1 = New System.Windows.Forms.Label
        Me.lblOpt2 = New System.Windows.Forms.Label
        Me.lblOpt3 = New System.Windows.Forms.Label
        Me.btnMap = New System.Windows.Forms.Button
        Me.btnOpt4 = New System.Windows.Forms.Button
        Me.lblOpt4 = New System.Windows.Forms.Label
        Me.btnOpt5 = New System.Windows.Forms.Button
        Me.lblOpt5 = New System.Windows.Forms.Label
        Me.btnNW = New System.Windows.Forms.Button
        Me.btnNE = New System.Windows.Forms.Button
        Me.btnSW = New System.Windows.Forms.Button
        Me.btnSE = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.btnOpen = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.rtxDesc2 = New System.Windows.Forms.RichTextBox
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.picLocation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Black
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lblName)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.lblScore)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.lblComplete)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(400, 237)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(230, 154)
        Me.Panel1.TabIndex = 2
        '
        'lblName
        '
        Me.lblName.BackColor = System.Drawing.Color.Transparent
        Me.lblName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblName.Location = New System.Drawing.Point(10, 31)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(200, 29)
        Me.lblName.TabIndex = 21
        Me.lblName.Text = "lblName"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(10, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 21)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "NAME:"
        '
        'lblScore
        '
        Me.lblScore.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblScore.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblScore.Location = New System.Drawing.Point(100, 82)
        Me.lblScore.Name = "lblScore"
        Me.lblScore.Size = New System.Drawing.Size(110, 21)
        Me.lblScore.TabIndex = 19
        Me.lblScore.Text = "lblScore"
        Me.lblScore.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label18.Location = New System.Drawing.Point(10, 103)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(80, 19)
        Me.Label18.TabIndex = 9
        Me.Label18.Text = "Game %:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblComplete
        '
        Me.lblComplete.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComplete.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblComplete.Location = New System.Drawing.Point(100, 103)
        Me.lblComplete.Name = "lblComplete"
        Me.lblComplete.Size = New System.Drawing.Size(75, 19)
        Me.lblComplete.TabIndex = 18
        Me.lblComplete.Text = "lblComplete"
        Me.lblComplete.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(10, 82)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 21)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Score:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnLoadGame
        '
        Me.btnLoadGame.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnLoadGame.Image = CType(resources.GetObject("btnLoadGame.Image"), System.Drawing.Image)
        Me.btnLoadGame.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnLoadGame.Location = New System.Drawing.Point(450, 391)
        Me.btnLoadGame.Name = "btnLoadGame"
        Me.btnLoadGame.Size = New System.Drawing.Size(120, 92)
        Me.btnLoadGame.TabIndex = 5
        Me.btnLoadGame.TabStop = False
        Me.btnLoadGame.Text = "Load Game"
        Me.btnLoadGame.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnLoadGame.UseVisualStyleBackColor = False
        '
        'btnSaveGame
        '
        Me.btnSaveGame.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnSaveGame.Image = CType(resources.GetObject("btnSaveGame.Image"), System.Drawing.Image)
        Me.btnSaveGame.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSaveGame.Location = New System.Drawing.Point(450, 494)
        Me.btnSaveGame.Name = "btnSaveGame"
        Me.btnSaveGame.Size = New System.Drawing.Size(120, 92)
        Me.btnSaveGame.TabIndex = 6
        Me.btnSaveGame.TabStop = False
        Me.btnSaveGame.Text = "Save Game"
        Me.btnSaveGame.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSaveGame.UseVisualStyleBackColor = False
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Image = CType(resources.GetObject("btnExit.Image"), System.Drawing.Image)
        Me.btnExit.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnExit.Location = New System.Drawing.Point(450, 597)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(120, 82)
        Me.btnExit.TabIndex = 12
        Me.btnExit.TabStop = False
        Me.btnExit.Text = "End Game"
        Me.btnExit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.picLocation)
        Me.Panel3.Controls.Add(Me.lblDesc)
        Me.Panel3.Controls.Add(Me.rtxtEvent)
        Me.Panel3.Controls.Add(Me.rtxDesc2)
        Me.Panel3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel3.Location = New System.Drawing.Point(10, 9)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(384, 680)
        Me.Panel3.TabIndex = 14
        '
        'picLocation
        '
        Me.picLocation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picLocation.Location = New System.Drawing.Point(10, 103)
        Me.picLocation.Name = "picLocation"
        Me.picLocation.Size = New System.Drawing.Size(358, 14)
        Me.picLocation.TabIndex = 57
        Me.picLocation.TabStop = False
        Me.picLocation.Visible = False
        '
        'lblDesc
        '
        Me.lblDesc.BackColor = System.Drawing.Color.Red
        Me.lblDesc.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDesc.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblDesc.Location = New System.Drawing.Point(10, 10)
        Me.lblDesc.Name = "lblDesc"
        Me.lblDesc.Size = New System.Drawing.Size(358, 31)
        Me.lblDesc.TabIndex = 27
        Me.lblDesc.Text = "lblDesc"
        Me.lblDesc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rtxtEvent
        '
        Me.rtxtEvent.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.rtxtEvent.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtxtEvent.Location = New System.Drawing.Point(10, 360)
        Me.rtxtEvent.Name = "rtxtEvent"
        Me.rtxtEvent.ReadOnly = True
        Me.rtxtEvent.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtxtEvent.Size = New System.Drawing.Size(360, 298)
        Me.rtxtEvent.TabIndex = 58
        Me.rtxtEvent.Text = "rtxtEvent"
        '
        'lblRoomId
        '
        Me.lblRoomId.BackColor = System.Drawing.Color.Transparent
        Me.lblRoomId.Location = New System.Drawing.Point(700, 658)
        Me.lblRoomId.Name = "lblRoomId"
        Me.lblRoomId.Size = New System.Drawing.Size(110, 31)
        Me.lblRoomId.TabIndex = 25
        Me.lblRoomId.Text = "lblRoomId"
        Me.lblRoomId.Visible = False
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Blue
        Me.Label15.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(400, 10)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(230, 20)
        Me.Label15.TabIndex = 44
        Me.Label15.Text = "INVENTORY  LISTS"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LstInventory
        '
        Me.LstInventory.BackColor = System.Drawing.Color.Blue
        Me.LstInventory.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstInventory.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LstInventory.ItemHeight = 19
        Me.LstInventory.Location = New System.Drawing.Point(400, 31)
        Me.LstInventory.Name = "LstInventory"
        Me.LstInventory.Size = New System.Drawing.Size(230, 175)
        Me.LstInventory.TabIndex = 46
        '
        'btnSouth
        '
        Me.btnSouth.Cursor = System.Windows.Forms.Cursors.PanSouth
        Me.btnSouth.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSouth.Image = CType(resources.GetObject("btnSouth.Image"), System.Drawing.Image)
        Me.btnSouth.Location = New System.Drawing.Point(710, 134)
        Me.btnSouth.Name = "btnSouth"
        Me.btnSouth.Size = New System.Drawing.Size(40, 38)
        Me.btnSouth.TabIndex = 25
        Me.btnSouth.Text = "&S"
        Me.ToolTip1.SetToolTip(Me.btnSouth, "Go South")
        '
        'btnEast
        '
        Me.btnEast.Cursor = System.Windows.Forms.Cursors.PanEast
        Me.btnEast.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEast.Image = CType(resources.GetObject("btnEast.Image"), System.Drawing.Image)
        Me.btnEast.Location = New System.Drawing.Point(750, 93)
        Me.btnEast.Name = "btnEast"
        Me.btnEast.Size = New System.Drawing.Size(50, 37)
        Me.btnEast.TabIndex = 24
        Me.btnEast.Text = "&E"
        Me.ToolTip1.SetToolTip(Me.btnEast, "Go East")
        '
        'btnWest
        '
        Me.btnWest.Cursor = System.Windows.Forms.Cursors.PanWest
        Me.btnWest.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWest.Image = CType(resources.GetObject("btnWest.Image"), System.Drawing.Image)
        Me.btnWest.Location = New System.Drawing.Point(660, 93)
        Me.btnWest.Name = "btnWest"
        Me.btnWest.Size = New System.Drawing.Size(50, 37)
        Me.btnWest.TabIndex = 23
        Me.btnWest.Text = "&W"
        Me.ToolTip1.SetToolTip(Me.btnWest, "Go West")
        '
        'btnNorth
        '
        Me.btnNorth.Cursor = System.Windows.Forms.Cursors.PanNorth
        Me.btnNorth.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNorth.Image = CType(resources.GetObject("btnNorth.Image"), System.Drawing.Image)
        Me.btnNorth.Location = New System.Drawing.Point(710, 51)
        Me.btnNorth.Name = "btnNorth"
        Me.btnNorth.Size = New System.Drawing.Size(40, 38)
        Me.btnNorth.TabIndex = 22
        Me.btnNorth.Text = "&N"
        Me.ToolTip1.SetToolTip(Me.btnNorth, "Go North")
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label25.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(640, 10)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(180, 31)
        Me.Label25.TabIndex = 26
        Me.Label25.Text = "1. DIRECTIONS"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label28.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(830, 10)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(160, 31)
        Me.Label28.TabIndex = 33
        Me.Label28.Text = "2. STD ACTIONS"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnPick
        '
        Me.btnPick.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPick.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPick.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPick.Location = New System.Drawing.Point(830, 82)
        Me.btnPick.Name = "btnPick"
        Me.btnPick.Size = New System.Drawing.Size(70, 39)
        Me.btnPick.TabIndex = 34
        Me.btnPick.Text = "&PICK"
        Me.ToolTip1.SetToolTip(Me.btnPick, "(P)ick Up an Item")
        '
        'btnDrop
        '
        Me.btnDrop.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDrop.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDrop.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDrop.Location = New System.Drawing.Point(830, 123)
        Me.btnDrop.Name = "btnDrop"
        Me.btnDrop.Size = New System.Drawing.Size(70, 39)
        Me.btnDrop.TabIndex = 35
        Me.btnDrop.Text = "&DROP"
        Me.ToolTip1.SetToolTip(Me.btnDrop, "(D)rop an Item")
        '
        'btnSay
        '
        Me.btnSay.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSay.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSay.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSay.Location = New System.Drawing.Point(830, 165)
        Me.btnSay.Name = "btnSay"
        Me.btnSay.Size = New System.Drawing.Size(70, 37)
        Me.btnSay.TabIndex = 40
        Me.btnSay.Text = "S&AY"
        Me.ToolTip1.SetToolTip(Me.btnSay, "S(A)Y A WORD")
        Me.btnSay.Visible = False
        '
        'btnUseItem
        '
        Me.btnUseItem.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnUseItem.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUseItem.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnUseItem.Location = New System.Drawing.Point(830, 41)
        Me.btnUseItem.Name = "btnUseItem"
        Me.btnUseItem.Size = New System.Drawing.Size(70, 39)
        Me.btnUseItem.TabIndex = 42
        Me.btnUseItem.Text = "&USE"
        Me.ToolTip1.SetToolTip(Me.btnUseItem, "(U)se Inventory")
        '
        'lstExamine
        '
        Me.lstExamine.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lstExamine.Cursor = System.Windows.Forms.Cursors.Help
        Me.lstExamine.Font = New System.Drawing.Font("Comic Sans MS", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstExamine.ForeColor = System.Drawing.Color.Blue
        Me.lstExamine.ItemHeight = 26
        Me.lstExamine.Location = New System.Drawing.Point(640, 504)
        Me.lstExamine.Name = "lstExamine"
        Me.lstExamine.Size = New System.Drawing.Size(320, 134)
        Me.lstExamine.TabIndex = 47
        '
        'lblExamine
        '
        Me.lblExamine.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblExamine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblExamine.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExamine.Location = New System.Drawing.Point(640, 463)
        Me.lblExamine.Name = "lblExamine"
        Me.lblExamine.Size = New System.Drawing.Size(320, 37)
        Me.lblExamine.TabIndex = 49
        Me.lblExamine.Text = "4. EXAMINE ITEMS . . . "
        Me.lblExamine.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label17.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(650, 216)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(340, 28)
        Me.Label17.TabIndex = 51
        Me.Label17.Text = "3. SPECIAL OPTIONS"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnOpt1
        '
        Me.btnOpt1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOpt1.Location = New System.Drawing.Point(630, 257)
        Me.btnOpt1.Name = "btnOpt1"
        Me.btnOpt1.Size = New System.Drawing.Size(30, 28)
        Me.btnOpt1.TabIndex = 52
        Me.btnOpt1.Text = "&1"
        '
        'btnOpt2
        '
        Me.btnOpt2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOpt2.Location = New System.Drawing.Point(630, 298)
        Me.btnOpt2.Name = "btnOpt2"
        Me.btnOpt2.Size = New System.Drawing.Size(30, 27)
        Me.btnOpt2.TabIndex = 53
        Me.btnOpt2.Text = "&2"
        '
        'btnOpt3
        '
        Me.btnOpt3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOpt3.Location = New System.Drawing.Point(630, 339)
        Me.btnOpt3.Name = "btnOpt3"
        Me.btnOpt3.Size = New System.Drawing.Size(30, 27)
        Me.btnOpt3.TabIndex = 54
        Me.btnOpt3.Text = "&3"
        '
        'lblOpt1
        '
        Me.lblOpt1.BackColor = System.Drawing.Color.Transparent
        Me.lblOpt1.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOpt1.Location = New System.Drawing.Point(670, 257)
        Me.lblOpt1.Name = "lblOpt1"
        Me.lblOpt1.Size = New System.Drawing.Size(320, 41)
        Me.lblOpt1.TabIndex = 55
        '
        'lblOpt2
        '
        Me.lblOpt2.BackColor = System.Drawing.Color.Transparent
        Me.lblOpt2.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOpt2.Location = New System.Drawing.Point(670, 298)
        Me.lblOpt2.Name = "lblOpt2"
        Me.lblOpt2.Size = New System.Drawing.Size(320, 39)
        Me.lblOpt2.TabIndex = 55
        '
        'lblOpt3
        '
        Me.lblOpt3.BackColor = System.Drawing.Color.Transparent
        Me.lblOpt3.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOpt3.Location = New System.Drawing.Point(670, 339)
        Me.lblOpt3.Name = "lblOpt3"
        Me.lblOpt3.Size = New System.Drawing.Size(320, 39)
        Me.lblOpt3.TabIndex = 55
        '
        'btnMap
        '
        Me.btnMap.Location = New System.Drawing.Point(680, 185)
        Me.btnMap.Name = "btnMap"
        Me.btnMap.Size = New System.Drawing.Size(80, 27)
        Me.btnMap.TabIndex = 57
        Me.btnMap.Text = "MAP"
        Me.btnMap.Visible = False
        '
        'btnOpt4
        '
        Me.btnOpt4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOpt4.Location = New System.Drawing.Point(630, 381)
        Me.btnOpt4.Name = "btnOpt4"
        Me.btnOpt4.Size = New System.Drawing.Size(30, 27)
        Me.btnOpt4.TabIndex = 54
        Me.btnOpt4.Text = "&4"
        '
        'lblOpt4
        '
        Me.lblOpt4.BackColor = System.Drawing.Color.Transparent
        Me.lblOpt4.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOpt4.Location = New System.Drawing.Point(670, 381)
        Me.lblOpt4.Name = "lblOpt4"
        Me.lblOpt4.Size = New System.Drawing.Size(320, 37)
        Me.lblOpt4.TabIndex = 55
        '
        'btnOpt5
        '
        Me.btnOpt5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOpt5.Location = New System.Drawing.Point(630, 422)
        Me.btnOpt5.Name = "btnOpt5"
        Me.btnOpt5.Size = New System.Drawing.Size(30, 28)
        Me.btnOpt5.TabIndex = 54
        Me.btnOpt5.Text = "&5"
        '
        'lblOpt5
        '
        Me.lblOpt5.BackColor = System.Drawing.Color.Transparent
        Me.lblOpt5.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOpt5.Location = New System.Drawing.Point(670, 422)
        Me.lblOpt5.Name = "lblOpt5"
        Me.lblOpt5.Size = New System.Drawing.Size(320, 38)
        Me.lblOpt5.TabIndex = 55
        '
        'btnNW
        '
        Me.btnNW.Cursor = System.Windows.Forms.Cursors.PanNW
        Me.btnNW.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNW.Location = New System.Drawing.Point(660, 51)
        Me.btnNW.Name = "btnNW"
        Me.btnNW.Size = New System.Drawing.Size(50, 42)
        Me.btnNW.TabIndex = 59
        Me.btnNW.Text = "NW"
        Me.btnNW.Visible = False
        '
        'btnNE
        '
        Me.btnNE.Cursor = System.Windows.Forms.Cursors.PanNE
        Me.btnNE.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNE.Location = New System.Drawing.Point(750, 51)
        Me.btnNE.Name = "btnNE"
        Me.btnNE.Size = New System.Drawing.Size(50, 42)
        Me.btnNE.TabIndex = 60
        Me.btnNE.Text = "NE"
        Me.btnNE.Visible = False
        '
        'btnSW
        '
        Me.btnSW.Cursor = System.Windows.Forms.Cursors.PanSW
        Me.btnSW.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSW.Location = New System.Drawing.Point(660, 134)
        Me.btnSW.Name = "btnSW"
        Me.btnSW.Size = New System.Drawing.Size(50, 41)
        Me.btnSW.TabIndex = 61
        Me.btnSW.Text = "SW"
        Me.btnSW.Visible = False
        '
        'btnSE
        '
        Me.btnSE.Cursor = System.Windows.Forms.Cursors.PanSE
        Me.btnSE.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSE.Location = New System.Drawing.Point(750, 134)
        Me.btnSE.Name = "btnSE"
        Me.btnSE.Size = New System.Drawing.Size(50, 41)
        Me.btnSE.TabIndex = 62
        Me.btnSE.Text = "SE"
        Me.btnSE.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(960, 175)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(30, 20)
        Me.TextBox1.TabIndex = 63
        Me.TextBox1.Text = "TextBox1"
        Me.TextBox1.Visible = False
        '
        'btnOpen
        '
        Me.btnOpen.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOpen.Location = New System.Drawing.Point(920, 41)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(70, 41)
        Me.btnOpen.TabIndex = 64
        Me.btnOpen.Text = "&OPEN"
        '
        'btnClose
        '
        Me.btnClose.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Location = New System.Drawing.Point(920, 82)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(70, 41)
        Me.btnClose.TabIndex = 65
        Me.btnClose.Text = "&CLOSE"
        '
        'rtxDesc2
        '
        Me.rtxDesc2.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtxDesc2.Location = New System.Drawing.Point(10, 51)
        Me.rtxDesc2.Name = "rtxDesc2"
        Me.rtxDesc2.Size = New System.Drawing.Size(360, 309)
        Me.rtxDesc2.TabIndex = 64
        Me.rtxDesc2.Text = "rtxDesc2"
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(10, 27)
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(1005, 632)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnOpen)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.btnSE)
        Me.Controls.Add(Me.btnSW)
        Me.Controls.Add(Me.btnNE)
        Me.Controls.Add(Me.btnNW)
        Me.Controls.Add(Me.btnMap)
        Me.Controls.Add(Me.lblOpt1)
        Me.Controls.Add(Me.btnOpt3)
        Me.Controls.Add(Me.btnOpt2)
        Me.Controls.Add(Me.btnOpt1)
        Me.Controls.Add(Me.btnUseItem)
        Me.Controls.Add(Me.btnSay)
        Me.Controls.Add(Me.btnDrop)
        Me.Controls.Add(Me.btnPick)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.btnSouth)
        Me.Controls.Add(Me.btnEast)
        Me.Controls.Add(Me.btnWest)
        Me.Controls.Add(Me.btnNorth)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnSaveGame)
        Me.Controls.Add(Me.btnLoadGame)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblExamine)
        Me.Controls.Add(Me.lstExamine)
        Me.Controls.Add(Me.lblOpt2)
        Me.Controls.Add(Me.lblOpt3)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.btnOpt4)
        Me.Controls.Add(Me.lblOpt4)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.LstInventory)
        Me.Controls.Add(Me.btnOpt5)
        Me.Controls.Add(Me.lblOpt5)
        Me.Controls.Add(Me.lblRoomId)
        Me.Font = New System.Drawing.Font("Comic Sans MS", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1015, 669)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Panel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.picLocation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
