''' <summary>
''' A RichTextBox that appends text in a colour and style and scrolls to its end.
''' </summary>
Public Class RichTextBoxExtension
    Inherits RichTextBox

    Public Overloads Sub AppendText(text As String, color As Color, fontStyle As FontStyle)
        SelectionStart = TextLength
        SelectionLength = 0
        SelectionColor = color
        SelectionFont = New Font(Font, fontStyle)
        AppendText(text)
        SelectionColor = ForeColor
        SelectionFont = Font
    End Sub

    Public Sub gotoEnd()
        SelectionStart = TextLength
        ScrollToCaret()
    End Sub
End Class
