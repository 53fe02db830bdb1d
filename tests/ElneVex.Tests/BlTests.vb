Imports ElneVex

''' <summary>Bank-retained mail: a delivery made from the partner's dossier and printed from the deliveries list.</summary>
Public Class BlTests
    Private ReadOnly m_Partner As Integer
    Private ReadOnly m_Vorher As Integer

    Public Sub New()
        Ui.Login()
        m_Partner = CInt(TestDb.Scalar("select min(nrpar00) from blkunde where aktiv = 1"))
        m_Vorher = CInt(TestDb.Scalar("select coalesce(max(auslieferungnr), 0) from edex_bl_auslieferung"))
        If Globals.fMehrfachdruck Is Nothing Then
            Globals.fMehrfachdruck = New frmMehrfachdruck
            Globals.fMehrfachdruck.InitForm()
        End If
    End Sub

    <Fact>
    Public Sub Delivery_is_created_for_a_partner_and_marked_printed()
        Dim dossier As New frmBLDossier
        Dim liste As New frmBLAuslieferungen
        Try
            dossier.NRPar00 = m_Partner
            Ui.Open(dossier)
            Ui.Dialog = Sub(d)
                            Dim druck = CType(d, frmBLDruck)
                            druck.cbgrundlage1.Checked = True
                            druck.btnWeiter.PerformClick()
                        End Sub
            Ui.Press(dossier.ToolBar1, 1)
            Assert.Empty(Ui.Boxes)
            Dim alnr As Integer = CInt(TestDb.Scalar("select max(auslieferungnr) from edex_bl_auslieferung where nrpar00 = @p0", m_Partner))
            Assert.True(alnr > m_Vorher)
            Assert.True(Ui.Gespeichert(CStr(TestDb.Scalar("select dokumentid_quittung from edex_bl_auslieferung where auslieferungnr = @p0", alnr))))
            Ui.Open(liste)
            For i As Integer = 0 To liste.AuslList.Splits(0).Rows.Count - 1
                If CInt(liste.AuslList.Columns("Nr").CellValue(i)) = alnr Then liste.AuslList.Row = i
            Next
            Assert.Equal(alnr, CInt(liste.AuslList.Columns("Nr").Value))
            liste.mnuDrucken.PerformClick()
            Assert.Equal(3, CInt(TestDb.Scalar("select status from edex_bl_auslieferung where auslieferungnr = @p0", alnr)))
            liste.mnuPrintOK.PerformClick()
            Assert.Equal(4, CInt(TestDb.Scalar("select status from edex_bl_auslieferung where auslieferungnr = @p0", alnr)))
        Finally
            liste.Close()
            dossier.Close()
            For Each id As Object In Ui.Liste("select dokumentid_quittung from edex_bl_auslieferung where auslieferungnr > @p0", m_Vorher)
                Ui.Entfernen(CStr(id))
            Next
            TestDb.Scalar("delete from edex_bl_auslieferungdokument where auslieferungnr > @p0; delete from edex_bl_druckjob where auslieferungnr > @p0; " &
                          "delete from edex_bl_auslieferung where auslieferungnr > @p0", m_Vorher)
        End Try
    End Sub
End Class
