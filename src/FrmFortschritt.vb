''' <summary>
''' Holds no code of its own: no fields, methods or handlers.
''' </summary>
Public Class FrmFortschritt

End Class
