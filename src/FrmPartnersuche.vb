Public Class FrmPartnersuche

    Public Dokumenttypnrnr As Integer
    Public profilnr As Integer
    Public NurAbfrage As Boolean
    Public Dokumenterstellen As Boolean
    Public PartnerNr As Integer
    Public PartnerKurzbezeichnnung As String = ""
    Public VIBeachten As Boolean
    Public zustelladresse As String = ""
    Public Anrede As String = ""

    Public Sub Partner_Suche(ByVal partnernr As String, ByVal modus As Integer)
    End Sub

End Class
