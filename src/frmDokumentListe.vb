' Lists documents found by order, partner and document type, and opens a selected one for editing.
' SearchDocuments fills the table from a stored procedure and drops entries that isbck flags.
' OpenDocument reads the user's profiles and the document record, resets shared flags in Globals,
' and runs status and archive checks that may redirect it to a new copy. It then shows one of two
' edit dialogs. Context menu items reuse OpenDocument or open the partner dossier, and closing the
' form clears shared document values.
Imports ElneVex.Globals

Public Class frmDokumentListe
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    ''' <summary>
    ''' Runs synchronously and returns nothing; any early exit leaves the document unopened.
    ''' </summary>
    Public Sub OpenDocument(ByVal dokumentid As String)

        'ParameterDataSet
        Dim cmd_para As New SqlClient.SqlCommand
        cmd_para.Connection = Globals.conn.scoDBConnection
        cmd_para.CommandText = "dbo.pv_profil_select"
        cmd_para.CommandType = CommandType.StoredProcedure
        Dim profilnr As Integer
        Dim dsProfil As New DataSet
        Dim da_profil As New SqlClient.SqlDataAdapter(cmd_para)
        Dim bineditmode As Boolean
        ' Profiles are read for the current MitarbeiterNr with mandant fixed to 1, sent as text.
        cmd_para.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, MitarbeiterNr))

        cmd_para.Parameters.Add(New SqlClient.SqlParameter("@mandantnr", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, 1))

        cmd_para.Connection = Globals.conn.scoDBConnection
        ' The connection is opened explicitly and closed in Finally, so a failed Fill still
        ' releases it.
        cmd_para.Connection.Open()
        Try
            da_profil.Fill(dsProfil)
        Finally
            cmd_para.Connection.Close()
        End Try
        Dim bedingetretournierung As Boolean = False

        Dim doknr_bedingteRetournierung As String

        Dim objDok As New ElneVex.edokadb.clsDokument

        objDok.sDokumentid = dokumentid
        objDok.cpMainConnectionProvider = Globals.conn
        objDok.SelectOne()
        ' Any exception while reading the conditional-return id, for example from an unset value,
        ' is treated the same as having none.
        Try
            If Not objDok.sBedRDokumentid.Value = "" Then
                bedingetretournierung = True
                doknr_bedingteRetournierung = objDok.sBedRDokumentid.Value
                Globals.Archivfnkt.Inkl_Bedingter_Retournierung = True
                Globals.Archivfnkt.Dokument_Bedingte_Retournierung = doknr_bedingteRetournierung
            Else
                bedingetretournierung = False
                Globals.Archivfnkt.Inkl_Bedingter_Retournierung = False
            End If
        Catch ex As Exception
            bedingetretournierung = False
            Globals.Archivfnkt.Inkl_Bedingter_Retournierung = False
        End Try

        ' Computed before the flags are reset and before any copy is made, so it reflects the
        ' originally requested id.
        Dim bckversion As Boolean = isbck(dokumentid)
        ' These shared flags are cleared here so that the values read further down reflect only
        ' what the following status and archive calls set, not a previously opened document.
        Globals.Dokumentcoldindex_Changed = False
        Globals.DokumentColdIndex_ChangedBR = False
        Globals.dokumentid_changed = False
        Globals.dokumentid_changedbr = False
        Globals.Ersetzte_Dokumente_Reaktivieren = False
        Globals.ersetzte_dokumente_reaktivierenbr = False

        Globals.Archivfnkt.bck = bckversion
        ' Returning False aborts before the cursor changes; the loaded document object is still
        ' disposed.
        If Not Globals.DivFnkt.Status_Dokumentbearbeitung(3, dokumentid, False, "") Then
            objDok.Dispose()
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        ' bck is set only for this check and cleared just below when the check passes; on this
        ' early exit it stays at the value set above.
        If Not Globals.Archivfnkt.check_bereits_archiviert(dokumentid, False, 0) Then

            Application.DoEvents()
            Me.Cursor = Cursors.Default
            objDok.Dispose()
            Exit Sub
        End If
        Globals.Archivfnkt.bck = False
        Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor
        ' Once a new copy exists, the status is recorded for the copy rather than the original id.
        If Globals.dokumentid_changed Then
            Globals.DivFnkt.Status_Dokumentbearbeitung(1, Globals.DokumentID_New_Copy, False, "")
        Else
            Globals.DivFnkt.Status_Dokumentbearbeitung(1, dokumentid, False, "")
        End If

        ' When the conditional-return document was copied, the main document must point to that
        ' copy. If the main document was copied too, the copy is loaded first so the update writes
        ' to it rather than to the original.
        If Globals.dokumentid_changedbr Then
            If Globals.dokumentid_changed Then
                objDok.sDokumentid = Globals.DokumentID_New_Copy
                objDok.SelectOne()
            End If
            objDok.sBedRDokumentid = Globals.DokumentID_New_CopyBR
            Globals.conn.OpenConnection()
            Try
                objDok.Update()
            Finally
                ' The True argument to CloseConnection is passed through as is after the update,
                ' whether or not it succeeded.
                Globals.conn.CloseConnection(True)
            End Try
            objDok.Dispose()
            Globals.DivFnkt.Status_Dokumentbearbeitung(1, Globals.DokumentID_New_CopyBR, False, "")
        Else
            objDok.Dispose()
            Globals.DivFnkt.Status_Dokumentbearbeitung(1, doknr_bedingteRetournierung, False, "")
        End If
        ' The first profile row with standard = True wins. If none qualifies, profilnr stays 0,
        ' which is passed to the dialog unchanged.
        Dim z As Integer = 0
        Dim y As Integer = dsProfil.Tables(0).Rows.Count - 1
        For z = 0 To y
            If dsProfil.Tables(0).Rows(z)("standard") = True Then
                profilnr = dsProfil.Tables(0).Rows(z)("profilnr")
                Exit For
            End If
        Next

        ' Documents flagged by isbck open in the BC dialog, which receives no conditional-return
        ' id.
        If Not bckversion = True Then
            Dim frm As New frmDokumentbearbeitung
            frm.Profilnr = profilnr


            If Globals.dokumentid_changed Then
                frm.EditDokumentid = Globals.DokumentID_New_Copy
            Else
                frm.EditDokumentid = dokumentid
            End If
            If Globals.dokumentid_changedbr Then
                frm.EditDokumentidbr = Globals.DokumentID_New_CopyBR
            Else
                ' When no copy was made, this passes the id read from the record, which is Nothing
                ' if the document had none.
                frm.EditDokumentidbr = doknr_bedingteRetournierung
            End If

            frm.Profile = dsProfil.Tables(0)
            frm.Dokumentinfobearbeiten = False

            frm.CreateDocument = False
            frm.ShowDialog()
            frm.Dispose()
        Else
            Dim frmbc As New frmDokumentbearbeitungBC
            frmbc.Profilnr = profilnr


            If Globals.dokumentid_changed Then
                frmbc.EditDokumentid = Globals.DokumentID_New_Copy

            Else
                frmbc.EditDokumentid = dokumentid
            End If


            frmbc.Profile = dsProfil.Tables(0)
            frmbc.Dokumentinfobearbeiten = False

            frmbc.CreateDocument = False
            frmbc.ShowDialog()
            frmbc.Dispose()
        End If

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Returns the filled table, including rows marked Deleted, so callers should read it through a
    ''' view or check RowState.
    ''' </summary>
    Public Function SearchDocuments(ByVal OrderNr As String, ByVal partnerNr As String, ByVal dokType As String) As DataTable
        'ParameterDataSet
        Dim cmd_para As New SqlClient.SqlCommand
        cmd_para.Connection = Globals.conn.scoDBConnection
        cmd_para.CommandText = "dbo.sp_SearchDocByPNr"
        cmd_para.CommandType = CommandType.StoredProcedure

        Dim documentdata As New DataTable
        Dim da As New SqlClient.SqlDataAdapter(cmd_para)


        cmd_para.Parameters.Add(New SqlClient.SqlParameter("@OrderNR", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, OrderNr))

        cmd_para.Parameters.Add(New SqlClient.SqlParameter("@DokType", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, dokType))
        cmd_para.Parameters.Add(New SqlClient.SqlParameter("@PartnerNr", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, partnerNr))

        cmd_para.Connection = Globals.conn.scoDBConnection
        cmd_para.Connection.Open()
        Try
            da.Fill(documentdata)
        Finally
            cmd_para.Connection.Close()
        End Try
        Dim z As Integer = 0
        Dim x As Integer = documentdata.Rows.Count - 1


        ' Rows loaded by Fill are Unchanged, so Delete only marks them Deleted and leaves them in
        ' Rows. The count and indexes therefore stay stable while the loop runs; with 5 rows, z
        ' still runs 0 to 4 even if row 1 is deleted.
        For z = 0 To x
            If isbck(documentdata.Rows(z)("dokumentid").ToString()) Then
                documentdata.Rows(z).Delete()
            End If
        Next

        Return documentdata

    End Function

    Private Sub DokList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DokList.DoubleClick
        ' Opens whichever document id the list's dokumentid column currently reports.
        OpenDocument(DokList.Columns("dokumentid").Text)
    End Sub

    Private Function isbck(ByVal dokumentid As String) As Boolean
        Dim cmd As New SqlClient.SqlCommand
        cmd.CommandText = "sp_check_bck"
        cmd.CommandType = CommandType.StoredProcedure
        Dim dt As New DataTable
        Dim da As New SqlClient.SqlDataAdapter(cmd)

        Try
            cmd.Connection = globals.conn.scoDBConnection
            ' The id parameter is sized to 22 characters.
            cmd.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, dokumentid))
            cmd.Parameters.Add(New SqlClient.SqlParameter("@isbck", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, 0))
            cmd.Parameters.Add(New SqlClient.SqlParameter("@bcknr", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, 0))
            ' Fill is used only to execute the procedure; the output parameters are populated once
            ' it completes, and the returned rows are discarded.
            da.Fill(dt)
            If cmd.Parameters("@isbck").Value = 1 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' Every failure is rethrown with the procedure name prefixed and the original
            ' exception kept as inner exception.
            Throw New Exception("CheckBCK:" & cmd.CommandText & "::Error occured." & ex.Message, ex)
        Finally
            cmd.Dispose()
            da.Dispose()
            dt.Dispose()

        End Try
    End Function

    Private Sub DokumentBearbeitenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DokumentBearbeitenToolStripMenuItem.Click
        OpenDocument(DokList.Columns("dokumentid").Text)
    End Sub

    Private Sub PartnerdossierAnzeigenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PartnerdossierAnzeigenToolStripMenuItem.Click
        'Partnerdossier anzeigen
        Dim frm As New frmTrefferliste
        ' The dossier is opened as a sibling child of the same MDI parent, and shown before its
        ' fields are filled.
        frm.MdiParent = Me.MdiParent
        frm.Show()

        frm.txtnrpar00.Text = DokList.Columns("PartnerNr").Text
        ' The round trip through CInt normalises the number, so "00123" becomes "123"; non-numeric
        ' text throws here.
        frm.Partnernr = CStr(CInt(DokList.Columns("PartnerNr").Text))
        frm.Partner_Eingegeben = True
        frm.refresh_list(0)
        frm.Refresh_All(True)
        ' After the list is refreshed, the dossier is positioned on the same document using its
        ' numeric document type.
        frm.PosDok(DokList.Columns("dokumentid").Text, CInt(DokList.Columns("DokumentartNummer").Text))
    End Sub

    ''' <summary>
    ''' Clears the shared document values on closing, so they do not leak into the next form that
    ''' uses them.
    ''' </summary>
    Private Sub frmDokumentListe_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If Not IsNothing(Globals.objAvaloqDokumentWerte) Then
            Globals.objAvaloqDokumentWerte.clearAvaloqDokumentWerte()
        End If
    End Sub
End Class
