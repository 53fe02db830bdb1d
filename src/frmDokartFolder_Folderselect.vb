''' <summary>
''' Declares the form class with an empty body, adding no members.
''' </summary>
Public Class frmDokartFolder_Folderselect

End Class
