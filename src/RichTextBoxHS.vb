''' <summary>RichTextBox whose highlight (back colour) can be reset for the whole text.</summary>
Public Class RichTextBoxHS
    Inherits RichTextBox

    Public Sub BackColorSetWhole(ByVal c As Color)
        Dim start As Integer = Me.SelectionStart
        Dim laenge As Integer = Me.SelectionLength
        Me.SelectAll()
        Me.SelectionBackColor = c
        Me.Select(start, laenge)
    End Sub
End Class
