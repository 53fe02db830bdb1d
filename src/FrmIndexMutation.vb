''' <summary>COLD index mutation: sets the status of a document's archived version (Update_Status, used without showing the form).</summary>
Public Class FrmIndexMutation

    ''' <summary>Sets the archived version colddokumentid of the document to status (Ungültig, Alt, Aktuell).</summary>
    Public Sub Update_Status(ByVal dokumentid As String, ByVal colddokumentid As String, ByVal modus As Integer, ByVal status As String)
        lblStatus.Text = dokumentid & ": " & status
        Statushandling.Prozedur("sp_indexmutation_status", "@dokumentid", dokumentid, "@colddokumentid", colddokumentid,
                                       "@status", status, "@mitarbeiternr", CInt(MitarbeiterNr))
    End Sub

End Class
