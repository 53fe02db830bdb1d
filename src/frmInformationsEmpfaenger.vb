Public Class frmInformationsEmpfaenger

    Public Dokumenttypnr As Integer
    Public fromDokumenttyp As Boolean
    Public dokumentid As String = ""
    Public Statustyp As Integer
    Public Empfaenger As Integer
    Public Empaengertext As String = ""
    Public Meldungsnr As Integer
    Public Meldung As String = ""
    Public Bemerkung As String = ""
    Public Statusnr As Integer
    Public Statustext As String = ""

End Class
