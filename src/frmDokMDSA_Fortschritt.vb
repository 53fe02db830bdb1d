''' <summary>
''' Form class that declares no fields, methods or event handlers.
''' </summary>
Public Class FrmDokMDSA_Fortschritt

End Class
