' Lists problem documents for the current function code and lets the user save, view, search,
' delete or resume them, keeping the form open until the list is dealt with. refresh_list merges
' the rows from DocMgmt.check_doc with .olib recovery files in the temporary documents folder that
' the file watcher does not track, and binds the result to the grid. The context menu enables its
' items from the selected row, and most actions call refresh_list again afterwards. Closing and
' the toolbar hide the form instead of closing it, unless a forced exit or a hidden label has set
' hiddenbuttonpressed. Resuming an .olib file rebuilds a WordLib from its tables and reopens the
' document in Word or Excel.
Partial Public Class frmDefekteDokumente

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()
        'Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

    ''' <summary>
    ''' Set by clicking the hidden labels, or by the toolbar when fnkt is 3 or showlogin is true.
    ''' Once set, it lets the Closing handler close the form instead of hiding it. Nothing in this
    ''' class sets it back to False.
    ''' </summary>
    Dim hiddenbuttonpressed As Boolean = False
    Private m_start As Boolean
    Private m_fnkt As Integer
    ''' <summary>
    ''' The getter returns False whatever was stored, and the setter only writes m_start, so the
    ''' Start test in the Closing handler reads False.
    ''' </summary>
    Public Property Start() As Boolean
        Get
            Return False
        End Get
        Set(ByVal Value As Boolean)
            m_start = Value
        End Set
    End Property
    ''' <summary>
    ''' Function code passed to DocMgmt.check_doc to choose which documents are listed. Hiding the
    ''' form resets it to 1, and a value of 3 makes the toolbar count as a hidden button press.
    ''' </summary>
    Public Property fnkt() As Integer
        Get
            Return m_fnkt
        End Get
        Set(ByVal Value As Integer)
            m_fnkt = Value
        End Set
    End Property
    Private mt As DataTable
    ''' <summary>
    ''' Table bound to the grid. refresh_list replaces it on each call, and the delete handler
    ''' removes rows from it directly.
    ''' </summary>
    Public Property t() As DataTable
        Get
            Return mt
        End Get
        Set(ByVal Value As DataTable)
            mt = Value
        End Set
    End Property
    ''' <summary>
    ''' Button 1 only refreshes the list. Button 0 and any other button fall through to the closing
    ''' logic, which hides the form. The exception is when ProblemDokumentZwingend and
    ''' Bearbeitung_Problemdokumente are set and the grid still has rows: then standard message 230
    ''' is shown and the form stays.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Dim index As Integer
        index = ToolBar1.Buttons.IndexOf(e.Button)
        Select Case index
            Case 0
            Case 1
                refresh_list()
                Return
        End Select
        ' When fnkt is 3 or showlogin is true, hiddenbuttonpressed is set. Through the test below,
        ' this also clears Bearbeitung_Problemdokumente, so in these cases the form is always
        ' hidden.
        If fnkt = 3 Then
            hiddenbuttonpressed = True
        End If
        If Applikationsdaten.Rows(0)("showlogin") = True Then
            hiddenbuttonpressed = True
            Bearbeitung_Problemdokumente = False
        End If
        If hiddenbuttonpressed Then
            Bearbeitung_Problemdokumente = False
        End If
        If ProblemDokumentZwingend Then
            If Bearbeitung_Problemdokumente And C1TrueDBGrid1.Splits(0).Rows.Count > 0 Then
                MyMsg.show_standardmessage(230, MsgBoxStyle.Critical)
                Return
            Else
                Bearbeitung_Problemdokumente = False
                Me.Hide()
                fnkt = 1
                Return
            End If
        Else
            Bearbeitung_Problemdokumente = False
            Me.Hide()
            fnkt = 1
            Return
        End If
    End Sub
    ''' <summary>
    ''' Stores the selected row's temporary file back into the database. The path joins the
    ''' temporary folder setting directly with the hidden Dokumentname column, so that setting must
    ''' end with a separator. The status is reset and the row's .olib files removed only after a
    ''' successful save; the list is refreshed either way.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Dim d As New DocMgmt
        Dim pfad As String
        pfad = Applikationsdaten.Rows(AppldataRow)("pfad_temporaer_dokumente") + C1TrueDBGrid1.Columns("Dokumentname").Text
        If d.Save_To_DB(C1TrueDBGrid1.Columns(0).Text, pfad) Then
            PerfMon.Insert_DocRestore("Dokument auf DB gespeichert: " + C1TrueDBGrid1.Columns(0).Text)
            DivFnkt.Status_Dokumentbearbeitung(2, C1TrueDBGrid1.Columns(0).Text, False, "")
            delete_olib(C1TrueDBGrid1.Columns("Dokumentid").Text)
        Else
            MsgBox("Das Dokumente konnte nicht in der Datenbank gespeichert werden.")
        End If
        refresh_list()
    End Sub
    ''' <summary>
    ''' Deletes recovery files named like '&lt;anything&gt;_&lt;dokumentid&gt;.olib' in the top
    ''' level of the temporary folder only. A file without the underscore before the id is not
    ''' matched.
    ''' </summary>
    Private Sub delete_olib(ByVal dokumentid As String)
        Dim Files() As String
        Files = System.IO.Directory.GetFiles(Applikationsdaten.Rows(AppldataRow)("pfad_temporaer_dokumente"), "*_" + dokumentid + ".olib", IO.SearchOption.TopDirectoryOnly)
        If Files.Count > 0 Then
            Dim File As String
            For Each File In Files
                System.IO.File.Delete(File)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Releases the selected entry by resetting its status with code 2 and logging it, without
    ''' trying to save the file first.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        DivFnkt.Status_Dokumentbearbeitung(2, C1TrueDBGrid1.Columns(0).Text, False, "")
        PerfMon.Insert_DocRestore("Dokumenteintrag ohne Speicherversuch gelöscht: " + C1TrueDBGrid1.Columns(0).Text)
        refresh_list()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid source. Rows from check_doc get an empty Tempfile marker. Each .olib file
    ''' whose document id the watcher does not track adds a row marked '*', and the context menu
    ''' uses that marker to enable MenuItem10.
    ''' </summary>
    Public Sub refresh_list()
        Dim doc As New DocMgmt
        Dim i As Integer
        t = doc.check_doc(fnkt)
        t.Columns.Add("Tempfile")
        Dim row As DataRow
        For Each row In t.Rows
            row("Tempfile") = ""
        Next
        doc = Nothing

        Dim files() As String
        files = System.IO.Directory.GetFiles(Applikationsdaten.Rows(AppldataRow)("pfad_temporaer_dokumente"), "*.olib", IO.SearchOption.TopDirectoryOnly)

        ' Any .olib file in the folder switches UseOlibFile on; this method never sets it back to
        ' False.
        If files.Count > 0 Then
            UseOlibFile = True
        End If
        If UseOlibFile Then
            Dim files2() As String
            Dim file As String
            Dim docid As String
            files2 = System.IO.Directory.GetFiles(Applikationsdaten.Rows(AppldataRow)("pfad_temporaer_dokumente"), "*.olib", IO.SearchOption.TopDirectoryOnly)
            For Each file In files2
                ' The id is the last 22 characters before the extension. For
                ' 'C:\tmp\x_ABCDEFGHIJKLMNOPQRSTUV.olib', dropping 5 characters removes '.olib',
                ' and Right(…, 22) yields 'ABCDEFGHIJKLMNOPQRSTUV'. This matches the 22-character
                ' dokumentid parameter of the delete procedure.
                docid = Microsoft.VisualBasic.Left(file, Microsoft.VisualBasic.Len(file) - 5)
                docid = Microsoft.VisualBasic.Right(docid, 22)
                Dim ft As DataTable
                Dim newrow As DataRow
                Dim exist_in_wachfile As Boolean = False
                Dim f As Wachfile
                ft = t
                ' Files whose document is still in the watcher's FilesToWatch list are skipped, so
                ' only untracked recovery files add rows.
                For Each f In NewFileWacher.FilesToWatch
                    If f.Dokumentid = docid Then
                        exist_in_wachfile = True
                    End If
                Next
                If exist_in_wachfile = False Then
                    newrow = ft.NewRow
                    Dim localdocument As edokadb.clsDokument
                    Dim localpartner As edokadb.clsPartner
                    Dim lcldokumenttyp As edokadb.clsDokumenttyp
                    localdocument = New edokadb.clsDokument
                    localpartner = New edokadb.clsPartner
                    lcldokumenttyp = New edokadb.clsDokumenttyp
                    localdocument.cpMainConnectionProvider = conn
                    localpartner.cpMainConnectionProvider = conn
                    lcldokumenttyp.cpMainConnectionProvider = conn
                    localdocument.sDokumentid = docid
                    localdocument.SelectOne()
                    ' If the partner or document type lookup or any field read fails, the catch
                    ' fills a row with only the id and the '*' marker, so the file still appears.
                    ' Such a row has an empty Kurzbezeichnung, which later disables most context
                    ' menu items.
                    Try
                        localpartner.iNRPAR00 = localdocument.iNrpar00
                        localpartner.SelectOne()
                        lcldokumenttyp.iDokumenttypnr = localdocument.iDokumenttypnr
                        lcldokumenttyp.SelectOne()
                        newrow("Dokumentid") = docid
                        newrow("PartnerNr") = localpartner.iNRPAR00.ToString
                        newrow("Kurzbezeichnung") = localpartner.sBKPAR00.ToString
                        newrow("Erstellt am") = localdocument.daErstelltam.ToString
                        newrow("Dokument") = lcldokumenttyp.sBezeichnung.ToString
                        newrow("Dokumentname") = localdocument.sDokumentname.ToString
                        newrow("Tempfile") = "*"
                        ft.Rows.Add(newrow)
                    Catch
                        newrow("Dokumentid") = docid
                        newrow("PartnerNr") = DBNull.Value
                        newrow("Kurzbezeichnung") = ""
                        newrow("Erstellt am") = DBNull.Value
                        newrow("Dokument") = ""
                        newrow("Dokumentname") = ""
                        newrow("Tempfile") = "*"
                        ft.Rows.Add(newrow)
                    End Try
                    localdocument.Dispose()
                    localpartner.Dispose()
                    lcldokumenttyp.Dispose()
                End If
            Next
        End If
        ' The dokumentname column is hidden but still needed by MenuItem1 and the popup to build
        ' the temporary file path.
        C1TrueDBGrid1.DataSource = t
        C1TrueDBGrid1.DataMember = t.TableName
        For i = 0 To C1TrueDBGrid1.Columns.Count - 1
            C1TrueDBGrid1.Splits(0).DisplayColumns(i).AutoSize()
        Next i
        C1TrueDBGrid1.Splits(0).DisplayColumns("dokumentname").Visible = False
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        DivFnkt.ShowDoc(C1TrueDBGrid1.Columns(0).Text, Me)
    End Sub

    Private Sub frmDefekteDokumente_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The four .olib-related items are shown only if UseOlibFile is already set; Activated
        ' repeats this after refresh_list.
        If UseOlibFile = True Then
            MenuItem9.Visible = True
            MenuItem8.Visible = True
            MenuItem10.Visible = True
            MenuItem11.Visible = True
        Else
            MenuItem9.Visible = False
            MenuItem8.Visible = False
            MenuItem10.Visible = False
            MenuItem11.Visible = False
        End If
        ' Label4 always takes the form's back color, and Label5 does when showlogin is false. They
        ' blend into the form while still reacting to clicks.
        Label4.BackColor = Me.BackColor
        If Applikationsdaten.Rows(0)("showlogin") = False Then
            Label5.BackColor = Me.BackColor
        End If


        Dim i As Integer
        For i = 0 To C1TrueDBGrid1.Columns.Count - 1
            C1TrueDBGrid1.Splits(0).DisplayColumns(i).AutoSize()
        Next i
        C1TrueDBGrid1.Splits(0).DisplayColumns("dokumentname").Visible = False
    End Sub

    ''' <summary>
    ''' An empty grid disables items 1 to 8. Otherwise items 1 and 3 to 7 are enabled, while
    ''' MenuItem2 keeps its previous state. The checks below then override these: MenuItem1 needs
    ''' the temporary file to exist, MenuItem8 needs a matching .olib file, and a row without
    ''' Kurzbezeichnung loses items 3, 4, 5 and 8.
    ''' </summary>
    Private Sub ContextMenu1_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu1.Popup
        If C1TrueDBGrid1.Splits(0).Rows.Count = 0 Then
            MenuItem1.Enabled = False
            MenuItem2.Enabled = False
            MenuItem3.Enabled = False
            MenuItem4.Enabled = False
            MenuItem5.Enabled = False
            MenuItem6.Enabled = False
            MenuItem7.Enabled = False
            MenuItem8.Enabled = False
        Else
            MenuItem1.Enabled = True
            MenuItem3.Enabled = True
            MenuItem4.Enabled = True
            MenuItem5.Enabled = True
            MenuItem6.Enabled = True
            MenuItem7.Enabled = True
        End If

        Dim pfad As String
        pfad = Applikationsdaten.Rows(AppldataRow)("pfad_temporaer_dokumente") + C1TrueDBGrid1.Columns("Dokumentname").Text


        If System.IO.File.Exists(pfad) Then
            MenuItem1.Enabled = True
        Else
            MenuItem1.Enabled = False
        End If
        MenuItem8.Enabled = False
        Dim tempolibfile() As String
        tempolibfile = System.IO.Directory.GetFiles(Applikationsdaten.Rows(AppldataRow)("pfad_temporaer_dokumente"), "*" + C1TrueDBGrid1.Columns("Dokumentid").Text + ".olib", IO.SearchOption.TopDirectoryOnly)
        ' With an empty Dokumentid the pattern becomes '*.olib' and matches every recovery file,
        ' so the id check keeps MenuItem8 disabled in that case.
        If tempolibfile.Length > 0 And C1TrueDBGrid1.Columns("Dokumentid").Text <> "" Then
            MenuItem8.Enabled = True
        End If


        If C1TrueDBGrid1.Columns("Kurzbezeichnung").Text = "" Then
            MenuItem4.Enabled = False
            MenuItem5.Enabled = False
            MenuItem3.Enabled = False
            MenuItem8.Enabled = False
        End If
        ' Only rows added from .olib files carry the '*' marker, so only they allow deleting
        ' temporary data.
        If C1TrueDBGrid1.Columns("Tempfile").Text = "" Then
            MenuItem10.Enabled = False
        Else
            MenuItem10.Enabled = True

        End If
    End Sub

    ''' <summary>
    ''' Opens the selected document through an invisible search form. The id goes into its search
    ''' box, Show_Doc runs, and the form is then hidden and disposed.
    ''' </summary>
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Dim frmsearchdoc As New frmSearchDoc

        frmsearchdoc.txtbcknr.Text = C1TrueDBGrid1.Columns("Dokumentid").Text
        frmsearchdoc.Visible = False
        frmsearchdoc.Visible = False
        frmsearchdoc.MdiParent = Me.MdiParent
        frmsearchdoc.Show_Doc()
        frmsearchdoc.Hide()
        frmsearchdoc.Dispose()


    End Sub

    ''' <summary>
    ''' Deletes the selected document after asking for a reason, which is cut to 254 characters; a
    ''' 300-character text keeps its first 254. After the stored procedure runs, the status is reset
    ''' and every temporary file matching '*&lt;id&gt;.*' is deleted. The current grid row is then
    ''' removed from t instead of reloading the list. Errors are rethrown with the procedure name,
    ''' and the command is disposed and the connection closed in every case.
    ''' </summary>
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click


        Dim dirs() As String
        Dim dir As String

        Dim frmloe As New frmLoeschgrund
        frmloe.txtLoeschgrund.Text = ""
        frmloe.ShowDialog()
        If frmloe.DialogResult = Windows.Forms.DialogResult.OK Then


            Dim cmddoc As New SqlClient.SqlCommand
            cmddoc.CommandText = "dbo.SP_Dokument_delete"
            cmddoc.CommandType = CommandType.StoredProcedure
            cmddoc.Connection = conn.scoDBConnection
            Dim loeschgrund As String
            Call conn.OpenConnection()
            Try
                If frmloe.txtLoeschgrund.Text.Length > 254 Then
                    loeschgrund = frmloe.txtLoeschgrund.Text.Substring(0, 254)
                Else
                    loeschgrund = frmloe.txtLoeschgrund.Text
                End If
                cmddoc.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, _
               22, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", _
               DataRowVersion.Proposed, C1TrueDBGrid1.Columns("dokumentid").Value))

                cmddoc.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiter", SqlDbType.Int, _
                4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", _
                DataRowVersion.Proposed, MitarbeiterNr))

                cmddoc.Parameters.Add("@loeschgrund", loeschgrund)
                cmddoc.ExecuteNonQuery()
                DivFnkt.Status_Dokumentbearbeitung(2, C1TrueDBGrid1.Columns(0).Text, False, "")
                dirs = System.IO.Directory.GetFiles(Applikationsdaten.Rows(AppldataRow)("pfad_temporaer_dokumente"), "*" + C1TrueDBGrid1.Columns("Dokumentid").Text + ".*", IO.SearchOption.TopDirectoryOnly)
                For Each dir In dirs
                    IO.File.Delete(dir)
                Next dir
                Dim row As DataRow
                row = t.Rows(C1TrueDBGrid1.Row)
                t.Rows.Remove(row)
                C1TrueDBGrid1.Rebind()
                Dim i As Integer
                For i = 0 To C1TrueDBGrid1.Columns.Count - 1
                    C1TrueDBGrid1.Splits(0).DisplayColumns(i).AutoSize()
                Next i

            Catch ex As Exception
                Throw New Exception("Dokument löschen::" + cmddoc.CommandText + "::Error occured." + ex.Message, ex)
            Finally
                cmddoc.Dispose()
                Call conn.CloseConnection(True)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Reloads the list on every activation, then shows or hides the .olib items, because
    ''' refresh_list may just have set UseOlibFile.
    ''' </summary>
    Private Sub frmDefekteDokumente_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        If Applikationsdaten.Rows(0)("showlogin") = False Then
            Label5.BackColor = Me.BackColor
        End If

        refresh_list()
        If UseOlibFile = True Then
            MenuItem9.Visible = True
            MenuItem8.Visible = True
            MenuItem10.Visible = True
            MenuItem11.Visible = True
        Else
            MenuItem9.Visible = False
            MenuItem8.Visible = False
            MenuItem10.Visible = False
            MenuItem11.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Closing is cancelled and the form hidden instead, except on a global forced exit or after a
    ''' hidden button press, which let it close. While Bearbeitung_Problemdokumente is set and rows
    ''' remain, message 230 is shown and the form stays open. Unlike the toolbar, this handler does
    ''' not check ProblemDokumentZwingend.
    ''' </summary>
    Private Sub frmDefekteDokumente_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If Global_ForceExit Then
            Exit Sub
        End If

        If hiddenbuttonpressed Then
            Bearbeitung_Problemdokumente = False
            Exit Sub
        End If
        If Start And C1TrueDBGrid1.Splits(0).Rows.Count < 1 Then
            Start = False

            e.Cancel = True
            fnkt = 1
            Me.Hide()
            Exit Sub
        End If
        If Bearbeitung_Problemdokumente And C1TrueDBGrid1.Splits(0).Rows.Count > 0 Then
            MyMsg.show_standardmessage(230, MsgBoxStyle.Critical)
            e.Cancel = True
            Exit Sub
        Else
            Bearbeitung_Problemdokumente = False
            e.Cancel = True
            fnkt = 1
            Me.Hide()
            Exit Sub
        End If

    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        refresh_list()
    End Sub

    ''' <summary>
    ''' Has the same effect as clicking Label4: the next close goes through, and the processing flag
    ''' is cleared.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        hiddenbuttonpressed = True
        Bearbeitung_Problemdokumente = False
    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click
        hiddenbuttonpressed = True
        Bearbeitung_Problemdokumente = False
    End Sub

    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label5.Click
        ' Label5 counts as a hidden button only when showlogin is true.
        If Applikationsdaten.Rows(0)("showlogin") = True Then
            hiddenbuttonpressed = True
            Bearbeitung_Problemdokumente = False
        End If
    End Sub

    ''' <summary>
    ''' Resumes editing from each recovery file of the selected document. A file that reads into no
    ''' tables stops the whole loop with a message. refresh_list runs after each file, so the grid
    ''' reflects any file that restart_dokumentbearbeitung deleted.
    ''' </summary>
    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click

        Dim files() As String
        Dim file As String
        files = System.IO.Directory.GetFiles(Applikationsdaten.Rows(AppldataRow)("pfad_temporaer_dokumente"), "*" + C1TrueDBGrid1.Columns("Dokumentid").Text + ".olib", IO.SearchOption.TopDirectoryOnly)
        For Each file In files
            Dim olibdata As New DataSet
            olibdata.ReadXml(file)
            If olibdata.Tables.Count < 1 Then
                MsgBox("Die Wiederaufnahme der Dokumentbearbeitung ist nicht möglich.")
                Exit Sub
            End If
            If Force_Watch_Message = True Then
                PerfMon.force_insert_entry(C1TrueDBGrid1.Columns("Dokumentid").Text + ": Dokumentbearbeitung wieder aufgenommen ")
            End If
            restart_dokumentbearbeitung(olibdata, file)
            olibdata.Dispose()
            refresh_list()

        Next

    End Sub

    ''' <summary>
    ''' Copies the named table out of the recovery data set and normalises its values. Text 'true'
    ''' or 'false' in any case becomes '1' or '0', and the text 'System.DBNull.Value' becomes
    ''' DBNull. A missing table or any error yields an empty table. Because Table is ByRef, passing
    ''' a property such as wrd.Save_Dokument writes the result back to that property.
    ''' </summary>
    Public Sub Get_Olib_Table(ByRef olibdata As DataSet, ByRef Table As DataTable, ByRef Tablename As String)

        Try

            Table = olibdata.Tables(Tablename)
            If Table Is Nothing Then
                Dim emptytable As New DataTable
                Table = emptytable.Copy
            End If
            Dim dc As DataColumn
            Dim rw As DataRow
            For Each dc In Table.Columns
                For Each rw In Table.Rows

                    If UCase(rw(dc)).ToString = "TRUE" Then
                        rw(dc) = "1"
                    End If

                    If UCase(rw(dc)).ToString = "FALSE" Then
                        rw(dc) = "0"
                    End If
                    If UCase(rw(dc)).ToString = "SYSTEM.DBNULL.VALUE" Then
                        rw(dc) = DBNull.Value
                    End If

                Next rw
            Next dc
            ' Marks the rewritten values as unchanged, so the rows do not show up as modified.
            Table.AcceptChanges()
        Catch ex As Exception
            Dim rw As New DataTable
            Table = rw.Copy
        End Try


    End Sub
    ''' <summary>
    ''' Reopens a document from its recovery data. Row 0 of the 'Allgemein' table supplies the
    ''' office file path, ids, flags and application type. The method stops if the office file is
    ''' missing or the file watcher already holds a handle for the document. The saved tables and
    ''' their 'br' counterparts are restored into the WordLib before the application starts.
    ''' </summary>
    Public Sub restart_dokumentbearbeitung(ByVal olibdata As DataSet, ByVal filename As String)
        If IO.File.Exists(olibdata.Tables("Allgemein").Rows(0)("dokumentfilename").ToString) Then
        Else
            MsgBox("Das Office-Dokument ist nicht vorhanden")
            Exit Sub
        End If

        Dim wrd As New WordLib
        wrd.save_historystatus = olibdata.Tables("Allgemein").Rows(0)("save_historystatus")
        wrd.save_historystatusbr = olibdata.Tables("Allgemein").Rows(0)("save_historystatusbr")
        wrd.DokumentID = olibdata.Tables("Allgemein").Rows(0)("dokumentid")
        wrd.CreateDoc = olibdata.Tables("Allgemein").Rows(0)("CreateDoc")
        wrd.Dokumentidbr = olibdata.Tables("Allgemein").Rows(0)("Dokumentidbr")
        wrd.Dokumentcoldindex_Changed = olibdata.Tables("Allgemein").Rows(0)("Dokumentcoldindex_Changed")
        wrd.dokumentid_changed = olibdata.Tables("Allgemein").Rows(0)("dokumentid_changed")
        wrd.dokumentid_changed = olibdata.Tables("Allgemein").Rows(0)("dokumentid_changed")
        wrd.Dokumentcoldindex_changedbr = olibdata.Tables("Allgemein").Rows(0)("Dokumentcoldindex_Changedbr")
        wrd.dokumentid_changedbr = olibdata.Tables("Allgemein").Rows(0)("dokumentid_changedbr")
        wrd.DokumentName = olibdata.Tables("Allgemein").Rows(0)("Dokumentname")

        ' A positive handle means the document is already open. The message names Word for type 1
        ' and Excel for type 2, and the document is not reopened.
        If NewFileWacher.GetHandle(wrd.DokumentID, olibdata.Tables("Allgemein").Rows(0)("Applicationtype"), wrd.DokumentID) > 0 Then
            Select Case olibdata.Tables("Allgemein").Rows(0)("Applicationtype")
                Case 1
                    MsgBox("Das Dokument ist bereits mit Word geöffnet. Schliessen Sie bitte die entsprechende Word-Anwendung", MsgBoxStyle.Exclamation)
                Case 2
                    MsgBox("Das Dokument ist bereits mit Excel geöffnet. Schliessen Sie bitte die entsprechende Excel-Anwendung", MsgBoxStyle.Exclamation)
                Case Else
                    MsgBox("Das Dokument ist bereits mit der dafür vorgesehenen Anwendung geöffnet. Schliessen Sie bitte die entsprechende Anwendung", MsgBoxStyle.Exclamation)
            End Select

            wrd = Nothing
            Exit Sub
        End If

        Get_Olib_Table(olibdata, wrd.Save_Dokument, "Save_Dokument")

        Get_Olib_Table(olibdata, wrd.Save_Notizen, "Save_Notizen")
        Get_Olib_Table(olibdata, wrd.Save_ColdIndex, "Save_Coldindex")
        Get_Olib_Table(olibdata, wrd.Save_Dokumentwerte, "Save_Dokumentwerte")
        Get_Olib_Table(olibdata, wrd.Save_Dokumentzuordnungen, "Save_Dokumentzuordnungen")
        Get_Olib_Table(olibdata, wrd.Save_Dokumentinfomeldungen, "Save_Dokumentinfomeldung")
        Get_Olib_Table(olibdata, wrd.Save_DokumentFunktionen, "Save_Dokumentfunktionen")
        Get_Olib_Table(olibdata, wrd.save_dokumentersetzen, "Save_Dokumentersetzen")
        Get_Olib_Table(olibdata, wrd.save_dokumentcoldindex, "Save_Dokumentcoldindex")

        Get_Olib_Table(olibdata, wrd.Save_Dokumentbr, "Save_Dokumentbr")
        Get_Olib_Table(olibdata, wrd.Save_Notizenbr, "Save_Notizenbr")
        Get_Olib_Table(olibdata, wrd.Save_ColdIndexbr, "Save_Coldindexbr")
        Get_Olib_Table(olibdata, wrd.Save_Dokumentwertebr, "Save_Dokumentwertebr")
        Get_Olib_Table(olibdata, wrd.Save_Dokumentzuordnungenbr, "Save_Dokumentzuordnungenvr")
        Get_Olib_Table(olibdata, wrd.Save_Dokumentinfomeldungenbr, "Save_Dokumentinfomeldungenbr")
        Get_Olib_Table(olibdata, wrd.Save_DokumentFunktionenbr, "Save_Dokumentfunktionenbr")
        Get_Olib_Table(olibdata, wrd.save_dokumentersetzenbr, "Save_Dokumentersetzenbr")
        Get_Olib_Table(olibdata, wrd.save_dokumentcoldindexbr, "Save_Dokumentcoldindexbr")

        ' Type 1 starts Word, loads the file and then deletes the recovery file. Type 2 starts
        ' Excel and loads the file, but the recovery file is kept. Any other type starts no
        ' application, yet the status changes and registration below still run.
        Select Case olibdata.Tables("Allgemein").Rows(0)("Applicationtype")

            Case 1

                wrd.Dokumentfilename = olibdata.Tables("Allgemein").Rows(0)("dokumentfilename").ToString
                wrd.StartWord()
                wrd.LoadWord(olibdata.Tables("Allgemein").Rows(0)("dokumentfilename").ToString)
                System.IO.File.Delete(filename)

            Case 2

                wrd.Dokumentfilename = olibdata.Tables("Allgemein").Rows(0)("dokumentfilename").ToString
                wrd.StartExcel(False)
                wrd.Excel_Dokument = True
                wrd.LoadExcel(olibdata.Tables("Allgemein").Rows(0)("dokumentfilename").ToString)

        End Select

        DivFnkt.Status_Dokumentbearbeitung(2, wrd.DokumentID, False, "") 'Rückstellen der Dokumente in den Status = 1
        DivFnkt.Status_Dokumentbearbeitung(1, wrd.DokumentID, True, "") 'Setzt den Status wieder auf 1, damit er später beim Schliessen des Dokumentes gesetzt werden kann.

        ' Words is keyed by document name. Any old entry is removed first, and the error when none
        ' exists is ignored, because adding a key that is already present fails.
        Try
            Words.Remove(wrd.DokumentName)
        Catch ex As Exception
        End Try
        Words.Add(wrd, wrd.DokumentName)

        wrd = Nothing


    End Sub

    ''' <summary>
    ''' After confirmation, deletes every temporary file matching '*&lt;id&gt;.*' and logs each one
    ''' when Force_Watch_Message is set. The list is refreshed whether or not the user agreed.
    ''' </summary>
    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        If MsgBox("Sollen die temprären Daten gelöscht werden?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Dim files() As String
            Dim file As String
            files = System.IO.Directory.GetFiles(Applikationsdaten.Rows(AppldataRow)("pfad_temporaer_dokumente"), "*" + C1TrueDBGrid1.Columns("Dokumentid").Text + ".*", IO.SearchOption.TopDirectoryOnly)
            For Each file In files

                System.IO.File.Delete(file)
                If Force_Watch_Message = True Then
                    PerfMon.force_insert_entry(file + ": Temporäre Daten gelöscht")
                End If

            Next

        End If
        refresh_list()
    End Sub
End Class
