<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInput
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblAction = New System.Windows.Forms.Label
        Me.lblLstdesc = New System.Windows.Forms.Label
        Me.lstItem = New System.Windows.Forms.ListBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblAction
        '
        Me.lblAction.Location = New System.Drawing.Point(12, 9)
        Me.lblAction.Name = "lblAction"
        Me.lblAction.Size = New System.Drawing.Size(300, 23)
        '
        'lblLstdesc
        '
        Me.lblLstdesc.Location = New System.Drawing.Point(12, 35)
        Me.lblLstdesc.Name = "lblLstdesc"
        Me.lblLstdesc.Size = New System.Drawing.Size(300, 23)
        '
        'lstItem
        '
        Me.lstItem.Location = New System.Drawing.Point(12, 61)
        Me.lstItem.Name = "lstItem"
        Me.lstItem.Size = New System.Drawing.Size(300, 160)
        Me.lstItem.TabIndex = 0
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(237, 230)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        '
        'frmInput
        '
        Me.AcceptButton = Me.btnOK
        Me.ClientSize = New System.Drawing.Size(324, 265)
        Me.Controls.Add(Me.lblAction)
        Me.Controls.Add(Me.lblLstdesc)
        Me.Controls.Add(Me.lstItem)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmInput"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = pstrTitle
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblAction As System.Windows.Forms.Label
    Friend WithEvents lblLstdesc As System.Windows.Forms.Label
    Friend WithEvents lstItem As System.Windows.Forms.ListBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
End Class
