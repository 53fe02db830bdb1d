' Provides a dialog for editing the status counters of one form letter (sb) and for working on its
' recipient table. The constructor takes copies of the caller's recipient table, and the grid is
' bound to the working copy EmpfData. Saving writes the text boxes back into sb and republishes
' the grid data through ResultatDaten. Menu actions check each recipient document against EDOKA
' through clsDokument, reset print jobs through a stored procedure, and produce EDKB08 import XML
' files. These files are built from a template file found in the temporary-documents path, and
' Insert_datarow fills in one index row per document.
Imports System.IO

Public Class frmSBEdit
    ''' <summary>
    ''' The caller's form letter object: the load handler reads its counters into the text boxes,
    ''' saving writes them back, and the index rows take its number, document type, description and
    ''' Bldossier flag.
    ''' </summary>
    Public sb As edokadb.clsEdex_sb_serienbrief

    ''' <summary>
    ''' Working copy of the recipients that is bound to the grid; every menu action reads or changes
    ''' this table, not the caller's.
    ''' </summary>
    Dim EmpfData As New DataTable
    Public ResultatDaten As New DataTable

    ''' <summary>
    ''' Both tables are taken as copies of daten, so edits in the grid stay out of the caller's
    ''' table until the caller reads ResultatDaten.
    ''' </summary>
    Public Sub New(ByRef serienbrief As edokadb.clsEdex_sb_serienbrief, ByRef daten As DataTable)
        InitializeComponent()
        sb = serienbrief
        EmpfData = daten.Copy
        ResultatDaten = daten.Copy
    End Sub
    Private Sub frmSBEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' An exception from any of these reads skips the remaining text boxes and the grid
            ' binding, and only its message is shown.
            txtStatus.Text = sb.iStatus.Value.ToString
            txtfehlerhaft.Text = sb.iFehlerhaft.Value.ToString
            txtinbearbeitung.Text = sb.iInBearbeitung.Value.ToString
            txterstellt.Text = sb.iErstellt.Value.ToString
            txtgedruckt.Text = sb.iGedruckt.Value.ToString
            txtbestätigt.Text = sb.iBestaetigt.Value.ToString
            txtausgelöst.Text = sb.iAusgeloest.Value.ToString
            txtBLDossier.Text = sb.iBldossier.Value.ToString
            empflist.DataSource = EmpfData
            ' Binding the DataMember to the table's own name makes the grid show EmpfData's rows
            ' directly.
            empflist.DataMember = EmpfData.TableName

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        Close()
    End Sub

    Private Sub SpeichernToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernToolStripMenuItem.Click
        ' The text box contents are assigned straight back into sb's typed fields, so VB converts
        ' the text implicitly on each assignment.
        sb.iStatus = txtStatus.Text
        sb.iFehlerhaft = txtfehlerhaft.Text
        sb.iInBearbeitung = txtinbearbeitung.Text
        sb.iErstellt = txterstellt.Text
        sb.iGedruckt = txtgedruckt.Text
        sb.iBestaetigt = txtbestätigt.Text
        sb.iAusgeloest = txtausgelöst.Text
        sb.iBldossier = txtBLDossier.Text
        ' Clear empties the table object that ResultatDaten held until now; the field then points
        ' to a fresh copy of the grid data, which the caller can read after the dialog closes.
        ResultatDaten.Clear()
        ResultatDaten = EmpfData.Copy

    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged

    End Sub


    Private Sub StatusEmpfängerlisteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusEmpfängerlisteToolStripMenuItem.Click
        Dim status As String = "-99"

        status = InputBox("Status der Einträge in der Empängerliste:", "Status Empfängerliste setzen")
        ' An entered "-99" or a cancelled (empty) answer leaves the rows unchanged. Any other
        ' answer is written into Status on every row.
        If status <> "-99" AndAlso status <> "" Then
            For Each dr As DataRow In EmpfData.Rows
                dr("Status") = status
            Next
        End If
    End Sub

    Private Sub DruckstapelLöschenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DruckstapelLöschenToolStripMenuItem.Click
        If MsgBox("Es werden alle Druckstapel gelöscht. Die Löschung kann nicht mehr rückgängig gemacht werde. Fortfahren?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Druckstapel löschen") = MsgBoxResult.Yes Then
            ' The status code 3 is passed along with this letter's number, and the table the
            ' procedure returns is not used.
            set_druckjobstatus(3, sb.iSerienbriefnr.Value)
        End If
    End Sub

    Private Function set_druckjobstatus(ByVal status As Integer, ByVal serienbriefnr As Integer) As DataTable
        Dim cmd As New SqlClient.SqlCommand
        Dim dt As New DataTable
        Dim adapter As New SqlClient.SqlDataAdapter(cmd)

        cmd.CommandText = "sp_edex_sb_set_druckjobstatus"
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Connection = conn.scoDBConnection
        Try
            cmd.Parameters.Add(New SqlClient.SqlParameter("@druckjobnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 0))
            cmd.Parameters.Add(New SqlClient.SqlParameter("@status", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, status))
            cmd.Parameters.Add(New SqlClient.SqlParameter("@serienbriefnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, serienbriefnr))


            adapter.Fill(dt)
            Return dt

        Catch ex As Exception
            Throw New Exception("sp_check_dokumentreaktivierung" + "::" + cmd.CommandText + "::Error occured." + ex.Message, ex)
        Finally
            cmd.Dispose()
            adapter.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Looks up every recipient row's Dokumentid with clsDokument.SelectOne; an empty result counts
    ''' as missing and adds a "Partnernr: Dokumentid" line to the message.
    ''' </summary>
    Private Sub DokumentePruefenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DokumentePruefenToolStripMenuItem.Click
        Try
            Cursor = Cursors.WaitCursor
            Dim i As Integer
            Dim dt As New DataTable
            Dim meldung As String = "Folgende Dokumente sind nicht im EDOKA:"
            Dim dok As New edokadb.clsDokument
            dok.cpMainConnectionProvider = conn
            For i = 0 To EmpfData.Rows.Count - 1
                dt.Rows.Clear()
                dok.sDokumentid = CType(EmpfData.Rows(i).Item("Dokumentid"), String)
                dt = dok.SelectOne
                If dt.Rows.Count = 0 Then
                    meldung = meldung + vbNewLine + CType(EmpfData.Rows(i).Item("Partnernr").ToString, String) + ": " + CType(EmpfData.Rows(i).Item("Dokumentid").ToString, String)
                End If
            Next
            dt.Dispose()
            dok.Dispose()
            Cursor = Cursors.Default
            ' The message still equals its header only when no line was appended, meaning that
            ' every document was found.
            If meldung <> "Folgende Dokumente sind nicht im EDOKA:" Then
                MsgBox(meldung, MsgBoxStyle.Critical)
            Else
                MsgBox("Alle Dokumente im EDOKA vorhanden.")
            End If
        Catch ex As Exception
            MsgBox("Bei der Prüfung ist ein Fehler aufgetreten:" + ex.Message)
            Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Builds one import file for the selected grid rows, or for the current row when nothing is
    ''' selected. The rows are kept in memory and written to
    ''' "&lt;Serienbriefnr&gt;_EDKB08_Import.xml" in the temporary-documents path.
    ''' </summary>
    Private Sub IndexdatenFürMarkierteDatensätzeGenerierenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IndexdatenFürMarkierteDatensätzeGenerierenToolStripMenuItem.Click
        If File.Exists(Path.Combine(Applikationsdaten.Rows(0).Item("pfad_temporaer_dokumente"), "EDKB08Struktur.xml")) = False Then
            MsgBox("Die Datei 'EDKB08Struktur.xml' muss für diesen Vorgang im Verzeichnis " _
                   + Applikationsdaten.Rows(0).Item("pfad_temporaer_dokumente") + " zur Verfügung stehen.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim importdata As New DataSet
        importdata.ReadXml(Path.Combine(Applikationsdaten.Rows(0).Item("pfad_temporaer_dokumente"), "EDKB08Struktur.xml"))
        ' The template's rows are discarded so that only its column layout is kept; the four added
        ' columns carry data that the template lacks.
        importdata.Tables(0).Rows.Clear()
        importdata.Tables(0).Columns.Add("BLKunde")
        importdata.Tables(0).Columns.Add("Dokumentidbdr")
        importdata.Tables(0).Columns.Add("Dokumentid")
        importdata.Tables(0).Columns.Add("Bezeichnung")
        Dim indexposition As Integer = 0
        Dim dokumentid As String = ""
        If empflist.SelectedRows.Count = 0 Then
            ' With no selection, the Dokumentid column's Text gives the value of the grid's
            ' current row.
            dokumentid = empflist.Columns("Dokumentid").Text
            Insert_datarow(importdata, dokumentid)
        Else
            ' SelectedRows yields row indexes; the loop finds the column captioned "DOKUMENTID"
            ' and reads that row's cell text.
            For Each item As Long In empflist.SelectedRows
                For Each col As C1.Win.C1TrueDBGrid.C1DataColumn In empflist.Columns
                    If col.Caption = "DOKUMENTID" Then
                        dokumentid = col.CellText(item)
                        Insert_datarow(importdata, dokumentid)
                    End If
                Next col
            Next item
        End If
        'Import-Datei generieren
        importdata.WriteXml(Path.Combine(Applikationsdaten.Rows(0).Item("pfad_temporaer_dokumente"), sb.iSerienbriefnr.Value.ToString + "_EDKB08_Import.xml"))
        ' WriteXml above writes the whole DataSet, schema-free, to that path.
        MsgBox("Die Datei " + Path.Combine(Applikationsdaten.Rows(0).Item("pfad_temporaer_dokumente"), sb.iSerienbriefnr.Value.ToString + "_EDKB08_Import.xml") + " mit den generierten Indexdaten wurde erstellt.")

    End Sub

    ''' <summary>
    ''' Adds at most one row to the first table of importdata: Exit For stops at the first recipient
    ''' whose Dokumentid matches, and an id with no match adds nothing. The function sets no return
    ''' value, and callers ignore it.
    ''' </summary>
    Private Function Insert_datarow(ByVal importdata As DataSet, ByVal dokumentid As String)
        For Each dr As DataRow In EmpfData.Rows
            If dr("Dokumentid") = dokumentid Then
                Dim datarow As DataRow
                datarow = importdata.Tables(0).NewRow
                Dim indexposition As Integer
                Try
                    ' Sets up to the first 40 columns to empty strings so that template fields not
                    ' set below are not DBNull. With fewer columns, the out-of-range exception
                    ' ends the loop and the empty Catch swallows it.
                    While indexposition < 40
                        datarow(indexposition) = ""
                        indexposition += 1
                    End While
                Catch
                    'Do-nothing
                End Try
                datarow.Item("Funktion") = "ADD"
                datarow.Item("PARTNERNR") = dr("Partnernr")
                datarow.Item("Dokumenttypnr") = sb.iDokumenttypnr.Value
                datarow.Item("dateiname") = dr("Dokumentid") + ".pdf"
                datarow.Item("Dateiformat") = "PDF"
                datarow.Item("Archivdatum") = Now.ToString
                ' The recipient's Ersteller number is resolved to that employee's sTgnummer, which
                ' is written as the creator; this takes one lookup per row added.
                Dim ma As New edokadb.clsMitarbeiter
                ma.cpMainConnectionProvider = conn
                ma.iMitarbeiternr = CInt(dr("Ersteller"))
                ma.SelectOne()
                datarow.Item("Ersteller") = ma.sTgnummer.Value.ToString
                ma.Dispose()
                datarow.Item("HERKUNFTSAPPLIKATION") = "EDKB09"
                datarow.Item("Dokumentid") = dr("Dokumentid")
                datarow.Item("Dokumentidbdr") = dr("Dokumentidbdr")
                ' BLKunde is copied from the recipient only when the letter's Bldossier is "1";
                ' otherwise it is always "0".
                If sb.iBldossier.Value.ToString = "1" Then
                    datarow.Item("BLKunde") = dr("BLKUNDE")
                Else
                    If dr("BLKunde") = "1" Then
                    End If
                    datarow.Item("BLKunde") = "0"
                End If
                datarow.Item("Bezeichnung") = sb.sBezeichnung.Value
                datarow.Item("DOKUMENTWERT2") = "Serienbriefnr;" + sb.iSerienbriefnr.ToString
                'Datasablle updaten
                importdata.Tables(0).Rows.Add(datarow)
                Exit For
            End If
        Next

    End Function

    ''' <summary>
    ''' Checks every recipient document against EDOKA like the check menu above, but builds index
    ''' rows only for documents that are not found. The rows are split into numbered .IND files.
    ''' </summary>
    Private Sub DokumentePrüfenUndEDKB08StrukturGenerierenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DokumentePrüfenUndEDKB08StrukturGenerierenToolStripMenuItem.Click
        Try
            If File.Exists(Path.Combine(Applikationsdaten.Rows(0).Item("pfad_temporaer_dokumente"), "EDKB08Struktur.xml")) = False Then
                MsgBox("Die Datei 'EDKB08Struktur.xml' muss für diesen Vorgang im Verzeichnis " _
                       + Applikationsdaten.Rows(0).Item("pfad_temporaer_dokumente") + " zur Verfügung stehen.", MsgBoxStyle.Critical)
                Exit Sub
            End If
            Dim importdata As New DataSet
            importdata.ReadXml(Path.Combine(Applikationsdaten.Rows(0).Item("pfad_temporaer_dokumente"), "EDKB08Struktur.xml"))
            importdata.Tables(0).Rows.Clear()
            importdata.Tables(0).Columns.Add("BLKunde")
            importdata.Tables(0).Columns.Add("Dokumentidbdr")
            importdata.Tables(0).Columns.Add("Dokumentid")
            importdata.Tables(0).Columns.Add("Bezeichnung")
            Dim i As Integer
            Dim dateiindex As Integer = 0
            Dim index As Integer = 0
            Cursor = Cursors.WaitCursor
            Dim dateinummer As Integer = 0
            Dim dt As New DataTable
            Dim meldung As String = "Folgende Dokumente sind nicht im EDOKA:"
            Dim dok As New edokadb.clsDokument
            dok.cpMainConnectionProvider = conn
            For i = 0 To EmpfData.Rows.Count - 1
                dt.Rows.Clear()
                dok.sDokumentid = CType(EmpfData.Rows(i).Item("Dokumentid"), String)
                dt = dok.SelectOne
                If dt.Rows.Count = 0 Then
                    Insert_datarow(importdata, dok.sDokumentid.Value)
                    dateiindex += 1
                    index += 1
                    ' A file is written once a batch reaches 51 rows, and then the batch restarts.
                    ' With 120 missing documents, files _0 and _1 each hold 51 rows, and the final
                    ' write after the loop puts 18 rows into _2. When the count is an exact
                    ' multiple of 51, that final file holds no rows.
                    If dateiindex > 50 Then
                        'Import-Datei generieren
                        importdata.WriteXml(Path.Combine(Applikationsdaten.Rows(0).Item("pfad_temporaer_dokumente"), sb.iSerienbriefnr.Value.ToString + "_" + dateinummer.ToString + "_EDKB08_Import.IND"))
                        ' dateinummer goes up only after a full batch, so the final write after
                        ' the loop uses the next free number.
                        dateinummer += 1
                        dateiindex = 0
                        importdata.Tables(0).Rows.Clear()

                    End If
                End If
            Next
            'Import-Datei generieren
            importdata.WriteXml(Path.Combine(Applikationsdaten.Rows(0).Item("pfad_temporaer_dokumente"), sb.iSerienbriefnr.Value.ToString + "_" + dateinummer.ToString + "_EDKB08_Import.IND"))
            dt.Dispose()
            dok.Dispose()
            Cursor = Cursors.Default
            ' index counts every missing document across all files; "(X)" in the message stands
            ' for the file numbers 0, 1, and so on.
            MsgBox("Indexdaten für " + index.ToString + " Datensätze generiert" + vbNewLine + vbNewLine + _
                    "Die Datei(en) " + Path.Combine(Applikationsdaten.Rows(0).Item("pfad_temporaer_dokumente"), sb.iSerienbriefnr.Value.ToString + "_(X)_EDKB08_Import.IND") + " mit den generierten Indexdaten wurde erstellt.")
        Catch ex As Exception
            ' An error leaves any files already written in place, and only the cursor is restored.
            MsgBox("Bei der Prüfung ist ein Fehler aufgetreten:" + ex.Message)
            Cursor = Cursors.Default
        End Try
    End Sub
End Class
