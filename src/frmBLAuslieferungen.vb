Imports System.Data.SqlClient

''' <summary>
''' The deliveries of bank-retained mail: the list of all deliveries and their print state (EDOKAMain.mnuauslieferungen),
''' and the actions on one delivery that frmBLDossier, frmBLDruck and frmWatchJob call on an instance that is never shown.
''' Documents are printed through the multiple print (Globals.fMehrfachdruck); the parts of the print job, the delivery's
''' status and its documents are kept by sp_edex_bl_auslieferung_aktion.
''' </summary>
Public Class frmBLAuslieferungen

    ''' <summary>
    ''' Holds the result of the last Load_Data and is replaced on each reload. ContextMenu1_Popup
    ''' reads its row count to tell whether there is any row to act on.
    ''' </summary>
    Private Auslieferungen As New DataTable
    ''' <summary>
    ''' Stays False until the combo box is bound and set to "Alle". Binding it can raise
    ''' SelectedIndexChanged early, and without this flag that event would query with an incomplete
    ''' selection.
    ''' </summary>
    Private m_loaded As Boolean = False

#Region "Liste"

    Private Sub frmBLAuslieferungen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim st As New edokadb.clsEDEX_BL_Status
        Dim stati As DataTable = st.SelectAll()
        st.Dispose()
        ' Adds a row "Alle" with status -1 at the top of the status list. The -1 is passed
        ' unchanged as @status to the list procedure.
        Dim alle As DataRow = stati.NewRow
        alle("BLStatusnr") = -1
        alle("Bezeichnung") = "Alle"
        stati.Rows.InsertAt(alle, 0)
        cbStatus.DisplayMember = "Bezeichnung"
        cbStatus.ValueMember = "BLStatusnr"
        cbStatus.DataSource = stati
        cbStatus.SelectedValue = -1
        ' Set only after the initial value is in place, so this explicit call is the first load.
        m_loaded = True
        Load_Data()
    End Sub

    Private Sub Load_Data()
        ' Runs the query again for the selected status and rebinds the grid, so every action
        ' handler calls this afterwards to show the new states.
        Auslieferungen = Statushandling.Prozedur("dbo.sp_edex_bl_get_auslieferungen", "@status", CInt(cbStatus.SelectedValue))
        AuslList.DataSource = Auslieferungen
        ' Statusnr is hidden after every bind, but ContextMenu1_Popup still reads it from the
        ' current row.
        AuslList.Splits(0).DisplayColumns("Statusnr").Visible = False
    End Sub

    Private Sub cbStatus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbStatus.SelectedIndexChanged
        If m_loaded Then Load_Data()
    End Sub

    Private Sub mnuAktualisieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAktualisieren.Click
        Load_Data()
    End Sub

    Private Sub mnuSchliessen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSchliessen.Click
        Me.Close()
    End Sub

    Private Sub AuslList_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AuslList.MouseDown
        ' Moves the current row to the row under the mouse, so the context menu acts on the
        ' clicked row. A click outside the rows gives a negative index and leaves the current row
        ' as it was.
        If AuslList.RowContaining(e.Y) >= 0 Then AuslList.Bookmark = AuslList.RowContaining(e.Y)
    End Sub

    ''' <summary>
    ''' Both properties read the current row when called, so they follow the Bookmark that MouseDown
    ''' set.
    ''' </summary>
    Private ReadOnly Property alnr() As Integer
        Get
            Return CInt(AuslList.Columns("Nr").Value)
        End Get
    End Property

    Private ReadOnly Property Quittung() As String
        Get
            ' DBNull.ToString gives "", so a delivery without a receipt yields "" and the receipt
            ' items stay disabled.
            Return AuslList.Columns("Quittung").Value.ToString
        End Get
    End Property

    ''' <summary>Offers what the status of the delivery under the mouse allows (status numbers: edex_bl_status).</summary>
    Private Sub ContextMenu1_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu1.Popup
        ' Everything starts disabled, so each early Exit Sub leaves only what was enabled before
        ' it. For example, status 3 with the right to change enables Drucken, PrintOK, PrintNOK,
        ' DruckArchiv and Delete; without that right only Dossier and the receipt items are
        ' enabled.
        For Each itm As MenuItem In ContextMenu1.MenuItems
            itm.Enabled = False
        Next
        If Auslieferungen.Rows.Count = 0 OrElse AuslList.Bookmark < 0 Then Exit Sub
        Dim status As Integer = CInt(AuslList.Columns("Statusnr").Value)
        mnuDossier.Enabled = True
        mnuQuittungAnzeigen.Enabled = Quittung <> ""
        mnuQuittungDrucken.Enabled = Quittung <> ""
        If Not Mutationsberechtigung(CInt(AuslList.Columns("Partner-Nr").Value), Quittung) Then Exit Sub
        mnuQuittungBearbeiten.Enabled = Quittung <> ""
        mnuDrucken.Enabled = (status = 2 Or status = 3)
        mnuPrintOK.Enabled = (status = 3)
        mnuPrintNOK.Enabled = (status = 3)
        mnuDruckArchiv.Enabled = (status = 3 Or status = 4)
        mnuDruckAbbruch.Enabled = (status = 1 Or status = 2)
        mnuAgain.Enabled = (status = 0)
        ' AndAlso makes the print job query run only for status 4. The item is offered only while
        ' some part of the job is below status 4.
        mnuStatuszurueck.Enabled = (status = 4 AndAlso get_druckjobstatus(alnr) < 4)
        mnuDelete.Enabled = (status <> 5)
    End Sub

    Private Sub mnuDossier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDossier.Click
        Dim frm As New frmBLDossier
        frm.NRPar00 = CInt(AuslList.Columns("Partner-Nr").Value)
        frm.Auslieferungnr = alnr
        frm.MdiParent = Me.MdiParent
        frm.Show()
    End Sub

    Private Sub mnuQuittungAnzeigen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuQuittungAnzeigen.Click
        ShowDoc(Quittung, Me)
    End Sub

    Private Sub mnuQuittungBearbeiten_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuQuittungBearbeiten.Click
        EditDok(alnr)
        Load_Data()
    End Sub

    Private Sub mnuDrucken_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDrucken.Click
        ' The part count is read once when the loop starts. With zero parts nothing is printed,
        ' but the list is still reloaded.
        For teil As Integer = 0 To get_parts(alnr) - 1
            PrintDocs(Quittung, Me, alnr, teil)
        Next
        Load_Data()
    End Sub

    Private Sub mnuQuittungDrucken_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuQuittungDrucken.Click
        PrintQuittung(Quittung, Me, alnr)
    End Sub

    Private Sub mnuPrintOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintOK.Click
        For teil As Integer = 0 To get_parts(alnr) - 1
            set_PrintOK(alnr, teil)
        Next
        Load_Data()
    End Sub

    Private Sub mnuPrintNOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintNOK.Click
        For teil As Integer = 0 To get_parts(alnr) - 1
            set_PrintNOK(alnr, teil)
        Next
        Load_Data()
    End Sub

    Private Sub mnuDruckArchiv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDruckArchiv.Click
        Print_And_Arch(Quittung, Me, alnr)
        Load_Data()
    End Sub

    Private Sub mnuDruckAbbruch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDruckAbbruch.Click
        stop_druckauftrag(alnr)
        Load_Data()
    End Sub

    Private Sub mnuAgain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAgain.Click
        neuer_druckauftrag(alnr)
        Load_Data()
    End Sub

    Private Sub mnuStatuszurueck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStatuszurueck.Click
        Aushaendigungsstatus_zuruecksetzen(alnr)
        Load_Data()
    End Sub

    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        ' Reloads only when the user confirmed the deletion.
        If Delete_Aushaendigung(alnr) Then Load_Data()
    End Sub

#End Region

#Region "Aushändigung"

    ''' <summary>A new print job for delivery aushaendigungnr with the documents of the dossier that are not handed over yet.</summary>
    Public Sub Create_PrintJob(ByVal aushaendigungnr As Integer, ByVal bldossier As DataTable)
        ' Attaches only the dossier documents whose auslieferungnr is DBNull. A Nothing table
        ' skips this step, and the print job is still created.
        If Not bldossier Is Nothing Then
            For Each r As DataRow In bldossier.Rows
                If r("auslieferungnr") Is DBNull.Value Then
                    Statushandling.Prozedur("dbo.sp_edex_bl_set_auslieferungdokument", "@alnr", aushaendigungnr, "@dokumentid", r("dokumentid"), "@mitarbeiternr", CInt(MitarbeiterNr))
                End If
            Next
        End If
        ' Uses the same action as neuer_druckauftrag, with part 0.
        Aktion(aushaendigungnr, "druckjob", 0)
    End Sub

    ''' <summary>Prints part part (0 the first, which carries the receipt dokumentid) of the delivery's print job.</summary>
    Public Sub PrintDocs(ByVal dokumentid As String, ByVal owner As Form, ByVal alnr As Integer, ByVal part As Integer)
        Dim archiv As New Collection
        Dim office As New Collection
        ' The receipt goes first, and only in part 0. An empty dokumentid means no receipt is
        ' added.
        If part = 0 And dokumentid <> "" Then office.Add(New clsMehrfachdruck_Data(dokumentid, "", clsMehrfachdruck_Data.Enum_Typ.EDOKA, True, "", "", "", ""))
        ' Each document goes one of three ways. HOST documents go to the archive collection as
        ' HOST type. Documents whose cold id lookup returns "Office" go to the office collection.
        ' All others go to the archive collection under their cold id and DivFnkt.Nova_Partnernr.
        For Each r As DataRow In Statushandling.Prozedur("dbo.sp_edex_bl_get_druckjobdokumente", "@alnr", alnr, "@teil", part).Rows
            If r("dokumentart") = "HOST-Dokumente" Then
                archiv.Add(New clsMehrfachdruck_Data(r("dokumentid"), r("partnernr").ToString, clsMehrfachdruck_Data.Enum_Typ.HOST, False, r("dokumenttypnr").ToString, "", "", r("erstelltam").ToString))
            ElseIf DivFnkt.get_colddokumentid(r("dokumentid"), 0) = "Office" Then
                office.Add(New clsMehrfachdruck_Data(r("dokumentid"), r("partnernr").ToString, clsMehrfachdruck_Data.Enum_Typ.EDOKA, True, "", "", "", ""))
            Else
                archiv.Add(New clsMehrfachdruck_Data(DivFnkt.get_colddokumentid(r("dokumentid"), 0), DivFnkt.Nova_Partnernr, clsMehrfachdruck_Data.Enum_Typ.EDOKA, False, "", "", "", ""))
            End If
        Next
        ' The part is recorded as printed only after DruckAnfrage returns. If DruckAnfrage throws,
        ' no "gedruckt" action is sent.
        fMehrfachdruck.DruckAnfrage(archiv, office)
        Aktion(alnr, "gedruckt", part)
    End Sub

    Public Sub PrintQuittung(ByVal dokumentid As String, ByVal owner As Form, ByVal alnr As Integer)
        Dim office As New Collection
        office.Add(New clsMehrfachdruck_Data(dokumentid, "", clsMehrfachdruck_Data.Enum_Typ.EDOKA, True, "", "", "", ""))
        ' Prints only the receipt, passing an empty archive collection.
        fMehrfachdruck.DruckAnfrage(New Collection, office)
    End Sub

    ''' <summary>Prints the receipt and marks it for archiving: the delivery is handed over.</summary>
    Public Sub Print_And_Arch(ByVal dokumentid As String, ByVal owner As Form, ByVal alnr As Integer)
        ' The receipt is printed before the "archiv" action is recorded.
        PrintQuittung(dokumentid, owner, alnr)
        Aktion(alnr, "archiv", 0)
    End Sub

    Public Sub set_PrintOK(ByVal alnr As Integer, ByVal part As Integer)
        Aktion(alnr, "ok", part)
    End Sub

    Public Sub set_PrintNOK(ByVal alnr As Integer, ByVal part As Integer)
        Aktion(alnr, "nok", part)
    End Sub

    Public Sub stop_druckauftrag(ByVal alnr As Integer)
        Aktion(alnr, "stop", 0)
    End Sub

    Public Sub neuer_druckauftrag(ByVal alnr As Integer)
        Aktion(alnr, "druckjob", 0)
    End Sub

    Public Sub Aushaendigungsstatus_zuruecksetzen(ByVal alnr As Integer)
        Aktion(alnr, "zurueck", 0)
    End Sub

    Public Function Delete_Aushaendigung(ByVal alnr As Integer) As Boolean
        ' Answering No returns False, so the caller skips the reload.
        If MsgBox("Soll die Aushändigung gelöscht werden?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then Return False
        Aktion(alnr, "loeschen", 0)
        Return True
    End Function

    Public Function get_parts(ByVal alnr As Integer) As Integer
        ' Callers number parts from 0 to this count minus 1, as the loops in the menu handlers do.
        Return Druckjobparts(alnr).Rows.Count
    End Function

    ''' <summary>The lowest status of the print job's parts (0 without a print job).</summary>
    Public Function get_druckjobstatus(ByVal alnr As Integer) As Integer
        Dim parts As DataTable = Druckjobparts(alnr)
        If parts.Rows.Count = 0 Then Return 0
        ' Takes the lowest status among the parts. For example, parts with status 2 and 4 give 2,
        ' which allows Statuszurueck in ContextMenu1_Popup.
        Return CInt(parts.Compute("MIN(status)", ""))
    End Function

    ''' <summary>Only a BL manager changes deliveries.</summary>
    Public Function Mutationsberechtigung(ByVal nrpar00 As Integer, ByVal dokumentid As String) As Boolean
        ' Fill runs the procedure, after which the output parameter @istblv holds its result. Only
        ' the value 1 grants the right to change.
        Dim cmd As New SqlCommand("dbo.sp_edex_bl_check_blv", conn.scoDBConnection)
        Dim da As New SqlDataAdapter(cmd)
        Try
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add(New SqlParameter("@nrpar00", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, nrpar00))
            cmd.Parameters.Add(New SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MitarbeiterNr))
            cmd.Parameters.Add(New SqlParameter("@istblv", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))
            cmd.Parameters.Add(New SqlParameter("@istkube", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))
            da.Fill(New DataTable)
            Return cmd.Parameters("@istblv").Value = 1
        Finally
            ' Both objects are disposed whether the call succeeds or throws.
            cmd.Dispose()
            da.Dispose()
        End Try
    End Function

    Public Sub ShowDoc(ByVal dokumentid As String, ByVal owner As Form)
        DivFnkt.ShowDoc(dokumentid, owner)
    End Sub

    ''' <summary>Opens the delivery's receipt for editing.</summary>
    Public Sub EditDok(ByVal alnr As Integer)
        Dim al As New edokadb.clsEDEX_BL_Auslieferung
        al.iAuslieferungnr = alnr
        ' Loads the delivery to get its receipt id. The record object is disposed before the
        ' dialog opens, after that value has been copied.
        al.SelectOne()
        Dim profile As DataTable = Statushandling.Prozedur("dbo.pv_profil_select", "@mitarbeiternr", CInt(MitarbeiterNr), "@mandantnr", MandantNr)
        Dim frm As New frmDokumentbearbeitung
        frm.Profile = profile
        ' Preselects the first profile of the logged-in employee for the current mandant. With no
        ' profiles, frm.Profilnr is not set.
        If profile.Rows.Count > 0 Then frm.Profilnr = profile.Rows(0)("profilnr")
        frm.EditDokumentid = al.sDokumentid_quittung.Value
        frm.EditDokumentidbr = ""
        frm.Dokumentinfobearbeiten = False
        frm.CreateDocument = False
        al.Dispose()
        ' Modal, so mnuQuittungBearbeiten_Click reloads the list only after the dialog closes.
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Function Druckjobparts(ByVal alnr As Integer) As DataTable
        ' Queries again on each call, so get_parts and get_druckjobstatus each make a separate
        ' database round trip.
        Return Statushandling.Prozedur("dbo.SP_edex_bl_get_druckjobparts", "@alnr", alnr)
    End Function

    Private Sub Aktion(ByVal alnr As Integer, ByVal aktion As String, ByVal teil As Integer)
        ' Every change to a delivery goes through this one procedure as an action text with a part
        ' number and the employee number. Actions that apply to the whole delivery pass part 0.
        Statushandling.Prozedur("dbo.sp_edex_bl_auslieferung_aktion", "@alnr", alnr, "@aktion", aktion, "@teil", teil, "@mitarbeiternr", CInt(MitarbeiterNr))
    End Sub

#End Region

End Class
