Partial Public Class frmTrefferliste

    ''' <summary>
    ''' Creates a document: frmVorlagenauswahl chooses the template (the favourites first when favoriten is set, the
    ''' selected document type folder opened), then the editing form its DocType_To_Create asks for gets the partner:
    ''' the partner of the selected document when fuerGewaehltenPartner is set, else the hit list's partner. A document
    ''' package ("DP") creates each of its active templates as a normal document.
    ''' </summary>
    Private Sub Create_Dokument(ByVal fuerGewaehltenPartner As Boolean, ByVal favoriten As Boolean)
        Dim partner As String = Me.Partnernr
        If fuerGewaehltenPartner Then partner = CStr(DokList.Columns("partnernr").Value)

        Dim auswahl As New frmVorlagenauswahl
        auswahl.ProfilNr = Me.Profilnr
        auswahl.Profile = Me.DataSet1.Tables(0)
        auswahl.Dokumentart = SelectedDocart
        auswahl.Bestehenderpartner = Val(partner) > 0
        If auswahl.Bestehenderpartner Then auswahl.BestBPNr = CInt(Val(partner))
        auswahl.Show_Favoriten = favoriten
        If auswahl.ShowDialog() <> DialogResult.OK Then
            auswahl.Dispose()
            Exit Sub
        End If
        Dim art As String = auswahl.DocType_To_Create
        Dim dokumenttypnr As Integer = CInt(auswahl.Dokumentvorlage)
        Dim barcodeid As String = auswahl.BarcodeID
        partner = auswahl.BestehenderBP
        auswahl.Dispose()

        Select Case art
            Case "N"
                Normaldokument_Erstellen(dokumenttypnr, partner)
            Case "BCK"
                Dim frmBC As New frmDokumentbearbeitungBC
                frmBC.Profile = Me.DataSet1.Tables(0)
                frmBC.Profilnr = Me.Profilnr
                frmBC.Partnernr = partner
                frmBC.BarcodeID = barcodeid
                frmBC.Dokumenttypnr = dokumenttypnr
                frmBC.CreateDocument = True
                frmBC.ShowDialog()
                frmBC.Dispose()
            Case "ED"
                Dim frmED As New frmDokumentbearbeitungED
                frmED.Profile = Me.DataSet1.Tables(0)
                frmED.Profilnr = Me.Profilnr
                frmED.Partnernr = partner
                frmED.Dokumenttypnr = dokumenttypnr
                frmED.CreateDocument = True
                frmED.MdiParent = Me.MdiParent
                frmED.Show()
            Case "DP"
                Dim cmd As New SqlClient.SqlCommand("edex_sp_dokumentpaketvorlagen_select", conn.scoDBConnection)
                cmd.CommandType = CommandType.StoredProcedure
                cmd.Parameters.AddWithValue("@dokumentpaketnr", dokumenttypnr)
                Dim vorlagen As New DataTable
                Using da As New SqlClient.SqlDataAdapter(cmd)
                    da.Fill(vorlagen)
                End Using
                For Each r As DataRow In vorlagen.Rows
                    If CBool(r("dtaktiv")) Then Normaldokument_Erstellen(CInt(r("dokumenttypnr")), partner)
                Next
        End Select
        Update_Doklist()
    End Sub

    ''' <summary>A normal document of type dokumenttypnr for partner, in frmDokumentbearbeitung.</summary>
    Private Sub Normaldokument_Erstellen(ByVal dokumenttypnr As Integer, ByVal partner As String)
        Dim frmD As New frmDokumentbearbeitung
        frmD.Profile = Me.DataSet1.Tables(0)
        frmD.Profilnr = Me.Profilnr
        frmD.Partnernr = partner
        frmD.Dokumenttypnr = dokumenttypnr
        frmD.CreateDocument = True
        frmD.ShowDialog()
        frmD.Dispose()
    End Sub

End Class
