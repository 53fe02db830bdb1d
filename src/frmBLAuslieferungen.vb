Public Class frmBLAuslieferungen

    Public Sub PrintDocs(ByVal dokumentid As String, ByVal owner As Form, ByVal alnr As Integer, ByVal part As Integer)
    End Sub

    Public Sub PrintQuittung(ByVal dokumentid As String, ByVal owner As Form, ByVal alnr As Integer)
    End Sub

    Public Sub Create_PrintJob(ByVal aushaendigungnr As Integer, ByVal bldossier As Boolean)
    End Sub

    Public Function get_parts(ByVal alnr As Integer) As Integer
    End Function

    Public Sub set_PrintOK(ByVal alnr As Integer, ByVal part As Integer)
    End Sub

    Public Sub set_PrintNOK(ByVal alnr As Integer, ByVal part As Integer)
    End Sub

    Public Function Mutationsberechtigung(ByVal nrpar00 As Integer, ByVal dokumentid As String) As Boolean
    End Function

    Public Function get_druckjobstatus(ByVal alnr As Integer) As Integer
    End Function

    Public Sub ShowDoc(ByVal dokumentid As String, ByVal owner As Form)
    End Sub

    Public Sub EditDok(ByVal alnr As Integer)
    End Sub

    Public Function Delete_Aushaendigung(ByVal alnr As Integer) As Boolean
    End Function

    Public Sub Print_And_Arch(ByVal dokumentid As String, ByVal owner As Form, ByVal alnr As Integer)
    End Sub

    Public Sub stop_druckauftrag(ByVal alnr As Integer)
    End Sub

    Public Sub neuer_druckauftrag(ByVal alnr As Integer)
    End Sub

    Public Sub Aushaendigungsstatus_zuruecksetzen(ByVal alnr As Integer)
    End Sub

End Class
