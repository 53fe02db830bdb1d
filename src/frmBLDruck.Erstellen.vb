' Opens document editors for the current partner and document type, and fills the enclosure combo
' box from lookup data. Each of the three creation helpers gives a new editor the user profile,
' profile number, NRPAR00 and anhangdoktype, with CreateDocument set. The barcode and normal
' variants wait on ShowDialog, while the single-document variant opens a non-modal MDI child and
' returns at once. Only the normal variant reads a result back, adding the new document ID to
' DP_Collection.
Imports Microsoft.Office.Interop

Partial Public Class frmBLDruck
    Inherits System.Windows.Forms.Form

#Region "Barcodedokument erstellen"

    Private Function barcodedokument_erstellen(ByVal barcodeid As String) As Boolean
        Me.Cursor = Cursors.WaitCursor
        Dim frmBC As New frmDokumentbearbeitungBC
        ' This is the list position, not a stored value, so it is -1 when nothing is selected.
        frmBC.Edex_Folgestatus = cbdokumentstatus.SelectedIndex
        frmBC.Profile = Me.UserProfile
        frmBC.Profilnr = Me.Profilnr
        frmBC.Partnernr = NRPAR00
        frmBC.BarcodeID = barcodeid
        frmBC.Dokumenttypnr = anhangdoktype
        frmBC.CreateDocument = True
        ' The cursor is reset before ShowDialog so that the modal editor is not shown with the
        ' wait cursor.
        Me.Cursor = Cursors.Default
        frmBC.ShowDialog()
        frmBC.Dispose()
        ' Returns True whatever the user did in the dialog.
        Return True
    End Function

#End Region

#Region "Einzeldokument erstellen"

    Private Function einzeldokument_erstellen() As Boolean
        Me.Cursor = Cursors.WaitCursor
        Dim frmED As New frmDokumentbearbeitungED
        frmED.Profile = Me.UserProfile

        frmED.Profilnr = Me.Profilnr
        frmED.Partnernr = NRPAR00
        frmED.Dokumenttypnr = anhangdoktype
        frmED.CreateDocument = True
        Me.Cursor = Cursors.Default
        frmED.MdiParent = Me.MdiParent
        ' The form is not disposed here because it stays open after this method returns.
        frmED.Show()
        Return True
    End Function

#End Region

#Region "normales Dokument erstellen"

    Private Function normaldokument_erstellen(ByVal colrow As Integer) As Boolean
        Me.Cursor = Cursors.WaitCursor
        Dim frmD As New frmDokumentbearbeitung
        frmD.Profile = Me.UserProfile

        frmD.Profilnr = Me.Profilnr
        frmD.Partnernr = NRPAR00
        frmD.Dokumenttypnr = anhangdoktype
        frmD.CreateDocument = True
        Me.Cursor = Cursors.Default
        frmD.ShowDialog()

        ' An empty ID means the editor produced no document, so nothing is recorded and False is
        ' returned.
        If frmD.w.DokumentID <> "" Then

            Me.Dokumentid = frmD.w.DokumentID

            DP_Collection.Add(Me.Dokumentid)
            ' Dispose comes only after w has been read from the form.
            frmD.Dispose()
            Return True
        Else

            frmD.Dispose()
            Return False
        End If

    End Function

#End Region

#Region "Profil auslesen von Userprofilestabelle"

    Private Function Get_Profile() As DataTable
        ' Any failure, including the exception rethrown below, is passed on by the outer Catch, so
        ' the caller sees the error instead of a table.
        Try
            Dim scmSelect As New SqlClient.SqlCommand
            scmSelect.CommandText = "dbo.pv_profil_select"
            scmSelect.CommandType = CommandType.StoredProcedure
            Dim dttSelect As New DataTable
            Dim adpSelect As New SqlClient.SqlDataAdapter(scmSelect)

            ' Rows are filtered by the employee and client numbers held in Globals.
            scmSelect.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Globals.MitarbeiterNr))
            scmSelect.Parameters.Add(New SqlClient.SqlParameter("@mandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Globals.MandantNr))
            scmSelect.Connection = conn.scoDBConnection


            Try
                ' Fill opens and closes the connection itself if it is closed.
                adpSelect.Fill(dttSelect)
                Return dttSelect
            Catch ex As Exception
                Throw New Exception("Dokumentpaket::Generic_Select::" & scmSelect.CommandText & "::Error occured." & ex.Message, ex)
            Finally
                scmSelect.Dispose()
                adpSelect.Dispose()
            End Try
        Catch
            Throw
        End Try


    End Function

#End Region

    Private Function Get_Anhaenge()
        ' Unbinding first lets the new table be bound from a clean state.
        cbbeilage.DataSource = Nothing
        Dim dttDoktypes As New DataTable
        dttDoktypes = Generic_Select(18)
        cbbeilage.DataSource = dttDoktypes
        cbbeilage.DisplayMember = "Bezeichnung"
        cbbeilage.ValueMember = "Dokumenttypnr"
        cbbeilage.SelectedValue = 0
    End Function

    ''' <summary>
    ''' Wählt die Standard-Beilage für die Grundlage 5, wenn die Checkbox angeklickt wurde.
    ''' -> Diese sollte automatisch als Anhang erstellt werden.
    ''' </summary>
    Private Sub cbgrundlage5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbgrundlage5.CheckedChanged

        If cbgrundlage5.Checked Then

            ' Clearing first leaves no selection when no row is flagged Default.
            Me.cbbeilage.SelectedValue = -1
            Dim dttDoktypes1 As DataTable = Me.Generic_Select(18)
            ' The loop does not stop at a match, so if several rows are flagged Default, the last
            ' one is selected.
            For Each row As DataRow In dttDoktypes1.Rows
                If row("Default") = True Then
                    Me.cbbeilage.SelectedValue = row(0)
                End If
            Next

        Else

            Me.cbbeilage.SelectedValue = -1

        End If

    End Sub
End Class
