''' <summary>
''' The designer's rtxDesc2: the game uses only RichTextBox members on it.
''' </summary>
Public Class RichTextBoxHS
    Inherits System.Windows.Forms.RichTextBox
End Class
