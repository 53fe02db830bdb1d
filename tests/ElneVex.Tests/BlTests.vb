Imports ElneVex

''' <summary>Bank-retained mail: a delivery made from the partner's dossier and printed from the deliveries list.</summary>
Public Class BlTests
    ''' <summary>
    ''' m_Partner is the lowest partner number among active blkunde rows. Every test in the class
    ''' works on this one partner.
    ''' </summary>
    Private ReadOnly m_Partner As Integer
    ''' <summary>
    ''' m_Vorher is the highest delivery number before the test, or 0 when edex_bl_auslieferung is
    ''' empty. The delivery test treats numbers above it as new, and its cleanup deletes every
    ''' delivery above it.
    ''' </summary>
    Private ReadOnly m_Vorher As Integer

    Public Sub New()
        Ui.Login()
        m_Partner = CInt(TestDb.Scalar("select min(nrpar00) from blkunde where aktiv = 1"))
        m_Vorher = CInt(TestDb.Scalar("select coalesce(max(auslieferungnr), 0) from edex_bl_auslieferung"))
        ' The multi-print form lives in Globals, so it outlives this instance. It is created and
        ' initialised only once, by whichever test runs first.
        If Globals.fMehrfachdruck Is Nothing Then
            Globals.fMehrfachdruck = New frmMehrfachdruck
            Globals.fMehrfachdruck.InitForm()
        End If
    End Sub

    <Fact>
    Public Sub Document_made_without_editing_for_the_customer_is_kept_in_the_BL_dossier()
        ' This reads the active profiles of the logged-in employee in profilnr order, and Rows(0)
        ' below takes the first. An employee with no active profile makes Rows(0) throw before the
        ' document is made.
        Dim profil As New DataTable
        Using da As New SqlDataAdapter("select * from profil where mitarbeiternr = " & Globals.MitarbeiterNr & " and aktiv = 1 order by profilnr", TestDb.ConnectionString)
            da.Fill(profil)
        End Using
        ' As the spooler's direct creation (direkteerstellung 1) makes it; the BL question is answered as preset.
        Dim f As New frmDokumentbearbeitungED
        f.Profile = profil
        f.Profilnr = profil.Rows(0)("profilnr")
        f.Partnernr = CStr(m_Partner)
        f.Dokumenttypnr = 9701
        f.CreateDocument = True
        ' The handler first answers frmBanklagerndverarbeitung with Button1. Before that click it
        ' replaces itself, so the frmHinweismeldung that follows gets OK instead of being cast as
        ' the first dialog again.
        Ui.Dialog = Sub(d)
                        Ui.Dialog = Sub(h) CType(h, frmHinweismeldung).btnOK.PerformClick()
                        CType(d, frmBanklagerndverarbeitung).Button1.PerformClick()
                    End Sub
        Ui.Pump(0)
        f.DoNoEdit()
        Ui.Pump()
        ' No message box may have appeared while the document was made.
        Assert.Empty(Ui.Boxes)
        ' The newest document is taken as the highest dokumentid of type 9701 for the partner,
        ' compared as text.
        Dim id As String = CStr(TestDb.Scalar("select max(dokumentid) from dokument where nrpar00 = @p0 and dokumenttypnr = 9701", m_Partner))
        Try
            Assert.True(CBool(TestDb.Scalar("select bldossier from dokument where dokumentid = @p0", id)))
            Assert.True(CBool(TestDb.Scalar("select bl_scan from dokument where dokumentid = @p0", id)))
        Finally
            f.Dispose()
            Ui.Entfernen(id)
        End Try
    End Sub

    <Fact>
    Public Sub Banklagernd_processing_opened_with_bck_but_not_for_one_document_offers_the_Banklagernd_options()
        Dim f As New frmBanklagerndverarbeitung(m_Partner, True, False)
        Try
            Ui.Open(f)
            Assert.True(f.pnlbck.Visible)
            f.rbbckbldossier.Checked = True
            ' Checking the bck dossier option must fill the follow-up text with text 603 from
            ' Globals.MyTxt.
            Assert.Equal(Globals.MyTxt.gettext(603), f.txtWeitereVerarbeitung.Text)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Dossier_opened_for_a_delivery_selects_that_delivery_not_one_whose_number_starts_alike()
        ' The newer delivery is listed first and its number begins with the older one's.
        Dim alt As Integer = m_Vorher + 1, neu As Integer = alt * 10 + 1
        ' Both deliveries belong to m_Partner, with status 4 and active. The later erstellt_am is
        ' given to neu.
        TestDb.Scalar("insert into edex_bl_auslieferung (auslieferungnr, nrpar00, status, aktiv, erstellt_am) values " &
                      "(@p0, @p2, 4, 1, '2020-01-01'), (@p1, @p2, 4, 1, '2021-01-01')", alt, neu, m_Partner)
        Dim dossier As New frmBLDossier
        Try
            dossier.NRPar00 = m_Partner
            dossier.Auslieferungnr = alt
            Ui.Open(dossier)
            Assert.StartsWith(alt & ":", CStr(dossier.tvdossier.SelectedNode.Tag))
        Finally
            dossier.Close()
            TestDb.Scalar("delete from edex_bl_auslieferung where auslieferungnr in (@p0, @p1)", alt, neu)
        End Try
    End Sub

    <Fact>
    Public Sub Periodic_delivery_that_started_in_the_past_is_saved_with_a_new_end()
        ' A monthly delivery that began a month ago; the user only moves its end, in the dossier's parameters.
        TestDb.Scalar("insert into edex_bl_periodische_auslieferung (nrpar00, auftragsdatum, intervall, intervall1, periodizitaet, " &
                      "erstmals_am, ende, naechstes_ereignis, aktiv) values (@p0, @p1, 2, 1, 'monatlich', @p1, @p2, @p3, 1)",
                      m_Partner, Today.AddMonths(-1), Today.AddYears(1), Today.AddDays(1))
        Dim dossier As New frmBLDossier
        Dim ende As Date
        Try
            dossier.NRPar00 = m_Partner
            Ui.Open(dossier)
            Ui.Dialog = Sub(d)
                            Dim f = CType(d, frmblkundenparameter)
                            ende = f.dtgueltigbis.Value.AddYears(1)
                            f.dtgueltigbis.Value = ende
                            Ui.Press(f.ToolBar1, 1)
                            Ui.Press(f.ToolBar1, 0)
                        End Sub
            ' Toolbar button 2 of the dossier opens frmblkundenparameter, which the handler above
            ' answers.
            Ui.Press(dossier.ToolBar1, 2)
            Assert.Empty(Ui.Boxes)
            Assert.Equal(ende.Date, CDate(TestDb.Scalar("select ende from edex_bl_periodische_auslieferung where nrpar00 = @p0", m_Partner)).Date)
        Finally
            dossier.Close()
            ' Besides deleting the periodic row, cleanup leaves the partner's
            ' bl_periodische_auslieferung flag at 0 for the other tests.
            TestDb.Scalar("delete from edex_bl_periodische_auslieferung where nrpar00 = @p0; " &
                          "update blkunde set bl_periodische_auslieferung = 0 where nrpar00 = @p0", m_Partner)
        End Try
    End Sub

    <Fact>
    Public Sub Delivery_is_created_for_a_partner_and_marked_printed()
        Dim dossier As New frmBLDossier
        Dim liste As New frmBLAuslieferungen
        Try
            dossier.NRPar00 = m_Partner
            Ui.Open(dossier)
            ' In frmBLDruck, cbgrundlage1 is ticked and Weiter is pressed.
            Ui.Dialog = Sub(d)
                            Dim druck = CType(d, frmBLDruck)
                            druck.cbgrundlage1.Checked = True
                            druck.btnWeiter.PerformClick()
                        End Sub
            Ui.Press(dossier.ToolBar1, 1)
            Assert.Empty(Ui.Boxes)
            ' The partner's highest delivery number must exceed m_Vorher, which shows a delivery
            ' was created. Its receipt document must be stored.
            Dim alnr As Integer = CInt(TestDb.Scalar("select max(auslieferungnr) from edex_bl_auslieferung where nrpar00 = @p0", m_Partner))
            Assert.True(alnr > m_Vorher)
            Assert.True(Ui.Gespeichert(CStr(TestDb.Scalar("select dokumentid_quittung from edex_bl_auslieferung where auslieferungnr = @p0", alnr))))
            Ui.Open(liste)
            For i As Integer = 0 To liste.AuslList.Splits(0).Rows.Count - 1
                If CInt(liste.AuslList.Columns("Nr").CellValue(i)) = alnr Then liste.AuslList.Row = i
            Next
            Assert.Equal(alnr, CInt(liste.AuslList.Columns("Nr").Value))
            ' The receipt is edited twice through frmDokumentbearbeitung, each time finished with
            ' Fertig before the next.
            For i As Integer = 1 To 2
                Ui.Dialog = Sub(d) CType(d, frmDokumentbearbeitung).btnWeiter.PerformClick()
                liste.mnuQuittungBearbeiten.PerformClick()
                Assert.Empty(Ui.Boxes)
                Fertig()
            Next
            liste.mnuDrucken.PerformClick()
            ' Printing moves the delivery to status 3, and confirming the print moves it to 4.
            Assert.Equal(3, CInt(TestDb.Scalar("select status from edex_bl_auslieferung where auslieferungnr = @p0", alnr)))
            liste.mnuPrintOK.PerformClick()
            Assert.Equal(4, CInt(TestDb.Scalar("select status from edex_bl_auslieferung where auslieferungnr = @p0", alnr)))
        Finally
            liste.Close()
            dossier.Close()
            ' Receipt documents of all deliveries above m_Vorher are removed first. Then the
            ' document and print-job rows go before the deliveries they name.
            For Each id As Object In Ui.Liste("select dokumentid_quittung from edex_bl_auslieferung where auslieferungnr > @p0", m_Vorher)
                Ui.Entfernen(CStr(id))
            Next
            TestDb.Scalar("delete from edex_bl_auslieferungdokument where auslieferungnr > @p0; delete from edex_bl_druckjob where auslieferungnr > @p0; " &
                          "delete from edex_bl_auslieferung where auslieferungnr > @p0", m_Vorher)
        End Try
    End Sub
End Class
