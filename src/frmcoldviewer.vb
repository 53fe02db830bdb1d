''' <summary>
''' A Windows Forms viewer that steps through a collection of clsMehrfachdruck_Data records and
''' displays each one from the COLD archive through the OnDemand object. On load, show_doc logs on
''' with credentials from the first Applikationsdaten row, opens a fixed folder, sets search fields
''' from the current entry, runs the search and opens the first hit at the stored zoom. Toolbar
''' buttons change the page or zoom, print, open the notes dialog, or move CollectionEntry through
''' dokdata and call show_doc again. Other methods read a folder name from stored procedures into
''' m_coldfolder and search it by document id or partner number, so the folder lookup has to run
''' before Get_Folder_Documents. These methods share the fields ret, xnumdocs and m_coldfolder.
''' </summary>
Public Class frmcoldviewer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Designer constructor: dokdata keeps its own empty Collection, so the Load handler's
    ''' show_doc(1) fails on the Item lookup unless dokdata is assigned before the form is shown.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

#Region " General Declarations "
    Private m_scolddokumentid As String
    Private m_dokumentid As String
    Private m_partnernr As String
    Private m_dokumenttyp As Integer
    Private m_colddokumentid As String
    Private m_coldfolder As String
    Dim server, user, pw, xnumdocs, xnumfields As Object
    Dim xname As String
    Dim i, v1, v2 As Object
    Dim numservers As Object
    Dim rc, ret As Short
    Dim tmp As Object
    Private WithEvents hscrol As HScrollBar = New HScrollBar
    Private WithEvents vscrol As VScrollBar = New VScrollBar
    Private m_currentpage As Integer
    ''' <summary>
    ''' Zoom level in percent, passed to SetDocZoom. The first show_doc sets it to 75, and the zoom
    ''' buttons move it in steps of 25 within 25..1000.
    ''' </summary>
    Public zf As Short = 100
    Public o, k As Object
    ''' <summary>
    ''' Lets show_doc force the 75 percent zoom only once per form, so a zoom the user picked is
    ''' kept when moving to another entry.
    ''' </summary>
    Dim first As Boolean = True
    'Notes
    Dim txtuser As String = ""
    Dim txtdatetime As String = ""
    Dim txttext As String = ""
    Dim page, publ, copied As Object
    Dim numnote As Object
    ''' <summary>
    ''' Filled by get_annotations with eight values per row. DataRowCollection.Add with an array
    ''' needs at least that many columns in the table.
    ''' </summary>
    Dim notes As DataTable = New DataTable
    ''' <summary>
    ''' One-based position in dokdata, matching the one-based indexing of a Visual Basic Collection.
    ''' </summary>
    Private m_collectionentry As Integer = 1
    Private m_data As Collection = New Collection
    Private folder As String
    Private belegart As String
    ''' <summary>
    ''' numpages and curpage are only updated when the matching OnDemand call returns 0.
    ''' </summary>
    Private numpages As Integer
    Private curpage As Integer
#End Region
#Region "Properties"
    Public Property Colddokumentid() As String
        Get
            Return m_scolddokumentid
        End Get
        Set(ByVal Value As String)
            m_scolddokumentid = Value
        End Set
    End Property
    Public Property DokumentId() As String
        Get
            Return m_dokumentid
        End Get
        Set(ByVal Value As String)
            m_dokumentid = Value
        End Set
    End Property
    Public Property PartnerNr() As String
        Get
            Return m_partnernr
        End Get
        Set(ByVal Value As String)
            m_partnernr = Value
            ' Pads on the left with zeros to nine characters, so "4711" becomes "000004711". A
            ' longer value is stored unchanged, and Nothing ends up as nine zeros because
            ' Len(Nothing) is 0.
            While Len(m_partnernr) < 9
                m_partnernr = "0" + m_partnernr
            End While
        End Set
    End Property
    Public Property Dokumenttyp() As Integer
        Get
            Return m_dokumenttyp
        End Get
        Set(ByVal Value As Integer)
            m_dokumenttyp = Value
        End Set
    End Property
    Public Property CurrentPage() As Integer
        Get
            Return m_currentpage
        End Get
        Set(ByVal Value As Integer)
            m_currentpage = Value
        End Set
    End Property
#End Region
    ''' <summary>
    ''' Runs the stored procedure for the current DokumentId and takes the cold document id and
    ''' folder from the first result row. When no row comes back, m_coldfolder keeps its previous
    ''' value.
    ''' </summary>
    Private Function Get_Cold_Data_by_Dokumentid()
        Dim cmd As SqlClient.SqlCommand
        Dim dt As Data.DataTable = New Data.DataTable
        Dim da As SqlClient.SqlDataAdapter
        cmd = New SqlClient.SqlCommand()
        cmd.CommandText = "dbo.sp_get_coldfolder_by_documentid"
        cmd.CommandType = CommandType.StoredProcedure
        da = New SqlClient.SqlDataAdapter(cmd)
        Try
            cmd.Connection = conn.scoDBConnection
            ' DokumentId is sent as an input VarChar parameter of up to 255 characters.
            cmd.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, Nothing, "", DataRowVersion.Proposed, DokumentId))
            da.Fill(dt)
            ' A Colddokumentid set from outside wins; only when it is empty is the second column
            ' of the first row used. The folder comes from the first column.
            If Colddokumentid = "" AndAlso dt.Rows.Count > 0 Then
                m_colddokumentid = dt.Rows(0).Item(1)
            Else
                m_colddokumentid = Colddokumentid
            End If

            If dt.Rows.Count > 0 Then
                m_coldfolder = dt.Rows(0).Item(0)
            End If
        Catch ex As Exception
            ' An error is rethrown with the procedure name, and the original stays as the inner
            ' exception.
            Throw New Exception("Get_Cold_Folder :" + cmd.CommandText + "::Error occured." + ex.Message, ex)
        Finally
            cmd.Dispose()
            da.Dispose()
        End Try

    End Function
    ''' <summary>
    ''' Same pattern as the lookup by document id, but keyed on Dokumenttyp and setting only
    ''' m_coldfolder. The integer type is passed as a VarChar parameter.
    ''' </summary>
    Private Function Get_Cold_Data_by_Dokumenttyp()
        Dim cmd As SqlClient.SqlCommand
        Dim dt As Data.DataTable = New Data.DataTable
        Dim da As SqlClient.SqlDataAdapter
        cmd = New SqlClient.SqlCommand()
        cmd.CommandText = "dbo.sp_get_coldfolder_by_documenttyp"
        cmd.CommandType = CommandType.StoredProcedure
        da = New SqlClient.SqlDataAdapter(cmd)
        Try
            cmd.Connection = conn.scoDBConnection
            cmd.Parameters.Add(New SqlClient.SqlParameter("@dokumenttyp", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, Nothing, "", DataRowVersion.Proposed, Dokumenttyp))
            da.Fill(dt)
            If dt.Rows.Count > 0 Then
                m_coldfolder = dt.Rows(0).Item(0)
            End If

        Catch ex As Exception
            Throw New Exception("Get_Cold_Folder :" + cmd.CommandText + "::Error occured." + ex.Message, ex)
        Finally
            cmd.Dispose()
            da.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Server, user and password come from the first Applikationsdaten row, so that table must hold
    ''' at least one row. Logon return codes 0 and 8 both count as success. Any other code shows a
    ''' message and returns False.
    ''' </summary>
    Public Function Cold_Login() As Boolean
        server = Applikationsdaten.Rows(0).Item("coldsystem")
        user = Applikationsdaten.Rows(0).Item("colduser")
        pw = Applikationsdaten.Rows(0).Item("coldpassword")
        OnDemand.SetUserMessageMode(2)
        ret = OnDemand.Logon(server, user, pw)
        If ret <> 0 And ret <> 8 Then
            MsgBox("Die Anmeldung am COLD ist fehlgeschlagen", MsgBoxStyle.Exclamation)
            Return False
        Else
            Return True
        End If
    End Function
''' <summary>
''' Opens the given folder, searches on the Dokument-Id field with dokid, opens the first hit and
''' loads its annotations into notes. Each failing step shows a message, logs off and returns.
''' Exceptions are shown in a message box instead of being passed up.
''' </summary>
Public Function Show_Dokument(ByVal folder As String, ByVal dokid As String)
    Try
        Dim rc = OnDemand.SetUserMessageMode(0)
        rc = OnDemand.OpenFolder(folder)

        If rc <> 0 Then
            MsgBox("Der gewählte Order " & folder + " kann nicht geöffnet werden", MsgBoxStyle.Critical)
            OnDemand.Logoff()
            Exit Function
        End If

        rc = OnDemand.ClearFolderSearchFields()
        If rc <> 0 Then
            MsgBox("Die Suchliste konnte nicht initialisiert werden", MsgBoxStyle.Critical)
            OnDemand.Logoff()
            Exit Function
        End If

        Dim ondemandrechnungsnummer As String = ""
        rc = OnDemand.SetFolderSearchFieldData("Dokument-Id", 11, dokid, ondemandrechnungsnummer)

        If rc <> 0 Then
            MsgBox("Fehler beim setzen des Suchkriteriums", MsgBoxStyle.Critical)
            OnDemand.Logoff()
            Exit Function
        End If

        rc = OnDemand.SearchFolder(0)

        If rc <> 0 Then
            MsgBox("Beim Zugriff auf das COLD ist ein Fehler aufgetreten", MsgBoxStyle.Critical)
            OnDemand.Logoff()
            Exit Function
        End If

        Dim xnumdocs As Object

        rc = OnDemand.GetNumDocsInList(xnumdocs)

        ' xnumdocs is an Object filled by reference, so this comparison is resolved at run time.
        If xnumdocs < 1 Then
            MsgBox("Es sind keine Dokumente gefunden worden.", MsgBoxStyle.Critical)
            OnDemand.Logoff()
            Exit Function
        Else

            OnDemand.OpenDoc(0, "", 0)

            ' Rows are appended to notes without clearing it first, so a second call adds the
            ' annotations again.
            get_annotations()

        End If

    Catch exc1 As Exception
        MsgBox(exc1.Message, MsgBoxStyle.OkOnly)
    End Try
End Function
Public Property CollectionEntry() As Integer
    Get
        Return m_collectionentry
    End Get
    Set(ByVal Value As Integer)
        m_collectionentry = Value

    End Set
End Property
Public Property dokdata() As Collection
    Get
        Return m_data
    End Get
    Set(ByVal Value As Collection)
        m_data = Value
    End Set
End Property
''' <summary>
''' Stores the collection before Load runs, so show_doc reads its entries from here.
''' </summary>
Public Sub New(ByVal datacollection As Collection)
    MyBase.New()
    InitializeComponent()
    dokdata = datacollection
End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Shows entry CollectionEntry, which is 1 unless it was set before the form was shown.
        Me.show_doc(Me.CollectionEntry)

    End Sub
    Dim coldata As clsMehrfachdruck_Data
    Public Sub show_doc(ByVal entry As Integer)
        ' The index is one-based. An entry number outside 1..Count throws here, before any logon.
        coldata = dokdata.Item(entry)
        ' Logs on again on every call, including each Previous and Next click.
        If Cold_Login() = False Then
            MsgBox("Login to Cold failed")
            Exit Sub
        End If

        ' For example, entry 2 of 5 shows "Dokument 2 von 5".
        NoteLabel.Text = ("Dokument " + CollectionEntry.ToString + " von " + dokdata.Count.ToString)

        ' belegart is always "ZV" at this point, so only the ZV branch of the Select below runs.
        belegart = "ZV"
        folder = "WELVITIX ZV-Scanning Belege (erweiterte Suche)"

        Dim ret As Short
        ret = OnDemand.SetUserMessageMode(0)
        ret = OnDemand.OpenFolder(folder)
        If ret <> 0 Then
            MsgBox("Der gewählte Order " & folder + " kann nicht geöffnet werden", MsgBoxStyle.Critical)
            OnDemand.Logoff()
            Exit Sub
        End If

        ' Get the number of fields on the folder
        Dim pNumFields As Object
        Dim pos As Object
        ret = OnDemand.GetNumFolderSearchFields(pNumFields)

        Dim pVal As Object
        For pos = 0 To pNumFields - 1
            pVal = ""
            ret = OnDemand.GetFolderSearchFieldName(pos, pVal)
        Next pos

        ret = OnDemand.ClearFolderSearchFields()
        If ret <> 0 Then
            MsgBox("Die Suchliste konnte nicht initialisiert werden", MsgBoxStyle.Critical)
            OnDemand.Logoff()
            Exit Sub
        End If

        Dim rechnungsnummer As String
        rechnungsnummer = ""
        Select Case belegart
            Case "HOST"
                ret = OnDemand.SetFolderSearchFieldData("Dokument-Id", 1, coldata.DokumentId, rechnungsnummer)
                ret = OnDemand.SetFolderSearchFieldData("Erstellung od. Valuta Datum", 1, coldata.Erstellungsdatum, rechnungsnummer)
            Case "UVM"
            Case "ZV"
                ' The ZV search uses the entry's type, order number and DokumentId. The DokumentId
                ' goes into the Paginator field.
                ret = OnDemand.SetFolderSearchFieldData("Dokumenttyp", 1, coldata.DokumentTyp, rechnungsnummer)
                ret = OnDemand.SetFolderSearchFieldData("Auftrag-Nr.", 1, coldata.Auftragnr, rechnungsnummer)
                ret = OnDemand.SetFolderSearchFieldData("Paginator", 1, coldata.DokumentId, rechnungsnummer)

            Case Else
                ret = OnDemand.SetFolderSearchFieldData("Dokument-Id", 11, Me.DokumentId, rechnungsnummer)
        End Select

        If ret <> 0 Then
            MsgBox("Fehler beim setzen des Suchkriteriums", MsgBoxStyle.Critical)
            OnDemand.Logoff()
            Exit Sub
        End If

        ret = OnDemand.SearchFolder(0)

        If ret <> 0 Then
            MsgBox("Beim Zugriff auf das COLD ist ein Fehler aufgetreten", MsgBoxStyle.Critical)
            OnDemand.Logoff()
            Exit Sub
        End If

        Dim xnumdocs As Object

        ret = OnDemand.GetNumDocsInList(xnumdocs)

        ' With no hits, the message number depends on DivFnkt.BDR_Dokument for the form's own
        ' DokumentId: 275 when it returns True, 81 otherwise. The session is then logged off.
        If xnumdocs < 1 Then
            If DivFnkt.BDR_Dokument(DokumentId) Then
                MyMsg.show_standardmessage(275, MsgBoxStyle.Information)
            Else
                MyMsg.show_standardmessage(81, MsgBoxStyle.Information)
            End If
            OnDemand.Logoff()
            Exit Sub
        End If

        ' Any exception from closing the previous document is ignored, so the new hit is still
        ' opened.
        Try
            OnDemand.CloseDoc()
        Catch

        End Try

        ' Opens the first document of the hit list, index 0.
        OnDemand.OpenDoc(0, "", 0)

        Dim num_pages, cur_page As Object

        ret = OnDemand.GetDocNumPages(num_pages)

        If ret = 0 Then
            numpages = num_pages
        End If

        ret = OnDemand.GetDocCurrentPage(cur_page)

        If ret = 0 Then
            curpage = cur_page
        End If

        Dim zoomvalue As Object

        ' On the first call, zf is set to 75 and applied. The call below then applies zf again on
        ' every call, keeping the current zoom for the new document.
        If first = True Then
            first = False
            zf = 75
            zoomvalue = Nothing
            k = Nothing
            ret = OnDemand.SetDocZoom(zf, zoomvalue, k)
        End If

        zoomvalue = Nothing
        k = Nothing
        ret = OnDemand.SetDocZoom(zf, zoomvalue, k)

        ' Resets the page counter used by the paging buttons. It is independent of curpage read
        ' above.
        CurrentPage = 1

    End Sub

    ''' <summary>
    ''' Reads the annotation count into numnote, then fetches each annotation by index through the
    ''' shared txt fields. Each is added as a row of index, text, user, date/time, page, publ,
    ''' copied and an empty string.
    ''' </summary>
    Function get_annotations()
        'Get Notes
        Dim rows As DataRowCollection = notes.Rows
        Dim Note() As DataRow
        Dim arr(7) As Object
        ret = (OnDemand.GetNumDocAnnotations(numnote))
        Dim xx As Integer

        ' If numnote is 0, the loop does not run and no rows are added.
        For xx = 0 To numnote - 1
            ret = (OnDemand.GetAnnotationForDoc(xx, txttext, txtuser, txtdatetime, page, publ, copied))
            arr(0) = xx
            arr(1) = txttext
            arr(2) = txtuser
            arr(3) = txtdatetime
            arr(4) = page
            arr(5) = publ
            arr(6) = copied
            arr(7) = ""
            notes.Rows.Add(arr)
        Next


    End Function
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Chooses the action by the clicked button's position in the toolbar. Positions not listed
        ' do nothing.
        Select Case Me.ToolBar1.Buttons.IndexOf(e.Button)
            Case 0
                Me.Close()
            Case 1
                ' Prints to the printer named in PrintDocument1's settings.
                OnDemand.PrintDoc(-1, 0, PrintDocument1.PrinterSettings.PrinterName, -1, 1, 3, 0.5, 0.5, 0.5, 0.5, 0)
            Case 2
                ' The page is changed first and reverted if the viewer rejects it. For example,
                ' going back from page 1 tries page 0, and on a nonzero return CurrentPage goes
                ' back to 1.
                Me.CurrentPage -= 1
                ret = OnDemand.SetDocCurrentPage(Me.CurrentPage)
                If ret <> 0 Then
                    Me.CurrentPage += 1
                End If
            Case 3
                Me.CurrentPage += 1
                ret = OnDemand.SetDocCurrentPage(Me.CurrentPage)
                If ret <> 0 Then
                    Me.CurrentPage -= 1
                End If
            Case 4
                ' For example, 75 becomes 50. From 40 the result 15 is raised to the minimum of
                ' 25.
                zf = zf - 25
                o = Nothing
                k = Nothing
                If zf < 25 Then
                    zf = 25
                End If
                ret = OnDemand.SetDocZoom(zf, o, k)
            Case 5
                ' For example, 990 becomes 1015 and is capped at 1000.
                zf = zf + 25
                o = Nothing
                k = Nothing
                If zf > 1000 Then
                    zf = 1000
                End If
                ret = OnDemand.SetDocZoom(zf, o, k)
            Case 7
                ' The dialog gets the same OnDemand object and the same notes DataTable reference,
                ' so it works on the rows loaded by get_annotations.
                Dim mynote As New frmNotes
                mynote.ondemand = OnDemand
                mynote.notes = Me.notes
                mynote.ShowDialog()
            Case 10
                ' Clamped at 1, so Previous on the first entry reloads entry 1.
                CollectionEntry -= 1

                If CollectionEntry < 1 Then
                    CollectionEntry = 1

                End If
                show_doc(CollectionEntry)
            Case 11
                ' Clamped at dokdata.Count, so Next on the last entry reloads it.
                CollectionEntry += 1
                If CollectionEntry > dokdata.Count Then
                    CollectionEntry = dokdata.Count
                End If
                show_doc(CollectionEntry)
            Case 12
                ' Copies the current entry's values into DivFnkt with Belegart "ZV" before
                ' ShowColdDocHost is called with this form. The cursor is reset to the default
                ' afterwards.
                coldata = dokdata.Item(CollectionEntry)
                DivFnkt.Erstellungsdatum = coldata.Erstellungsdatum
                DivFnkt.Auftragnr = coldata.Auftragnr
                DivFnkt.UVMZVDokumenttyp = coldata.DokumentTyp
                DivFnkt.Belegart = "ZV"
                DivFnkt.ShowColdDocHost(coldata.DokumentId, Me, coldata.DokumentId, coldata.PartnerNr, coldata.PartnerName, coldata.DokumentTyp)
                Me.Cursor = Cursors.Default
        End Select

    End Sub

    ''' <summary>
    ''' Finds the folder for Dokumenttyp, logs on and searches that folder by PartnerNr. When logon
    ''' fails, it leaves early and returns Nothing.
    ''' </summary>
    Public Function GetColdDokumente() As DataTable
        Dim dokdb As New edokadb.clsDokument
        Dim dtcoldokumente As DataTable
        ' Has to run before Get_Folder_Documents, because it fills m_coldfolder.
        Get_Cold_Data_by_Dokumenttyp()
        'Die Anmeldung am COLD
        If Cold_Login() = False Then Exit Function
        Get_Folder_Documents(m_coldfolder)
        Return dtcoldokumente

    End Function
    ''' <summary>
    ''' Searches the folder by the zero-padded PartnerNr. It then reads the display field names and
    ''' builds a DataTable with one untyped column per display field and one row per hit. Any
    ''' failing OnDemand step shows a message, logs off and returns.
    ''' </summary>
    Private Function Get_Folder_Documents(ByVal foldername As String)

        ret = OnDemand.SetUserMessageMode(0)
        ret = OnDemand.OpenFolder(foldername)

        If ret <> 0 Then
            MsgBox("Der gewählte Order " & foldername + " kann nicht geöffnet werden", MsgBoxStyle.Critical)
            OnDemand.Logoff()
            Exit Function
        End If

        ret = OnDemand.ClearFolderSearchFields()

        If ret <> 0 Then
            MsgBox("Die Suchliste konnte nicht initialisiert werden", MsgBoxStyle.Critical)
            OnDemand.Logoff()
            Exit Function
        End If

        Dim ondemandpartnernr As String = ""

        'Daten der Suchliste
        ret = OnDemand.SetFolderSearchFieldData("Partner-Nr.", 1, Me.PartnerNr, ondemandpartnernr)
        If ret <> 0 Then
            MsgBox("Fehler beim setzen des Suchkriteriums", MsgBoxStyle.Critical)
            OnDemand.Logoff()
            Exit Function
        End If

        ret = OnDemand.SearchFolder(0)

        If ret <> 0 Then
            MsgBox("Beim Zugriff auf das COLD ist ein Fehler aufgetreten", MsgBoxStyle.Critical)
            OnDemand.Logoff()
            Exit Function
        End If

        ret = OnDemand.GetNumDocsInList(xnumdocs)

        If xnumdocs < 1 Then
            MsgBox("Es sind keine Dokumente gefunden worden.", MsgBoxStyle.Critical)
            OnDemand.Logoff()
            Exit Function
        End If

        Dim e As String = ""
        ret = OnDemand.GetNumFolderDisplayFields(xnumfields)


        Dim pos As Short
        Dim fieldpos As Short
        ' A Visual Basic array bound of xnumfields gives xnumfields + 1 slots. The loop fills
        ' indexes 0 to xnumfields - 1.
        Dim ondemandarray(xnumfields) As String
        'Die anzeigefelder werden Abgefragt (Stringausgabe)
        For pos = 0 To xnumfields - 1 'Aufgrund des Nullbasierten arrays des COLD

            e = Nothing

            OnDemand.GetFolderDisplayFieldName(pos, e)
            ondemandarray(pos) = e
            MsgBox(ondemandarray(pos))
        Next
        Dim dt As DataTable = New DataTable
        For fieldpos = 0 To xnumfields - 1
            dt.Columns.Add()
        Next
        Dim rows As DataRowCollection = dt.Rows
        ' arr is reused for every document, so a field whose GetDocDisplayValue call fails keeps
        ' the previous row's value, or Nothing on the first row.
        Dim arr(xnumfields - 1) As Object

        For pos = 0 To xnumdocs - 1
            For fieldpos = 0 To xnumfields - 1
                ret = OnDemand.GetDocDisplayValue(pos, fieldpos, e)
                If ret = 0 Then
                    arr(fieldpos) = e
                End If
            Next
            Dim Note As DataRow
            ' Rows.Add copies the array's values into the new row, which is why arr can be
            ' overwritten for the next document.
            Note = rows.Add(arr)
        Next

    End Function

    ''' <summary>
    ''' Scrolls the document vertically using zf = 1 and o = 60 as arguments. Because zf is also the
    ''' zoom field, a later zoom click starts from 1; zooming out from there, for example, gives
    ''' -24, which is raised to 25. On an exception, the last ret and the exception message are
    ''' shown.
    ''' </summary>
    Private Sub vscrol_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles vscrol.ValueChanged
        Try

            zf = 1
            o = 60
            ret = OnDemand.ScrollDocVert(zf, o)
        Catch ex As Exception
            MsgBox(ret)
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
