''' <summary>A read-only list of fields and their values with a close button; the info forms inherit it.</summary>
Public Class frmDatenliste
End Class
