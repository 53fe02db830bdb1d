Partial Public Class frmTrefferliste

    ''' <summary>Chooses a template (frmVorlagenauswahl) and opens the editing form for the partner of the selected node.</summary>
    Private Sub Create_Dokument(ByVal mitDokumentart As Boolean, ByVal unterlagenbestand As Boolean)
    End Sub

End Class
