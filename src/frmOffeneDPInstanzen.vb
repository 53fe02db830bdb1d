''' <summary>
''' The employee's document packages whose documents were not all created (package instances, edex_dpinstanz, e.g.
''' from an Avaloq action file): continuing one creates the missing documents with the values kept for the instance,
''' deleting one drops it. EDOKAMain shows it through Check_offene_dp_instanzen.
''' </summary>
Public Class frmOffeneDPInstanzen

    ''' <summary>Instance number and created document types for typ 2 and 3; set before the call.</summary>
    Private m_nreintrag As Integer
    Private m_hacken As String = ""

    ''' <summary>1 the open instances of the employee, 2 stores m_hacken of instance m_nreintrag, 3 deletes it.</summary>
    Public Function Generic_Select(ByVal typ As Integer) As DataTable
        Select Case typ
            Case 1
                Return Statushandling.Prozedur("edex_sp_dpinstanzen_select", "@mitarbeiternr", CInt(MitarbeiterNr))
            Case 2
                Return Statushandling.Prozedur("edex_sp_dpinstanz_update", "@nreintrag", m_nreintrag, "@hacken", m_hacken)
            Case 3
                Return Statushandling.Prozedur("edex_sp_dpinstanz_delete", "@nreintrag", m_nreintrag)
        End Select
        Return New DataTable
    End Function

    Private Sub frmOffeneDPInstanzen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Liste_Laden()
    End Sub

    Private Sub Liste_Laden()
        grdInstanzen.DataSource = Generic_Select(1)
        btnFortsetzen.Enabled = grdInstanzen.Rows.Count > 0
        btnLoeschen.Enabled = grdInstanzen.Rows.Count > 0
    End Sub

    ''' <summary>The grid makes its columns again when the form changes parents: the key columns are hidden each time.</summary>
    Private Sub grdInstanzen_DataBindingComplete(ByVal sender As Object, ByVal e As DataGridViewBindingCompleteEventArgs) Handles grdInstanzen.DataBindingComplete
        For Each spalte As String In New String() {"nreintrag", "Dokumentpaketnr", "dokumentpaketnummern", "hacken", "Profilnr", "IndividuellesDP"}
            If grdInstanzen.Columns.Contains(spalte) Then grdInstanzen.Columns(spalte).Visible = False
        Next
    End Sub

    Private Function Aktuelle_Instanz() As DataRowView
        If grdInstanzen.CurrentRow Is Nothing Then Return Nothing
        Return CType(grdInstanzen.CurrentRow.DataBoundItem, DataRowView)
    End Function

    ''' <summary>
    ''' Creates the package's document types not yet in hacken, one after the other in the editing form; stops when one
    ''' is not created. A finished instance is deleted.
    ''' </summary>
    Private Sub btnFortsetzen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFortsetzen.Click
        Dim r As DataRowView = Aktuelle_Instanz()
        If r Is Nothing Then Exit Sub
        m_nreintrag = CInt(r("nreintrag"))
        Dim partner As String = r("Partner").ToString
        Dim erstellt As New List(Of String)
        For Each t As String In Split(r("hacken").ToString, ";")
            If t <> "" Then erstellt.Add(t)
        Next
        Dim werte As AvaloqDokumentWerte = Nothing
        Dim datei As String = IO.Path.Combine(IO.Path.GetTempPath(), "EDOKA_DP_" & m_nreintrag & ".xml")
        Dim dm As New DocMgmt
        If dm.Get_avq_werte_from_db(datei, m_nreintrag) Then
            werte = New AvaloqDokumentWerte
            werte.init(New IO.FileInfo(datei))
        End If
        Dim profile As DataTable = Statushandling.Prozedur("pv_profil_select", "@mitarbeiternr", CInt(MitarbeiterNr), "@mandantnr", MandantNr)
        Globals.DokumentPaket = True
        Globals.Individuelles_Dokumentpaket = CBool(r("IndividuellesDP"))
        Globals.bckdokument = False
        Globals.EinzelDokument = False
        For Each typ As String In Split(r("dokumentpaketnummern").ToString, ";")
            If typ = "" OrElse erstellt.Contains(typ) Then Continue For
            Dim seit As Date = Now.AddSeconds(-2)
            Dim f As New frmDokumentbearbeitung
            f.Profile = profile
            f.Profilnr = CInt(r("Profilnr"))
            f.Partnernr = partner
            f.Dokumenttypnr = CInt(typ)
            If Not werte Is Nothing Then
                f.avqwerte = werte
                f.FANummer3 = werte.FANummer3
            End If
            f.CreateDocument = True
            f.ShowDialog()
            f.Dispose()
            If Statushandling.Prozedur("sp_avq_spooler_dokument", "@mitarbeiternr", CInt(MitarbeiterNr), "@nrpar00", CInt(Val(partner)), "@dokumenttypnr", CInt(typ), "@seit", seit).Rows.Count = 0 Then Exit For
            erstellt.Add(typ)
            m_hacken = Join(erstellt.ToArray, ";")
            Generic_Select(2)
        Next
        If erstellt.Count >= Split(r("dokumentpaketnummern").ToString, ";").Length Then Generic_Select(3)
        If IO.File.Exists(datei) Then IO.File.Delete(datei)
        Liste_Laden()
    End Sub

    Private Sub btnLoeschen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoeschen.Click
        Dim r As DataRowView = Aktuelle_Instanz()
        If r Is Nothing Then Exit Sub
        If MsgBox("Soll das offene Dokumentpaket """ & r("Dokumentpaket").ToString & """ gelöscht werden?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        m_nreintrag = CInt(r("nreintrag"))
        Generic_Select(3)
        Liste_Laden()
    End Sub

    Private Sub btnSchliessen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSchliessen.Click
        Me.Close()
    End Sub

End Class
