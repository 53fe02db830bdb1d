Imports System.Data.SqlClient
Imports System.IO

''' <summary>
''' The background printer for many documents at once (multiple printing, Selbstanzeigen, BL dossier, hit list): a hidden
''' MDI child that init_system creates. Archive documents (clsMehrfachdruck_Data of type EDOKA, HOST or ZV) are searched in
''' the COLD archive through the viewer control it carries and printed from there; Office documents go through print_office,
''' or through clsPDFHandling when they are PDFs and the setting Printtype_Mehrfachdruck asks for it.
''' </summary>
Public Class frmMehrfachdruck

    Private Const HOST_ORDNER As String = "WELVITIX Kundenoutput AGI-OMS für EDOKA User"
    Private Const ZV_ORDNER As String = "WELVITIX ZV-Scanning Belege (erweiterte Suche)"
    Private m_Angemeldet As Boolean
    Private m_PDF As clsPDFHandling

    ''' <summary>Reads the PDF print settings; the COLD logon follows with the first archive document.</summary>
    Public Sub InitForm()
        Try
            m_PDF = New clsPDFHandling
        Catch ex As Exception
            Protokoll(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Prints the archive documents, then the Office documents, one after the other. Documents that could not be printed
    ''' are named in one message at the end.
    ''' </summary>
    Public Sub DruckAnfrage(ByVal archivDokumente As Collection, ByVal officeDokumente As Collection)
        Dim fehler As New List(Of String)
        Dim cur As Cursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        For Each d As clsMehrfachdruck_Data In archivDokumente
            If Not Archiv_Drucken(d) Then fehler.Add(d.DokumentId)
            Application.DoEvents()
        Next
        For Each d As clsMehrfachdruck_Data In officeDokumente
            If Not Office_Drucken(d) Then fehler.Add(d.DokumentId)
            Application.DoEvents()
        Next
        System.Windows.Forms.Cursor.Current = cur
        If fehler.Count > 0 Then
            MsgBox("Folgende Dokumente konnten nicht gedruckt werden:" & vbCrLf & String.Join(vbCrLf, fehler.ToArray), MsgBoxStyle.Exclamation, "Mehrfachdruck")
        End If
    End Sub

    ''' <summary>
    ''' Searches the document in its COLD folder (HOST and ZV in their fixed folders, EDOKA documents in the folder the
    ''' document was archived to) and prints the first hit on the default printer.
    ''' </summary>
    Private Function Archiv_Drucken(ByVal d As clsMehrfachdruck_Data) As Boolean
        Try
            If Not Cold_Login() Then Return False
            Dim ordner As String
            Dim felder As New List(Of String())
            Select Case d.Typ
                Case clsMehrfachdruck_Data.Enum_Typ.HOST
                    ordner = HOST_ORDNER
                    felder.Add({"Dokument-Id", d.DokumentId})
                    felder.Add({"Erstellung od. Valuta Datum", d.Erstellungsdatum})
                Case clsMehrfachdruck_Data.Enum_Typ.ZV
                    ordner = ZV_ORDNER
                    felder.Add({"Dokumenttyp", d.DokumentTyp})
                    felder.Add({"Auftrag-Nr.", d.Auftragnr})
                    felder.Add({"Paginator", d.DokumentId})
                Case Else
                    ordner = Coldordner(d.DokumentId)
                    felder.Add({"Dokument-Id", d.DokumentId})
            End Select
            Dim rc As Integer = OnDemand.OpenFolder(ordner)
            If rc = 0 Then rc = OnDemand.ClearFolderSearchFields()
            For Each f As String() In felder
                If rc = 0 And f(1) <> "" Then rc = OnDemand.SetFolderSearchFieldData(f(0), 1, f(1), "")
            Next
            If rc = 0 Then rc = OnDemand.SearchFolder(0)
            Dim anzahl As Object = 0
            If rc = 0 Then rc = OnDemand.GetNumDocsInList(anzahl)
            If rc <> 0 OrElse anzahl < 1 Then
                Protokoll(d.DokumentId & ": nicht im Archiv (" & ordner & ")")
                Return False
            End If
            OnDemand.OpenDoc(0, "", 0)
            rc = OnDemand.PrintDoc(-1, 0, Globals.Printersettings.DefaultPrinterName, -1, 1, 3, 0.5, 0.5, 0.5, 0.5, 0)
            OnDemand.CloseDoc()
            Protokoll(d.DokumentId & If(rc = 0, ": gedruckt", ": Druck fehlgeschlagen"))
            Return rc = 0
        Catch ex As Exception
            Protokoll(d.DokumentId & ": " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' A PDF is fetched into the temporary folder and printed (or shown for printing) as Printtype_Mehrfachdruck says;
    ''' everything else, and PDFs under the setting EDOKA_Default, goes through print_office.
    ''' </summary>
    Private Function Office_Drucken(ByVal d As clsMehrfachdruck_Data) As Boolean
        Try
            Dim art As Integer = clsPDFHandling.enum_Printtype.EDOKA_Default
            If Not m_PDF Is Nothing Then art = m_PDF.Printtype_Mehrfachdruck
            Dim dok As New edokadb.clsDokument
            dok.cpMainConnectionProvider = Globals.conn
            dok.sDokumentid = New SqlTypes.SqlString(d.DokumentId)
            dok.SelectOne()
            Dim name As String = If(dok.sDokumentname.IsNull, "", dok.sDokumentname.Value)
            dok.Dispose()
            If LCase(Path.GetExtension(name)) = ".pdf" And art <> clsPDFHandling.enum_Printtype.EDOKA_Default Then
                Dim datei As String = Path.Combine(CStr(Globals.Applikationsdaten.Rows(Globals.AppldataRow)("pfad_temporaer_dokumente")), "MD_" & d.DokumentId & ".pdf")
                If Not New DocMgmt().Get_From_DB(d.DokumentId, datei) Then Return False
                If art = clsPDFHandling.enum_Printtype.PDFPrintingNet Then
                    m_PDF.PrintPDF(datei, clsPDFHandling.Printtype.Mehrfachdruck)
                Else
                    m_PDF.Print_ShowPDF(datei)
                End If
            Else
                Globals.DivFnkt.print_office(d.DokumentId, Me, False)
            End If
            Protokoll(d.DokumentId & ": gedruckt")
            Return True
        Catch ex As Exception
            Protokoll(d.DokumentId & ": " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>Logs on to the COLD system of the application data once; codes 0 and 8 count as success.</summary>
    Private Function Cold_Login() As Boolean
        If m_Angemeldet Then Return True
        Dim daten As DataRow = Globals.Applikationsdaten.Rows(0)
        OnDemand.SetUserMessageMode(2)
        Dim rc As Integer = OnDemand.Logon(daten("coldsystem"), daten("colduser"), daten("coldpassword"))
        m_Angemeldet = (rc = 0 Or rc = 8)
        If Not m_Angemeldet Then Protokoll("Die Anmeldung am COLD ist fehlgeschlagen")
        Return m_Angemeldet
    End Function

    ''' <summary>The COLD folder an EDOKA document with this COLD document id was archived to.</summary>
    Private Function Coldordner(ByVal colddokumentid As String) As String
        Using cn As New SqlConnection(Globals.sConnectionString)
            Dim cmd As New SqlCommand("select d.coldfolder from dokument d where d.colddokumentid = @colddokumentid", cn)
            cmd.Parameters.AddWithValue("@colddokumentid", colddokumentid)
            cn.Open()
            Return Convert.ToString(cmd.ExecuteScalar())
        End Using
    End Function

    Private Sub Protokoll(ByVal text As String)
        lstProtokoll.Items.Insert(0, Now.ToString("HH:mm:ss") & "  " & text)
    End Sub

End Class
