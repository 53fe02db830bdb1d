Public Class frmSearchDoc

    ''' <summary>The saved search (suchprofil) to load, set by EDOKAMain's saved-search entries; 0 = none.</summary>
    Public Suchprofilnr As Integer

    Public Sub Show_Doc()
    End Sub

End Class
