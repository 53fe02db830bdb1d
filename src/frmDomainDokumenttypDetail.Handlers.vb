' Drives the detail form for one document type: it enables, disables and presets the option
' controls for returned, imported and host documents, and keeps dependent check boxes in step. It
' also keeps information-message rows in the in-memory table dokumentinfomeldungen, which the grid
' InfomeldungList shows, and writes them row by row through a stored procedure. Button handlers
' open a function-selection dialog and insert index-mutation or cancellation records, then reload
' their lists. All database work goes through the shared provider conn and uses the number in the
' Dokumenttypnr text box. The flags IndexMutationNachAbschluss and LoeschungNachAbschluss are set
' after those records change, and closing the form is cancelled while Check_Status returns False.
Option Strict Off
Option Explicit On 

Imports System.Data.SqlClient
Imports ElneVex.AMS.Shared.CommandLine.Builder
Imports ElneVex.Constants
Imports ElneVex.Enums
Imports ElneVex.edokadb
Imports ElneVex.UI.ESS.TypeConverter

Partial Public Class frmDomainDokumenttypDetail
    Inherits System.Windows.Forms.Form

#Region "    Fields"

    ''' <summary>
    ''' Declared WithEvents. cZuRetournieren_CheckedChanged_1 resets its value to 0 on every change
    ''' and enables it only while the return check box is unchecked.
    ''' </summary>
    Private WithEvents mcbbedingteretournierung As MultiComboBox


#End Region

#Region "    Methods"

    ' Dokumentwirdretourniert and Dokumentwirdimportiert display data or not

    ' Initialize controls if user chooses retournieren
    Private Sub fields_Dokumentwirdretourniert()

        cbVertrag.Enabled = True
        cStatusMutation.Enabled = True
        cNichtgeloescht.Enabled = True

        cUnterschriftlinks.Enabled = False
        cUnterschriftrechts.Enabled = False

        CDokumentersetzen.Enabled = True

        cVertraulich.Enabled = True

        cEmailVersand.Enabled = False
        cFunktion_zuweisen.Enabled = False

        ' The signature and e-mail boxes are unchecked as well as disabled, so they cannot stay
        ' checked while the user has no way to change them.
        cUnterschriftlinks.CheckState = CheckState.Unchecked
        cUnterschriftrechts.CheckState = CheckState.Unchecked
        cEmailVersand.CheckState = CheckState.Unchecked

        cbBearbeitungszeit.Enabled = True
        cbMonierung.Enabled = True
        cbAbschluss.Enabled = False
        cbAbschluss.Text = ""

        cbInEdokaDB.Enabled = True

        cbAufbewahrungelektronisch.Enabled = True
        cbAufbewahrungphysisch.Enabled = True

        cZuVercolden.CheckState = CheckState.Unchecked
        cZuVercolden.Enabled = False

        ' Forcing this box to checked raises cZuRetournieren_CheckedChanged_1 whenever the state
        ' actually changes. That handler resets mcbbedingteretournierung to 0 and disables it.
        cZuRetournieren.CheckState = CheckState.Checked
        cZuRetournieren.Enabled = False

        cEingangErsetztAusgang.Enabled = False
        cbDokartAusgang.Enabled = False
        cbDokartEingang.Enabled = True
        cbColdFolder.Enabled = True
        cbobnr.Enabled = True
        cbArchiv.Enabled = True
        rbEtikette.Enabled = True
        cbArchiv.Enabled = True
        cidvnative.CheckState = CheckState.Unchecked
        cidvnative.Enabled = False
        ' This box was disabled a few lines above. This later assignment wins, so the box ends up
        ' enabled.
        cFunktion_zuweisen.Enabled = True
        ' Defaults are applied only for a new document type. Setting SelectedIndex to 1 needs at
        ' least two entries in each combo list, otherwise an ArgumentOutOfRangeException is
        ' thrown.
        If neu Then
            cEingangErsetztAusgang.CheckState = CheckState.Unchecked
            CDokumentersetzen.Checked = False
            cFunktion_zuweisen.Checked = False
            cbDokartAusgang.SelectedIndex = 1
            cbDokartEingang.SelectedIndex = 1
            cbColdFolder.SelectedIndex = 1
            cbArchiv.SelectedIndex = 1
        End If
    End Sub

    ' Initialize controls if user chooses import
    Private Sub fields_Dokumentwirdimportiert()

        cbVertrag.Enabled = True
        cStatusMutation.Enabled = True
        cNichtgeloescht.Enabled = True

        cUnterschriftlinks.Enabled = True
        cUnterschriftrechts.Enabled = True
        CDokumentersetzen.Enabled = True
        cVertraulich.Enabled = True
        cEmailVersand.Enabled = True
        cFunktion_zuweisen.Enabled = True

        ' Unlike the return case, import checks both signature boxes and the status mutation by
        ' default. It only enables cZuRetournieren and leaves its checked state as it is.
        cUnterschriftlinks.Checked = True
        cUnterschriftrechts.Checked = True
        cStatusMutation.Checked = True

        cbBearbeitungszeit.Enabled = True
        cbMonierung.Enabled = True
        cbAbschluss.Enabled = True

        cbInEdokaDB.Enabled = True

        cbAufbewahrungelektronisch.Enabled = True
        cbAufbewahrungphysisch.Enabled = True

        cZuVercolden.Enabled = True
        cZuRetournieren.Enabled = True

        cEingangErsetztAusgang.Enabled = True
        cbDokartAusgang.Enabled = True
        cbDokartEingang.Enabled = True
        cbArchiv.Enabled = True
        cidvnative.Checked = False
    End Sub

    ''' <summary>
    ''' The order matters. The form first selects Kundendossier with tabs 1 and 2 enabled and status
    ''' type 0, and runs cbStatustyp_SelectedIndexChanged in that state. It then switches to Host
    ''' before Handle_StrukturRadiobuttons runs, and only afterwards disables the panels.
    ''' </summary>
    Private Sub fields_hostdokument(ByVal sender As Object, ByVal e As System.EventArgs)

        RBKundendossier.Checked = True
        TabControl1.TabPages(1).Enabled = True
        TabControl1.TabPages(2).Enabled = True
        pnlVorlagenfeld.Enabled = True
        TabDokumentfelder.Enabled = True

        RBKundendossier.Visible = True
        RBHost.Visible = False

        RBHost.Checked = False
        cbStatustyp.SelectedValue = 0

        cbStatustyp_SelectedIndexChanged(sender, e)

        txthostdokumenttyp.Enabled = True

        RBKundendossier.Checked = False
        RBKundendossier.Visible = False
        RBHost.Visible = True
        RBHost.Checked = True

        ' At this point RBHost is checked and RBKundendossier is hidden, so the structure handler
        ' sees the host selection.
        Handle_StrukturRadiobuttons(sender, e)

        ' A host document cannot be combined with import, AMS, creation or return, so those boxes
        ' are cleared and locked.
        cWirdImportiert.Checked = False
        cWirdImportiert.Enabled = False

        cAMSDokument.Checked = False
        cAMSDokument.Enabled = False

        cDokumentwirderstellt.Enabled = False
        cDokumentwirderstellt.Checked = False

        pnlVorlagenfeld.Enabled = False
        TabControl1.TabPages(1).Enabled = False
        TabControl1.TabPages(2).Enabled = False
        CDokumentwirdretourniert.Enabled = False
    End Sub
#End Region

#Region "Panels"

    Private Sub Panel3_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel3.Paint

    End Sub
#End Region

#Region "Menueinträge"

    'menuitem7 -> description: prepare form to create new information message
    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        ' The dialog receives the current type number and status. On OK, its results become one
        ' new row in dokumentinfomeldungen.
        Dim InfomeldungenDialog As New frmInformationsEmpfaenger
        InfomeldungenDialog.fromDokumenttyp = True
        InfomeldungenDialog.Dokumenttypnr = Dokumenttypnr.Text
        InfomeldungenDialog.Statustyp = cbStatustyp.SelectedValue

        InfomeldungenDialog.ShowDialog()

        If InfomeldungenDialog.DialogResult = DialogResult.OK Then
            Dim rc As System.Data.DataRowCollection
            Dim dr As System.Data.DataRow
            rc = dokumentinfomeldungen.Rows
            ' A non-empty remark gets a separator. For example, "Text" becomes "Text", CRLF, a
            ' dashed line, then two CRLFs. An empty remark is left unchanged.
            If Len(InfomeldungenDialog.Bemerkung) > 0 Then
                InfomeldungenDialog.Bemerkung = InfomeldungenDialog.Bemerkung + ControlChars.CrLf + "----------------------" + ControlChars.CrLf + ControlChars.CrLf
            End If
            ' The array order must match the column order of dokumentinfomeldungen. The leading 0
            ' fills the column that the save loop later sends as @dokumentinfomeldungnr, and the
            ' trailing 1 fills the ninth column.
            dr = rc.Add(New Object() {0, _
                    InfomeldungenDialog.Empfaenger, InfomeldungenDialog.Empaengertext, InfomeldungenDialog.Meldungsnr, InfomeldungenDialog.Meldung, _
                    InfomeldungenDialog.Bemerkung, InfomeldungenDialog.Statusnr, _
                    InfomeldungenDialog.Statustext, 1})

            InfomeldungList.Refresh()
        End If
        ' A form shown with ShowDialog is not disposed on close, so it is disposed here after its
        ' properties have been read.
        InfomeldungenDialog.Dispose()

    End Sub

    ''' <summary>
    ''' Returns the filled DataTable, typed as Object. The caller must cast it before binding.
    ''' </summary>
    Private Function Dokumentinfomeldungen_laden() As Object
        ' Summary:
        ' loads all information messages at this document type
        Dim sqlcmdDokumentinfomeldung As New SqlClient.SqlCommand
        Dim dtDokumentinfomeldungen As New DataTable
        Dim sqldaDokumentinfomeldung As New SqlClient.SqlDataAdapter(sqlcmdDokumentinfomeldung)

        With sqlcmdDokumentinfomeldung
            .CommandText = "dbo.SP_Dokumenttypinfomeldung_select"
            .CommandType = CommandType.StoredProcedure
        End With

        sqlcmdDokumentinfomeldung.Connection = conn.scoDBConnection
        Try
            'wenn neuer eintrag mit 0 füllen
            If NeuerEintrag Then
                ' A new entry has no stored number yet, so 0 is sent as the document type.
                sqlcmdDokumentinfomeldung.Parameters.Add(New SqlParameter("@dokumenttypnr", SqlDbType.Int, 4, ParameterDirection.Input, True, _
                 10, 0, "", DataRowVersion.Proposed, 0))
            Else 'Sonst abhängig von Modus mit den entsprechenden Daten füllen
                'Von bestehndem Eintrag füllen
                sqlcmdDokumentinfomeldung.Parameters.Add(New SqlParameter("@dokumenttypnr", SqlDbType.Int, 4, ParameterDirection.Input, True, _
                 10, 0, "", DataRowVersion.Proposed, Val(Dokumenttypnr.Text)))
            End If

            ' If the connection is closed, Fill opens it and closes it again itself.
            sqldaDokumentinfomeldung.Fill(dtDokumentinfomeldungen)

            Return dtDokumentinfomeldungen

        Catch ex As Exception

            ' The user sees the message first, then the wrapped exception carrying the procedure
            ' name is thrown to the caller.
            MsgBox(ex.Message)
            Throw New Exception("Dokumentinfomeldung_Wert::" + _
             sqlcmdDokumentinfomeldung.CommandText + "::Error occured." + ex.Message, ex)

        Finally
            ' Only the command and the adapter are disposed here. The connection belongs to conn
            ' and stays alive.
            sqlcmdDokumentinfomeldung.Dispose()
            sqldaDokumentinfomeldung.Dispose()
        End Try

    End Function

    ' Aus der Grid entfernen, wenn die Nachricht gelöscht wird.
    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        ' The row stays in the table. Only grid column 8 of the current row is set to False, after
        ' which the grid is redrawn and focus returns to the list.
        InfomeldungList.Columns(8).Text = False

        InfomeldungList.Refresh()
        TabControl1.Select()
        InfomeldungList.Select()

    End Sub

    ' Save information messages

    Public Sub Dokumenttypinfomeldungen_Sichern()
        ' Every row is sent, changed or not, each with its own command and its own open/close of
        ' the connection. There is no transaction, so an error on one row stops the loop and
        ' leaves earlier rows already written.
        Dim i As Integer
        For i = 0 To dokumentinfomeldungen.Rows.Count - 1
            Dim sqlcmdDokumenttypinfomeldung As New SqlClient.SqlCommand


            With sqlcmdDokumenttypinfomeldung
                .CommandText = "dbo.SP_Dokumenttypinfomeldungen_sichern"
                .CommandType = CommandType.StoredProcedure
            End With

            sqlcmdDokumenttypinfomeldung.Connection = conn.scoDBConnection

            sqlcmdDokumenttypinfomeldung.Connection.Open()
            Try
                With sqlcmdDokumenttypinfomeldung
                    ' Values are read by column name, so dokumentinfomeldungen must contain these
                    ' columns, or the indexer throws an ArgumentException.
                    .Parameters.Add(New SqlParameter("@dokumentinfomeldungnr", SqlDbType.Int, 4, ParameterDirection.Input, True, _
                    10, 0, "", DataRowVersion.Proposed, dokumentinfomeldungen.Rows(i)("dokumenttypinfomeldungnr")))

                    .Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.Int, 4, ParameterDirection.Input, True, _
                    10, 0, "", DataRowVersion.Proposed, Val(Dokumenttypnr.Text)))

                    .Parameters.Add(New SqlParameter("@empfaenger", SqlDbType.Int, 4, ParameterDirection.Input, True, _
                    10, 0, "", DataRowVersion.Proposed, dokumentinfomeldungen.Rows(i)("empfaengernr")))

                    .Parameters.Add(New SqlParameter("@bemerkung", SqlDbType.VarChar, 1024, ParameterDirection.Input, True, _
                    10, 0, "", DataRowVersion.Proposed, dokumentinfomeldungen.Rows(i)("bemerkung")))

                    .Parameters.Add(New SqlParameter("@meldungstext", SqlDbType.Int, 4, ParameterDirection.Input, True, _
                    10, 0, "", DataRowVersion.Proposed, dokumentinfomeldungen.Rows(i)("meldungstext")))
                    .Parameters.Add(New SqlParameter("@beistatus", SqlDbType.Int, 4, ParameterDirection.Input, True, _
                    10, 0, "", DataRowVersion.Proposed, dokumentinfomeldungen.Rows(i)("beistatus")))
                    .Parameters.Add(New SqlParameter("@aktiv", SqlDbType.Int, 4, ParameterDirection.Input, True, _
                    10, 0, "", DataRowVersion.Proposed, dokumentinfomeldungen.Rows(i)("aktiv")))


                    ' The last two parameters come from MitarbeiterNr and MandantNr rather than
                    ' from the row, so every row carries the same values.
                    .Parameters.Add(New SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, _
                    10, 0, "", DataRowVersion.Proposed, MitarbeiterNr))
                    .Parameters.Add(New SqlParameter("@mandant", SqlDbType.Int, 4, ParameterDirection.Input, True, _
                    10, 0, "", DataRowVersion.Proposed, MandantNr))

                    .ExecuteNonQuery()

                End With

            Catch ex As Exception

                ' Wrapping adds the procedure name. The Finally block still closes the connection
                ' before the exception leaves the loop.
                Throw New Exception(sqlcmdDokumenttypinfomeldung.CommandText + "::Error occured." + ex.Message, ex)

            Finally
                sqlcmdDokumenttypinfomeldung.Connection.Close()
                sqlcmdDokumenttypinfomeldung.Dispose()
            End Try

        Next i
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Saves at once, with no confirmation and no reload afterwards.
        Dokumenttypinfomeldungen_Sichern()
    End Sub

#End Region

#Region "Buttonclick"

    ''' <summary>
    ''' Opens the function list in selection mode. After it closes, one index-mutation record is
    ''' inserted for each selected row.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click


        Dim Funktionen As New frmDomainFunktionsgruppe
        Dim selectedFunktionen As C1.Win.C1TrueDBGrid.SelectedRowCollection
        Dim i As Integer
        Dim lngneueID As Long
        Dim MyKey_Tabelle As New ElneVex.edokadb.clsMyKey_Tabelle
        Dim Dokumentindexmutation As New ElneVex.edokadb.clsDokumentindexmutation

        Funktionen.ToSelect = True
        Funktionen.TransferKey = 0
        Funktionen.Eintragnr = 0
        Funktionen.Refresh()
        Funktionen.Owner = Me
        Funktionen.ShowDialog()

        selectedFunktionen = Funktionen.DomainList.SelectedRows

        Try
        For i = 0 To selectedFunktionen.Count - 1
            MyKey_Tabelle.cpMainConnectionProvider = conn
            lngneueID = MyKey_Tabelle.get_dbkey("dokumentindexmutation")
            Dokumentindexmutation.cpMainConnectionProvider = conn
            Dokumentindexmutation.iIndexmutationnr = lngneueID
            ' CType throws an InvalidCastException on non-numeric text, unlike Val in the loading
            ' method.
            Dokumentindexmutation.iDokumenttypnr = CType(Dokumenttypnr.Text, Integer)
            ' The function number is read from column 0 of the selected grid row.
            Dokumentindexmutation.iFunktionnr = CType(Funktionen.DomainList.Columns(0).CellValue(selectedFunktionen(i)), Integer)
            Dokumentindexmutation.daErstellt_am = Now()
            Dokumentindexmutation.daMutiert_am = Now()
            Dokumentindexmutation.iMutierer = MitarbeiterNr
            Dokumentindexmutation.bAktiv = True
            ' The same record object is reused for every row, with all fields overwritten. The
            ' connection is opened and closed around each single insert.
            conn.OpenConnection()
            Try
                Dokumentindexmutation.Insert()
            Finally
                conn.CloseConnection(True)
            End Try
            ' The flag stays unchanged when nothing was selected.
            IndexMutationNachAbschluss = True

        Next
        Finally
            ' Disposal also runs when an insert fails. In that case the reload after the Try is
            ' skipped, because the exception leaves the method first.
            Dokumentindexmutation.Dispose()
            Funktionen.Dispose()
        End Try
        update_indexmutation() 'DataAdapter neu laden und den Dataview zurücksetzen


    End Sub
    ''' <summary>
    ''' Follows the same flow as Button6_Click, but inserts cancellation records, sets
    ''' LoeschungNachAbschluss and reloads the cancellation list.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click

        Dim Funktionen As New frmDomainFunktionsgruppe
        Dim selectedFunktionen As C1.Win.C1TrueDBGrid.SelectedRowCollection
        Dim i As Integer
        Dim lngneueID As Long
        Dim MyKey_Tabelle As New ElneVex.edokadb.clsMyKey_Tabelle
        Dim Dokumentaufhebung As New ElneVex.edokadb.clsDokumentaufhebung

        Funktionen.ToSelect = True
        Funktionen.TransferKey = 0
        Funktionen.Eintragnr = 0
        Funktionen.Refresh()
        Funktionen.Owner = Me
        Funktionen.ShowDialog()

        selectedFunktionen = Funktionen.DomainList.SelectedRows

        Try
        For i = 0 To selectedFunktionen.Count - 1
            MyKey_Tabelle.cpMainConnectionProvider = conn
            lngneueID = MyKey_Tabelle.get_dbkey("dokumentindexmutation")
            Dokumentaufhebung.cpMainConnectionProvider = conn
            Dokumentaufhebung.iAufhebungnr = lngneueID
            Dokumentaufhebung.iDokumenttypnr = CType(Dokumenttypnr.Text, Integer)
            Dokumentaufhebung.iFunktionnr = CType(Funktionen.DomainList.Columns(0).CellValue(selectedFunktionen(i)), Integer)
            Dokumentaufhebung.daErstellt_am = Now()
            Dokumentaufhebung.daMutiert_am = Now()
            Dokumentaufhebung.iMutierer = MitarbeiterNr
            Dokumentaufhebung.bAktiv = True
            conn.OpenConnection()
            Try
                Dokumentaufhebung.Insert()
            Finally
                conn.CloseConnection(True)
            End Try
            LoeschungNachAbschluss = True

        Next
        Finally
            Dokumentaufhebung.Dispose()
            Funktionen.Dispose()
        End Try
        Update_Aufhebungliste() ' Datadapter neu laden und den Dataview zurücksetzen


    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Writes pending DataSet5 changes. Errors are not caught here, and the flag is set only
        ' when Update succeeds.
        SqlDataAdapter5.Update(DataSet5)
        IndexMutationNachAbschluss = True
    End Sub
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Try
            ' On failure the flag stays unchanged and only a message box is shown.
            SqlDataAdapter6.Update(DataSet6)
            LoeschungNachAbschluss = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "    BDN-Events"

    Private Sub frmDomainDokumenttypDetail_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        ' Closing is blocked while Check_Status returns False, and the user gets standard message
        ' 238.
        If Not Check_Status() Then
            MyMsg.show_standardmessage(238, MsgBoxStyle.Information)
            e.Cancel = True
        End If

    End Sub

#End Region

#Region "  insert_dokumentmutation"

    Private Sub insert_dokumentmutation(ByVal type As Integer)

    End Sub


#End Region

    Private Sub cZuRetournieren_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cZuRetournieren.CheckedChanged
        ' Both branches reset the value to 0, and only Enabled differs.
        If cZuRetournieren.Checked = True Then
            mcbbedingteretournierung.SelectedValue = 0
            mcbbedingteretournierung.Enabled = False
        Else
            mcbbedingteretournierung.SelectedValue = 0
            mcbbedingteretournierung.Enabled = True
        End If
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Dim vorlagenfeldform As New frmAMSOfficeVorlage

        ' Passes DokumentTypkey rather than the text box value. The template fields are reloaded
        ' whatever the dialog result was.
        vorlagenfeldform.Dokumenttypnr = DokumentTypkey
        vorlagenfeldform.ShowDialog()
        vorlagenfeldform.Dispose()

        update_vorlagenfelder()


    End Sub

    Private Sub BtnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHelp.Click
        HTMLHelp.ShowHelpToc("dokumenttyp")
    End Sub

    Private Sub cbsb_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbsb.CheckedChanged
        ' Checking only enables the three dependent boxes. Unchecking clears them first, so no
        ' hidden checked value remains.
        If cbsb.Checked Then
            cbsbnur.Enabled = True
            cbsbedituser.Enabled = True
            cbsbimport.Enabled = True
        Else
            cbsbedituser.Checked = False
            cbsbimport.Checked = False
            cbsbnur.Checked = False
            cbsbedituser.Enabled = False
            cbsbimport.Enabled = False
            cbsbnur.Enabled = False
        End If
    End Sub

    Private Sub cbKDE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbKDE.CheckedChanged
        ' This handler only ever enables the archive box. Unchecking cbKDE leaves it as it is.
        If cbKDE.Checked Then
            If Not cbArchiv.Enabled Then
                cbArchiv.Enabled = True
            End If
        End If
    End Sub

    Private Sub celdokimport_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles celdokimport.CheckedChanged
        ' As with cbKDE, unchecking celdokimport does not disable the box again.
        If celdokimport.Checked Then
            cbAufbewahrungphysisch.Enabled = True
        End If
    End Sub


    ''' <summary>
    ''' Fills the caller's table, passed ByRef, with the rows returned by the stored procedure. If
    ''' the table is not empty, the new rows are added to those already there.
    ''' </summary>
    Private Function Get_ESS_Field_ID_LIst(ByRef table As DataTable) As Int32

        Dim sqlcmdESS_Field_ID_LIst As New SqlClient.SqlCommand
        Dim dtESS_Field_ID_LIst As New DataTable
        Dim sadaESS_Field_ID_LIst As New SqlClient.SqlDataAdapter(sqlcmdESS_Field_ID_LIst)

        With sqlcmdESS_Field_ID_LIst
            .CommandText = "dbo.sp_get_ess_field_class_list"
            .CommandType = CommandType.StoredProcedure

        End With

        sqlcmdESS_Field_ID_LIst.Connection = conn.scoDBConnection

        Try

            sadaESS_Field_ID_LIst.Fill(table)

        Catch ex As Exception

            ' Shows the error and then throws a wrapped exception, the same way as the
            ' information-message loader.
            MsgBox(ex.Message)
            Throw New Exception("sp_get_ess_field_class_list::" + sqlcmdESS_Field_ID_LIst.CommandText + "::Error occured." + ex.Message, ex)

        Finally
            sqlcmdESS_Field_ID_LIst.Dispose()
            sadaESS_Field_ID_LIst.Dispose()
        End Try
    End Function

End Class
