''' <summary>
''' Declares the class _Form2; this declaration adds no members or behavior of its own.
''' </summary>
Public Class _Form2

End Class
