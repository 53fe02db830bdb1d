' Opens a Word template stored for a serial letter, shows it next to an editing or read-only user
' control, and can fill it with recipient data. The constructor records the serial letter number,
' the edit mode and the recipient DataSet; Load then reads the template bytes from edex_sb_vorlage
' into a temp file, starts or attaches Word, opens the file and docks one of the two controls.
' When fill data was passed in, Dokumente_Generieren then writes each row's values into the open
' document. The controls ask this form, through events, for field lists and for moves to bookmarks
' or fields. Closing the form runs Save_Office, which in edit mode saves the file, writes it back
' to the database and releases Word; init_used_felder is a separate path that opens the template
' hidden, reads its fields and closes it without saving.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word
Imports ElneVex.edokadb

Public Class frmtextmarken

    ''' <summary>
    ''' Keys the template row in edex_sb_vorlage and is also the prefix of the temp file name, e.g.
    ''' 17 gives "17_vorlage.docx" in the temp folder.
    ''' </summary>
    Private serienbriefnr As Integer
    ''' <summary>
    ''' Chooses the docked control on Load (edit or read-only) and, in Save_Office, whether the
    ''' document is saved and copied back to the database.
    ''' </summary>
    Private DokumentBearbeitungDurchUser As Boolean
    ''' <summary>
    ''' Word instance shared by every method here; Save_Office sets it to Nothing, so any Word call
    ''' after the form closes needs StartWord again.
    ''' </summary>
    Private WithEvents objword As Word.Application
    Private WithEvents objdoc As Word.Document
    Private stdvorlagenfelder As New DataTable
    Private dsempfaenger As New DataSet
    Private WithEvents ucedit As New ucedit
    Private WithEvents ucnoedit As New ucnoedit
    Private m_dokumenttypnr As Integer
    Public Event Vorschau(ByVal Filename As String, ByVal bpnr As Integer)
    ''' <summary>
    ''' Set just before Save_Office runs on form closing so document_beforeclose no longer cancels
    ''' closing the displayed document.
    ''' </summary>
    Private Schliessen_OK As Boolean = False
    Private sbdokumentname As String = "" 'das Worddokument , das auf dem Bildschirm angezeigt wird
    Private doktyp As New clsDokumenttyp
    Private serienbrief As New clsEdex_sb_serienbrief
    ''' <summary>
    ''' Per-recipient fill data; its column names carry the field encoding that Dokumente_Generieren
    ''' decodes, and rows that fail get Status -1.
    ''' </summary>
    Private m_vorlagendaten As New DataTable
    Private tmpempfaenger As New DataSet
    Private officevorlage As New clsOffice_vorlage
    Private beginntextmarke As String                 'Beinn der zu bearbeitenden Textmarke
    Private endetextmarke As String                   'Beinn der zu bearbeitenden Textmarke
    Private feldname As String
    Private dokid As String                            're4-Dokumentid - benötigt um das generierte Dokument einer Dokumentid zu zu ordnen
    Private blkunde As String = ""
    Private GenerierteDokumente As New Collection      'Hinweis - wenn das Dokument angezeit wird wird immer die jeweils letzte Textmarke angezeigt und die Benutzer sehen immer das gleiche Dokument - mit der Collection soll das dokument wenigstens einzeln gespeichert werden
    ''' <summary>
    ''' True only when fill data is passed to the constructor; it turns on generation after Load and
    ''' bookmark removal before saving.
    ''' </summary>
    Private Filldoc As Boolean = False

    ''' <summary>
    ''' Designer constructor: no serial letter or recipients are set, so only the insert and delete
    ''' handlers of the edit control are attached here.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        AddHandler ucedit.OnInsert_TM, AddressOf ucedit_insert_tm
        AddHandler ucedit.OnDelete_TM, AddressOf ucedit_OnDelete_TM
    End Sub

    Public Property Dokumenttypnr() As Integer
        Get
            Return m_dokumenttypnr
        End Get
        Set(value As Integer)
            m_dokumenttypnr = value
        End Set
    End Property

    ''' <summary>
    ''' Dispatches by the clicked button's position in the toolbar, so reordering buttons changes
    ''' which action runs.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0
                Me.Close()
            ' Collapses the form to a 50 pixel strip while the button is pushed and restores the
            ' same height Load uses when released.
            Case 1
                If ToolBarButton1.Pushed = True Then
                    Me.Height = 50
                Else
                    Me.Height = 450 + ToolBar1.Height + 10     'After size of form.
                End If

            ' Preview saves the active document first so the copy holds the latest edits, e.g.
            ' "17_vorlage.docx" is copied to "17_vorlage.docx_Preview.docx" and that path is
            ' raised with the selected partner.
            Case 2
                objword.ActiveDocument.Save()

                Dim sfilename As Object
                sfilename = Globals.Applikationsdaten.Rows(0).Item("pfad_temporaer_dokumente") + serienbriefnr.ToString + "_vorlage" + IO.Path.GetExtension(objword.ActiveDocument.Name)
                FileCopy(sfilename, sfilename + "_Preview" + IO.Path.GetExtension(objword.ActiveDocument.Name))

                'Vorschau 
                Dim i As Int32
                ' The combo text has the form "Partnernr - Kurzbezeichnung"; for "123 - Muster"
                ' the dash is at index 4, so the first three characters give partner 123.
                Dim index As Integer = cbpartner.Text.ToString.IndexOf("-")
                Dim partnernr As Integer = cbpartner.Text.ToString.Substring(0, index - 1)
                partnernr = Trim(partnernr)
                i = partnernr
                ' The second GetExtension returns the same extension as the active document, so
                ' the event path is the copy made just above.
                RaiseEvent Vorschau(sfilename + "_Preview" + IO.Path.GetExtension(sfilename), i)
            Case 3

        End Select

    End Sub

    ''' <summary>
    ''' Always saves through Save_Office with its default, so in edit mode the template is written
    ''' back to the database whenever the window closes.
    ''' </summary>
    Private Sub frmtextmarken_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        'Die Vorlage soll nur abgespeichert werden wenn diese in der Edokadatenbank gespeichert werden soll
        Schliessen_OK = True
        Save_Office()
    End Sub
    ''' <summary>
    ''' Stops Word from closing the displayed document on its own; only the document whose name
    ''' Load_Document recorded is guarded, and only until the form starts closing.
    ''' </summary>
    Private Sub document_beforeclose(ByVal Doc As Document, ByRef Cancel As Boolean)
        If Doc.Name = sbdokumentname And Schliessen_OK = False Then
            MsgBox("Bitte schliessen Sie das Dokument durch schliessen des Fensters 'Dokumentbefüllung bearbeiten'.", MsgBoxStyle.Information)
            Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Main constructor; passing Vorlagendaten switches the form to filling mode, and tmpempfaenger
    ''' is only kept in that case.
    ''' </summary>
    Public Sub New(ByVal serienbriefnr As Integer, ByVal DokumentBearbeitungDurchUser As Boolean, ByVal dsempfaenger As DataSet, ByVal dokumenttypnr As Integer, Optional ByVal Vorlagendaten As DataTable = Nothing, Optional ByVal tmpempfaenger As DataSet = Nothing, Optional ByVal Vorschau_Aktivieren As Boolean = False)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.serienbriefnr = serienbriefnr
        Me.DokumentBearbeitungDurchUser = DokumentBearbeitungDurchUser
        Me.dsempfaenger = dsempfaenger
        Me.Dokumenttypnr = dokumenttypnr
        If Vorlagendaten Is Nothing = False Then
            Filldoc = True                                                 'Serienbrief ausfüllen
            Me.m_vorlagendaten = Vorlagendaten
            Me.tmpempfaenger = tmpempfaenger
        Else
            Filldoc = False


        End If
        ' Preview needs at least one recipient row, because the partner list is filled from the
        ' first table of dsempfaenger and its first entry is selected.
        If Vorschau_Aktivieren = True Then
            tsbtnpreview.Visible = True
            cbpartner.Visible = True
            For Each dr As DataRow In Me.dsempfaenger.Tables(0).Rows
                cbpartner.Items.Add(dr("Partnernr").ToString + " - " + dr("Kurzbezeichnung").ToString)
            Next

            cbpartner.SelectedIndex = 0
        Else
            tsbtnpreview.Visible = False
            cbpartner.Visible = False
        End If

        ' These two events are attached by hand, while the other control events are wired through
        ' Handles clauses on the WithEvents fields.
        AddHandler ucedit.OnInsert_TM, AddressOf ucedit_insert_tm
        AddHandler ucedit.OnDelete_TM, AddressOf ucedit_OnDelete_TM
    End Sub

    ''' <summary>
    ''' The document must be open before the control is docked and before generation, since the
    ''' controls request field lists and generation writes into objdoc.
    ''' </summary>
    Private Sub frmtextmarken_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        System.Windows.Forms.Application.DoEvents()
        Cursor = Cursors.WaitCursor
        ' Keeps the form above the Word window that Load_Document maximizes.
        Me.TopMost = True

        ' Opens the template visibly, which also records its name for the close guard.
        Load_Document(True)
        If DokumentBearbeitungDurchUser = True Then

            'User control einbauen

            Panel1.Controls.Add(ucedit)
            ucedit.Dock = DockStyle.Fill
            Me.Height = 450 + ToolBar1.Height + 10     'After size of form.
        Else
            Panel1.Controls.Add(ucnoedit)
            Me.Height = 450 + ToolBar1.Height + 10     'After size of form.
        End If

        Cursor = Cursors.Default


        System.Windows.Forms.Application.DoEvents()

        ' Generation runs last, after the control is docked and the message queue has been pumped
        ' once, so the form is shown before the per-row work starts.
        If Filldoc = True Then
            Dokumente_Generieren()   'Jetzt erst das Verknüpft werden  - kann erst nachdem viele Felder geladen wurden 
        End If

    End Sub

    ''' <summary>
    ''' Vorlage_Auslesen replaces dateiname by reference with the path that carries the stored
    ''' extension, so the file opened is the one just written; the ".docx" name is only the
    ''' fallback.
    ''' </summary>
    Public Sub Load_Document(Optional ByVal visible As Boolean = True)
        'Vorlage generieren
        Dim dateiname As String = Globals.Applikationsdaten.Rows(0).Item("pfad_temporaer_dokumente") + serienbriefnr.ToString + "_vorlage.docx"
        Vorlage_Auslesen(dateiname)
        StartWord(True)
        objword.Documents.Open(dateiname)
        objdoc = objword.ActiveDocument

        ' An invisible load, as from init_used_felder, leaves the recorded name unchanged, so the
        ' close guard does not refer to that document.
        If visible = True Then sbdokumentname = objdoc.Name
        objword.Visible = visible
        objword.WindowState = WdWindowState.wdWindowStateMaximize
    End Sub
    ''' <summary>
    ''' Uses a new Word instance when Office_2010_Always_New_Word is set, otherwise attaches to a
    ''' running one; if attaching throws (no Word running) it creates one, and the Finally block
    ''' hides Word in every case.
    ''' </summary>
    Private Function StartWord(Optional ByVal newinstance As Boolean = False)
        Try
            If (Office_2010_Always_New_Word = True) Then
                objword = CreateObject("Word.Application")
            Else
                objword = GetObject(, "Word.Application")
                ' SaveInterval 0 turns off Word's periodic AutoRecover saves in the shared
                ' instance.
                objword.Application.Options.SaveInterval = 0
            End If
        Catch ex As Exception
            Try
                objword = CreateObject("Word.Application")
                objword.Application.Options.SaveInterval = 0
            Catch ex2 As Exception
                MsgBox(ex2.Message)
            End Try
        Finally
            objword.Visible = False
        End Try
        Try
            ' After the configured start delay, either runs the Autoexec macro or loads the add-in
            ' named by the TKBMakroLib parameter; an empty parameter loads nothing.
            If Office_2010_Word_Autoexec = True Then
                System.Threading.Thread.Sleep(Office_2010_Word_Start_Delay)
                objword.Run("Autoexec")
            Else
                Try
                    Dim MakroLib As String = DivFnkt.XML_Param("TKBMakroLib")
                    System.Threading.Thread.Sleep(Office_2010_Word_Start_Delay)
                    If MakroLib <> "" Then

                        objword.AddIns.Add(MakroLib)

                    End If

                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End If

        Catch ex As Exception
            DivFnkt.TraceLog("-----------Fehler Autoexec Ende")
        End Try
    End Function


    ''' <summary>
    ''' Has three exits: savetodb False closes without saving; edit mode saves, closes and copies
    ''' the file to the database; read-only mode just quits Word. Any exception is swallowed, so
    ''' closing the form is never blocked by a Word error.
    ''' </summary>
    Private Function Save_Office(Optional ByVal savetodb As Boolean = True)
        Try
            If savetodb = False Then
                ' Re-reads the active document because objdoc may not have been set on this path.
                objdoc = objword.ActiveDocument 'muss der Aufruf einer callvorlage, getvorlage
                'durchgeführt werden ist Objdco nicht gesetzt wenn durch die Zentrale aufgerufen wird... ->document.activedocumrnt

                System.Windows.Forms.Application.DoEvents()
                objdoc.Close(False)
                System.Windows.Forms.Application.DoEvents()


                System.Threading.Thread.Sleep(400)
                ' Word is quit only when no documents remain, so an attached instance with other
                ' open documents stays running.
                If objword.Documents.Count = 0 Then
                    objword.Quit(False)
                End If
                Try
                    objdoc = Nothing
                Catch

                End Try

                Try
                    objword = Nothing
                Catch

                End Try

                Exit Function
            End If



            If DokumentBearbeitungDurchUser = True Then
                ' The save happens before bookmark removal, so the file on disk first holds the
                ' edited state; Close(True) then saves again after the generated bookmarks are
                ' gone.
                objword.ActiveDocument.Save()
                objdoc = objword.ActiveDocument 'muss der Aufruf einer callvorlage, getvorlage
                'durchgeführt werden ist Objdco nicht gesetzt wenn durch die Zentrale aufgerufen wird... ->document.activedocumrnt

                System.Windows.Forms.Application.DoEvents()
                If Filldoc = True Then
                    Delete_Generierte_Bookmarks()                  'HACK - beim Saven werden alle bereits evtl. vorhandene Textmarken gelöscht
                End If
                objdoc.Close(True)
                System.Windows.Forms.Application.DoEvents()

                System.Threading.Thread.Sleep(400)
                If objword.Documents.Count = 0 Then
                    objword.Quit(False)
                End If
                Try
                    objdoc = Nothing
                Catch

                End Try

                Try
                    objword = Nothing
                Catch

                End Try

                'zurück auf den Server kopieren
                Vorlage_Speichern()

            Else
                System.Windows.Forms.Application.DoEvents()

                ' Read-only mode saves nothing; Word is quit only if the template is its single
                ' open document.
                If objword.Documents.Count = 1 Then
                    objword.Quit(False)

                End If

                Try
                    objdoc = Nothing
                Catch

                End Try

                Try
                    objword = Nothing
                Catch

                End Try

                System.Windows.Forms.Application.DoEvents()
            End If

        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Writes the first stored template row for serienbriefnr to the temp folder: column 1 holds
    ''' the file bytes and column 2 the extension, e.g. ".docx". Returns False only when an
    ''' exception occurs; a missing row shows message 715 and still returns True.
    ''' </summary>
    Private Function Vorlage_Auslesen(Optional ByRef dateiname As String = "") As Boolean
        Try
            'string dateiname='Temp-Dokumente'->temporaer_dokumente:serienbriefnr+vorlage
            '2. Vorlage in edokadbauslesen
            '3. In Verzeichnis kopieren
            Dim dateiname2 As Object
            dateiname2 = Globals.Applikationsdaten.Rows(0).Item("pfad_temporaer_dokumente") + serienbriefnr.ToString + "_vorlage.docx"

            Dim conn As New SqlClient.SqlConnection
            Dim da_empf As New SqlClient.SqlDataAdapter("select * from edex_sb_vorlage where serienbriefnr=@serienbriefnr", conn)
            da_empf.SelectCommand.Parameters.AddWithValue("@serienbriefnr", serienbriefnr)
            Dim cb As New SqlClient.SqlCommandBuilder(da_empf)
            Dim ds_empf As New DataSet

            Try
                conn.ConnectionString = sConnectionString
                conn.Open()
                da_empf.Fill(ds_empf, "empf")

                If ds_empf.Tables(0).Rows.Count = 0 Then
                    MyMsg.show_standardmessage(715, MsgBoxStyle.Critical)
                Else

                    Dim dr As DataRow = ds_empf.Tables(0).Rows(0)

                    Dim imgstream() As Byte = DirectCast(dr(1), Byte())
                    Dim imgsize As Long = UBound(imgstream, 1)
                    dateiname2 = Globals.Applikationsdaten.Rows(0).Item("pfad_temporaer_dokumente") + serienbriefnr.ToString + "_vorlage" + dr(2)
                    Dim fs As New IO.FileStream(dateiname2, IO.FileMode.Create, IO.FileAccess.Write)
                    fs.Write(imgstream, 0, imgsize)
                    fs.Close()

                    fs = Nothing

                    ' Passes the actual written path back to the caller by reference.
                    dateiname = dateiname2

                End If

            Catch ex As Exception
                MyMsg.show_standardmessage(717, MsgBoxStyle.Critical)
                conn.Close()
                Return False
            End Try
            cb = Nothing
            ds_empf = Nothing
            da_empf = Nothing
            conn.Close()
            conn = Nothing

            Return True
        Catch ex As Exception
            MyMsg.show_standardmessage(717, MsgBoxStyle.Critical)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Reads the temp file back and stores its bytes in column 1 of the existing row through an
    ''' UPDATE that the SqlCommandBuilder derives from the select; the Finally block deletes the
    ''' local copy at the path dateiname2 last held.
    ''' </summary>
    Private Sub Vorlage_Speichern()
        Dim dateiname2 As Object
        dateiname2 = Globals.Applikationsdaten.Rows(0).Item("pfad_temporaer_dokumente") + serienbriefnr.ToString + "_vorlage.docx"

        Try
            Dim conn As New SqlClient.SqlConnection
            Dim da As New SqlClient.SqlDataAdapter("select * from edex_sb_vorlage where serienbriefnr=@serienbriefnr", conn)
            da.SelectCommand.Parameters.AddWithValue("@serienbriefnr", serienbriefnr)
            Dim cb As New SqlClient.SqlCommandBuilder(da)
            Dim ds_empf As New DataSet
            Dim stream1 As IO.FileStream
            Try
                conn.ConnectionString = sConnectionString
                conn.Open()
                da.Fill(ds_empf, "vorlage")

                Dim dr As DataRow = ds_empf.Tables(0).Rows(0)

                ' Rebuilds the path with the stored extension so the file read is the one
                ' Vorlage_Auslesen wrote.
                dateiname2 = Globals.Applikationsdaten.Rows(0).Item("pfad_temporaer_dokumente") + serienbriefnr.ToString + "_vorlage" + dr(2)
                stream1 = New System.IO.FileStream(dateiname2, IO.FileMode.Open, IO.FileAccess.Read)
                Dim imgstream(stream1.Length) As Byte
                stream1.Read(imgstream, 0, stream1.Length)


                stream1.Close()

                If ds_empf.Tables(0).Rows.Count = 0 Then
                    dr = ds_empf.Tables(0).NewRow

                    dr(0) = serienbriefnr
                    dr(1) = imgstream

                    ds_empf.Tables(0).Rows.Add(dr)
                    da.Update(ds_empf, "vorlage")
                Else
                    dr = ds_empf.Tables(0).Rows(0)
                    dr(1) = imgstream
                    da.Update(ds_empf, "vorlage")
                End If

            Catch ex As Exception
                MyMsg.show_standardmessage(718, MsgBoxStyle.Critical)
            End Try
            stream1 = Nothing
            cb = Nothing
            ds_empf = Nothing
            da = Nothing
            conn.Close()
            conn = Nothing


        Catch ex As Exception

        Finally
            Try
                System.Windows.Forms.Application.DoEvents()
                IO.File.Delete(dateiname2)
            Catch
            End Try


        End Try

    End Sub

    ''' <summary>
    ''' Calls sp_edex_sb_get_standardvorlagenfelder with the current Dokumenttypnr and the given
    ''' type on the shared connection; failures are rethrown with the procedure name and the
    ''' original exception attached.
    ''' </summary>
    Private Function Get_Vorlagenfelder(ByVal type As Integer) As DataTable
        Dim cmd_std_vorl As New SqlClient.SqlCommand
        Dim dt As New DataTable
        Dim da As New SqlClient.SqlDataAdapter(cmd_std_vorl)

        cmd_std_vorl.CommandText = "dbo.sp_edex_sb_get_standardvorlagenfelder"
        cmd_std_vorl.CommandType = CommandType.StoredProcedure
        cmd_std_vorl.Connection = conn.scoDBConnection
        Try
            cmd_std_vorl.Parameters.Add(New SqlClient.SqlParameter("@dokumenttypnr", SqlDbType.Int, 22, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Dokumenttypnr))
            cmd_std_vorl.Parameters.Add(New SqlClient.SqlParameter("@type", SqlDbType.Int, 22, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, type))
            da.Fill(dt)
            Return dt
        Catch exc As Exception
            Throw New Exception("sp_check_dokumentreaktivierung::" & cmd_std_vorl.CommandText & "::Error occured." & exc.Message, exc)
        Finally
            cmd_std_vorl.Dispose()
            da.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Finds Word's main window by its window class "Opusapp" and brings it to the foreground so
    ''' the user sees the selection just moved.
    ''' </summary>
    Private Function Activate_Word()
        Dim h As Long
        h = Win32API.FindWindow("Opusapp", Nothing)

        Win32API.SetForegroundWindow(h)
    End Function

    ''' <summary>
    ''' Moves Word's selection to the named bookmark, or to the named field when isfield is set; a
    ''' missing name raises inside Word and is ignored.
    ''' </summary>
    Private Sub ucedit_goto_tm(ByVal TMName As String, ByVal isfield As Boolean) Handles ucedit.OnGoto_TM, ucnoedit.OnGoto_TM

        If isfield = False Then
            Try
                objword.Selection.GoTo(What:=WdGoToItem.wdGoToBookmark, Name:=TMName)

                Call Activate_Word()


            Catch ex As Exception
            End Try
        Else

            Try
                objword.Selection.GoTo(What:=WdGoToItem.wdGoToField, Name:=TMName)
                Call Activate_Word()

            Catch ex As Exception
            End Try

        End If

    End Sub

    Private Sub ucedit_OnGetStandardvorlagenfelder(ByRef list As System.Data.DataTable) Handles ucedit.OnGetStandardvorlagenfelder
        ' Type 0 asks for the standard template fields of the current document type.
        list = Get_Vorlagenfelder(0)

    End Sub

    Private Sub ucedit_OnGetUsedFelder(ByRef list As System.Data.DataTable) Handles ucedit.OnGetUsedFelder, ucnoedit.OnGetUsedFelder
        ' Returns the "UsedFelder" table of the recipient DataSet; the DataSet returns Nothing
        ' when that table is absent.
        list = dsempfaenger.Tables("UsedFelder")
    End Sub

    Private Sub ucedit_OnGetIDVFelder(ByRef list As DataTable) Handles ucedit.OnGetIDVFelder, ucnoedit.OnGetIDVFelder
        list = get_idvwerte()
    End Sub

    ''' <summary>
    ''' Returns the linked-field table, creating it empty with the string columns IDVWert,
    ''' Standardwert and Vorlagenfeldnr when the DataSet has none, so the control always gets a
    ''' table back.
    ''' </summary>
    Private Sub ucnoedit_OnGetVerknuepfteFelder(ByRef list As DataTable) Handles ucnoedit.OnGetVerknuepfteFelder
        'Verknüpfte Felder - derzeit nur für Bildschirmanzeige und Prüfungen - speziell für unechte IDV-Felder


        Try

            ' DataSet table lookup ignores case when only one name matches, so "Verkfelder" and
            ' "VerkFelder" name the same table.
            list = dsempfaenger.Tables("Verkfelder")
        Catch


        End Try
        If list Is Nothing = True Then
            dsempfaenger.Tables.Add("VerkFelder")
            Dim dc1 As New DataColumn
            Dim dc2 As New DataColumn
            Dim dc3 As New DataColumn
            dc1.Caption = "IDVWert"
            dc1.ColumnName = "IDVWert"
            dc1.DefaultValue = ""
            dc2.Caption = "Standardwert"
            dc2.ColumnName = "Standardwert"
            dc2.DefaultValue = ""

            dc3.Caption = "Vorlagenfeldnr"
            dc3.ColumnName = "Vorlagenfeldnr"
            dc3.DefaultValue = ""

            With dsempfaenger.Tables("Verkfelder").Columns
                .Add(dc1)
                .Add(dc2)
                .Add(dc3)
            End With
            list = dsempfaenger.Tables("Verkfelder")
        End If

    End Sub

    ''' <summary>
    ''' Builds one row per column of the first recipient table that is not a fixed recipient column
    ''' (partner, address, status, document ids and similar); e.g. a column "Vertragsnr" yields
    ''' Feldname "Vertragsnr" and an empty Wert.
    ''' </summary>
    Private Function get_idvwerte() As DataTable
        'IDV-Werte auslesen und in Tabelle zurückgeben

        Dim i As Integer


        Dim dr As DataRow
        Dim dt As New DataTable
        dt.Columns.Add("Feldname")
        dt.Columns.Add("Wert")


        For i = 0 To dsempfaenger.Tables(0).Columns.Count - 1

            'Relevant sind nur die IDV-Daten
            Select Case UCase(dsempfaenger.Tables(0).Columns(i).Caption)

                Case "PARTNERNR"
                Case "KURZBEZEICHNUNG"
                Case "ANREDE"
                Case "NAME"
                Case "VORNAME"
                Case "STRASSE"
                Case "PLZ"
                Case "ORT"
                Case "ZUSTELLADRESSE"
                Case "BRIEFANREDE1"
                Case "BRIEFANREDE2"
                Case "STATUS"
                Case "FEHLERCD"
                Case "BLKUNDE"
                Case "DOKUMENT_GEDRUCKT"
                Case "AKTIV"
                Case "DOKUMENTID"
                Case "DOKUMENTIDBDR"
                Case "ERSTELLER"
                Case "FEHLERCODE"
                Case "DRUCKJOBID"
                Case Else

                    dr = dt.NewRow

                    dr(0) = dsempfaenger.Tables(0).Columns(i).Caption
                    dr(1) = ""
                    dt.Rows.Add(dr)
            End Select


        Next

        Return dt

    End Function


    ''' <summary>
    ''' Order matters: the document must be open before its fields are read, and Save_Office(False)
    ''' then closes it unsaved and releases Word.
    ''' </summary>
    Public Function init_used_felder() As DataTable
        Dim dt As New DataTable
        Load_Document(False)
        Call get_usedfelder(dt)
        Call Save_Office(False)
        Return dt


    End Function

    ''' <summary>
    ''' Loads serial letter, document type and office template in that order, since each record
    ''' supplies the key of the next, to learn whether a header is generated. Then for each fill row
    ''' it decodes each column name, applies the address and salutation rules and writes the value
    ''' into Word.
    ''' </summary>
    Private Function Dokumente_Generieren()

        serienbrief.cpMainConnectionProvider = conn
        serienbrief.iSerienbriefnr = serienbriefnr
        serienbrief.SelectOne()

        doktyp.cpMainConnectionProvider = conn
        doktyp.iDokumenttypnr = serienbrief.iDokumenttypnr
        doktyp.SelectOne()

        officevorlage.cpMainConnectionProvider = conn
        officevorlage.iOffice_vorlagenr = doktyp.iOffice_vorlagenr

        officevorlage.SelectOne()
        Dim insert_kopfzeile As Boolean
        If officevorlage.bKopfzeile_generieren.Value = True Then
            insert_kopfzeile = True
        Else
            insert_kopfzeile = False
        End If
        serienbrief.Dispose()
        doktyp.Dispose()
        officevorlage.Dispose()

        Dim i_progressbar As Double
        Dim prozent As Double
        Try
            ' Each row adds 70 divided by the row count to prozent, e.g. 4 rows give 17.5 each,
            ' reaching 70 after the last row.
            i_progressbar = 70 / m_vorlagendaten.Rows.Count
        Catch ex As Exception
            prozent = 30
        End Try
        Dim tmp As String
        Dim vorlagenfeldnr As String
        For i = 0 To m_vorlagendaten.Rows.Count - 1

            Try

                prozent = prozent + i_progressbar

                Dim dateiname As Object
                dateiname = Globals.Applikationsdaten.Rows(0).Item("pfad_temporaer_dokumente") + serienbriefnr.ToString + "_vorlage.docx"

                ' The header is handled once per fill row, before that row's values are inserted.
                If insert_kopfzeile = True Then
                    Me.Insert_Kopfzeile()
                End If

                For j = 0 To m_vorlagendaten.Columns.Count - 1
                    Try

                        'Befüllen des Dokumentes
                        tmp = m_vorlagendaten.Columns(j).ColumnName

                        'Spalte : als spaltenname  F_09_vorlagenfeldnr angelegt, um Duplieate zu vermeiden - muss hier vor dem befüllen restauriert werden

                        Dim tmparr() As String = tmp.Split(CChar("_"))            'identifizieren des Standardfeldes durch F_09_XXX
                        ' Column names have the form prefix_vorlagenfeldnr_standardfeld, e.g.
                        ' "F_12_98" becomes tmp "F_09_98" with vorlagenfeldnr "12"; a name with
                        ' fewer than three parts raises here and the catch keeps the whole name
                        ' for both.
                        tmp = tmparr(0) + "_09_" + tmparr(2)
                        vorlagenfeldnr = tmparr(1).ToString
                        tmp = tmp
                    Catch
                        tmp = m_vorlagendaten.Columns(j).ColumnName
                        vorlagenfeldnr = tmp
                        'Kein Feld 'F' gefunden - eventuell ein IDV-Feld

                    End Try

                    ' For standard address fields a non-empty recipient value overrides the row's
                    ' value; an empty recipient value leaves the existing content.
                    Select Case tmp
                        Case "F_09_1", "F_09_10" 'Zustelladresse
                            If m_vorlagendaten.Rows(i).Item("Zustelladresse") <> "" Then m_vorlagendaten.Rows(i).Item(j) = m_vorlagendaten.Rows(i).Item("Zustelladresse")
                        Case "F_09_89" 'Name
                            If m_vorlagendaten.Rows(i).Item("Name") <> "" Then m_vorlagendaten.Rows(i).Item(j) = m_vorlagendaten.Rows(i).Item("Name")
                        Case "F_09_111" 'Vorname
                            If m_vorlagendaten.Rows(i).Item("Vorname") <> "" Then m_vorlagendaten.Rows(i).Item(j) = m_vorlagendaten.Rows(i).Item("Vorname")
                        Case "F_09_122", "F_09_123", "F_09_20" 'Briefanrede 1 + 2
                            Dim zeile1 As String = ""

                            ' Line one gets "r " in front when Briefanrede1 starts with "Herr",
                            ' otherwise a single space; Briefanrede2 "Herr Muster" becomes "Sehr
                            ' geehrter Herr Muster", other values get "Sehr geehrte", and both
                            ' lines are joined by a line break.
                            If m_vorlagendaten.Rows(i).Item("Briefanrede1") <> "" Then
                                zeile1 = m_vorlagendaten.Rows(i).Item("Briefanrede1")
                                'Partneranrede entfernen/reduzieren
                                If Microsoft.VisualBasic.Left(zeile1, 4) = "Herr" Then zeile1 = "r " + zeile1 Else zeile1 = " " + zeile1
                            End If
                            If m_vorlagendaten.Rows(i).Item("Briefanrede2") <> "" Then
                                If zeile1 <> "" Then zeile1 = zeile1 + vbCrLf
                                Dim an2 As Object
                                an2 = m_vorlagendaten.Rows(i).Item("Briefanrede2")
                                If Microsoft.VisualBasic.Left(an2, 4) = "Herr" Then
                                    zeile1 = zeile1 + "Sehr geehrter " + an2
                                Else
                                    zeile1 = zeile1 + "Sehr geehrte " + an2
                                End If
                            End If

                            If zeile1 <> "" Then m_vorlagendaten.Rows(i).Item(j) = zeile1

                        Case "F_09_98" 'Strasse
                            If m_vorlagendaten.Rows(i).Item("Strasse") <> "" Then m_vorlagendaten.Rows(i).Item(j) = m_vorlagendaten.Rows(i).Item("Strasse")
                        Case "F_09_93" 'Ort
                            If m_vorlagendaten.Rows(i).Item("Ort") <> "" Then m_vorlagendaten.Rows(i).Item(j) = m_vorlagendaten.Rows(i).Item("Ort")
                        Case "F_09_96" 'PLZ
                            If m_vorlagendaten.Rows(i).Item("PLZ") <> "" Then m_vorlagendaten.Rows(i).Item(j) = m_vorlagendaten.Rows(i).Item("PLZ")

                        Case "F_09_132" 'Zustelladresse
                            ' Combines postal code and place with a space, e.g. "1010" and "Wien"
                            ' give "1010 Wien"; it is written when either part is non-empty.
                            If m_vorlagendaten.Rows(i).Item("PLZ") <> "" Or m_vorlagendaten.Rows(i).Item("Ort") <> "" Then
                                m_vorlagendaten.Rows(i).Item(j) = m_vorlagendaten.Rows(i).Item("PLZ") + " " + m_vorlagendaten.Rows(i).Item("Ort")
                            End If

                        Case Else 'unechte IDV - Felder


                    End Select

                    ' A linked field whose Vorlagenfeldnr matches takes its value from the row
                    ' column named by IDVWert; a missing VerkFelder table raises here and is
                    ' ignored.
                    Try
                        'unechte Felder können noch nicht befüllt werden 

                        'Reihenfolge der Felder nicht geahnlich nach vorlagenfeldnr, sondern in der Reihenfolge der Insert ins Tempfile
                        'VerknüpfTe Felder können noch nicht ausgewertet werden.

                        For ui = 0 To dsempfaenger.Tables("VerkFelder").Rows.Count - 1
                            If vorlagenfeldnr = dsempfaenger.Tables("verkfelder").Rows(ui)("Vorlagenfeldnr").ToString Then
                                m_vorlagendaten.Rows(i).Item(j) = m_vorlagendaten.Rows(i).Item(dsempfaenger.Tables("verkfelder").Rows(ui)("IDVWert"))

                            End If
                        Next

                    Catch ex As Exception

                    End Try

                    ' DBNull becomes an empty string so Insert_Value always gets text.
                    If m_vorlagendaten.Rows(i).Item(j) Is System.DBNull.Value Then
                        m_vorlagendaten.Rows(i).Item(j) = ""
                    End If

                    ' Only columns whose own name starts with "F_09_" are inserted here, under
                    ' their original column name, not the decoded tmp.
                    If Microsoft.VisualBasic.Left(m_vorlagendaten.Columns(j).ColumnName, 5) = "F_09_" Then Insert_Value(m_vorlagendaten.Rows(i).Item(j), m_vorlagendaten.Columns(j).ColumnName)
                    If Microsoft.VisualBasic.Left(m_vorlagendaten.Columns(j).ColumnName, 5) = "I_09_" Then
                        'unechte Felder Sollten in MergeFelder abgelegt - von dort in Dokument eintragen
                        Dim feldname As String

                        feldname = m_vorlagendaten.Columns(j).ColumnName
                        'Der Suffix I_09_ entfernen:
                        tmp = Microsoft.VisualBasic.Right(m_vorlagendaten.Columns(j).ColumnName, Len(m_vorlagendaten.Columns(j).ColumnName) - 5)
                        ' The value comes from the column named by the part after the first 14
                        ' characters and before the next "_09_"; a name shorter than 14 characters
                        ' or without a later "_09_" raises, and the row is marked as not
                        ' generated.
                        Dim withoutsuffix As String = Microsoft.VisualBasic.Right(m_vorlagendaten.Columns(j).ColumnName, Len(m_vorlagendaten.Columns(j).ColumnName) - 14)
                        Dim i1 As Integer = withoutsuffix.IndexOf("_09_")
                        withoutsuffix = Microsoft.VisualBasic.Left(withoutsuffix, i1) 'alles entfernen, was nach dem Trennungszeichen noch geht
                        Insert_Value(m_vorlagendaten.Rows(i).Item(withoutsuffix), tmp) 'alle unechten Felder umbenennen in Dateinamen
                    End If

                Next
                ' Runs for document types to be returned, for blkunde 1, or when Dokumentidbdr is
                ' set; Dokumentidbdr wins over Dokumentid for dokid, and blkunde is cleared again
                ' before the next row.
                If doktyp.bZu_retournieren.Value = True Or m_vorlagendaten.Rows(i).Item("blkunde") = 1 Or m_vorlagendaten.Rows(i).Item("Dokumentidbdr") <> "" Then 'Nur zu ertournierende Dateiein mitloggen - blkunde = 1 sind Blankounterlagen -> auch nicht retournieren
                    blkunde = m_vorlagendaten.Rows(i).Item("blkunde")

                    If m_vorlagendaten.Rows(i).Item("Dokumentidbdr") <> "" Then
                        dokid = m_vorlagendaten.Rows(i).Item("Dokumentidbdr")
                    Else
                        dokid = m_vorlagendaten.Rows(i).Item("Dokumentid")
                    End If

                    blkunde = ""
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
                m_vorlagendaten.Rows(i).Item("Status") = -1 'nicht generiert

            End Try

        Next

    End Function

    ''' <summary>
    ''' Moves to the start of the document, closes a split pane and switches normal or outline view
    ''' to print layout, because the page header can only be entered from there, then sets the
    ''' header bookmark and returns to the main text.
    ''' </summary>
    Private Sub Insert_Kopfzeile()
        objword.Selection.HomeKey(Unit:=WdUnits.wdStory)
        If objword.ActiveWindow.View.SplitSpecial <> WdSpecialPane.wdPaneNone Then objword.ActiveWindow.Panes(2).Close()
        If objword.ActiveWindow.ActivePane.View.Type = WdViewType.wdNormalView Or objword.ActiveWindow.ActivePane.View.Type = WdViewType.wdOutlineView Then objword.ActiveWindow.ActivePane.View.Type = WdViewType.wdPrintView
        objword.ActiveWindow.ActivePane.View.SeekView = WdSeekView.wdSeekCurrentPageHeader
        set_headerbookmark()
        objword.ActiveWindow.ActivePane.View.SeekView = WdSeekView.wdSeekMainDocument
    End Sub

    ''' <summary>
    ''' Closing the form triggers the Closing handler, so Save_Office runs after the document's
    ''' close event as well.
    ''' </summary>
    Private Sub objdoc_DocumentEvents_Event_Close()

        Me.Close()

    End Sub

End Class
