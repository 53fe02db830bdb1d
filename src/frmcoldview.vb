Imports System.Collections
Imports System.Windows
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic
Imports System.Math
Imports System.Runtime.InteropServices
Imports QUAVARELLib.ErrorHandling.v1
Imports System.Threading


Partial Class frmcoldview

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Show_Direkt As Boolean = False
    Private m_print As Boolean = False
    Private m_uvmzvdokumenttyp As String
    Private m_belegart As String
    Private m_auftragnr As String
    Private m_erstellungsdatum As String
    Private m_scolddokumentid As String
    Private m_dokumentid As String
    Private m_partnernr As String
    Private m_dokumenttyp As Integer
    Private m_colddokumentid As String
    Private m_coldfolder As String
    Private server As Object
    Private user As Object
    Private pw As Object
    Private xnumdocs As Object
    Private xnumfields As Object
    Private xname As String
    Private i As Object
    Private v1 As Object
    Private v2 As Object
    Private numservers As Object
    Private rc As Short
    Private ret As Short
    Private tmp As Object
    Private posvscroll As Integer = 0
    Private poshscroll As Integer = 0
    Private WithEvents hscrol As HScrollBar = New HScrollBar
    Private WithEvents vscrol As VScrollBar = New VScrollBar
    Private m_currentpage As Integer
    Private irotate As Integer = 0
    Private Const STRING_BUFFER_LENGTH = 255
    Private WindowArray As New ArrayList
    Public zf As Short = 100
    Public o As Object
    Public k As Object
    Private txtuser As String = ""
    Private txtdatetime As String = ""
    Private txttext As String = ""
    Private page As Object
    Private publ As Object
    Private copied As Object
    Private numnote As Object
    Private notes As New DataTable
    Private m_docnotfound As Boolean
    Private numpages As Integer = 1
    Private curpage As Integer = 1
    Private suchfeldstring1 As String = ""
    Private suchfeldstring2 As String = ""


    Public Property PrintIt() As Boolean
        Get
            Return m_print
        End Get
        Set(ByVal Value As Boolean)
            m_print = Value
        End Set
    End Property

    Public Property UVMZVDokumenttyp() As String
        Get
            Return m_uvmzvdokumenttyp
        End Get
        Set(ByVal Value As String)
            m_uvmzvdokumenttyp = Value
        End Set
    End Property

    Public Property belegart() As String
        Get
            Return m_belegart
        End Get
        Set(ByVal Value As String)
            m_belegart = Value
        End Set
    End Property

    Public Property Auftragnr() As String
        Get
            Return m_auftragnr
        End Get
        Set(ByVal Value As String)
            m_auftragnr = Value
        End Set
    End Property

    Public Property Erstellungsdatum() As String
        Get
            Return m_erstellungsdatum
        End Get
        Set(ByVal Value As String)
            m_erstellungsdatum = Value
        End Set
    End Property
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

    Public Property DocNotFound() As Boolean
        Get
            Return m_docnotfound
        End Get
        Set(ByVal Value As Boolean)
            m_docnotfound = Value
        End Set
    End Property

    ''' <summary>
    ''' Looks up the COLD folder and COLD id for DokumentId through a stored procedure. Column 0 of
    ''' the first row gives the folder and column 1 gives the id. There is no typed return, so the
    ''' Object result is ignored and the effect is the two fields. Any failure is rethrown with the
    ''' procedure name prepended and the original exception kept as the inner exception.
    ''' </summary>
    Private Function Get_Cold_Data_by_Dokumentid()

        Dim cmdGetAdressID As New SqlClient.SqlCommand
        cmdGetAdressID.CommandText = "dbo.sp_get_coldfolder_by_documentid"
        cmdGetAdressID.CommandType = CommandType.StoredProcedure

        Dim dtColdfolder As DataTable = New DataTable
        Dim afGetColdFolderData As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdGetAdressID)

        Try
            cmdGetAdressID.Connection = conn.scoDBConnection
            ' VarChar parameter of size STRING_BUFFER_LENGTH, nullable, precision 10 and scale 0,
            ' with no source column, carrying the DokumentId property as its value.
            cmdGetAdressID.Parameters.Add( _
                New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, STRING_BUFFER_LENGTH, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentId))


            ' Fill opens the shared connection if it is closed and leaves it as it found it, so
            ' this method never closes conn.scoDBConnection.
            afGetColdFolderData.Fill(dtColdfolder)
            ' A non-empty Colddokumentid from the caller always wins. Example: with Colddokumentid
            ' "" and a first row ("F", "X"), m_colddokumentid becomes "X". With Colddokumentid
            ' "ABC", it stays "ABC" whatever the rows hold.
            If Colddokumentid = "" AndAlso dtColdfolder.Rows.Count > 0 Then
                m_colddokumentid = dtColdfolder.Rows(0)(1)
            Else
                m_colddokumentid = Colddokumentid
            End If
            ' With no rows, the folder falls back to the fixed HOST folder name. That name is the
            ' one Show_Dokument and Form1_Load compare against.
            If dtColdfolder.Rows.Count = 0 Then
                m_coldfolder = "WELVITIX Kundenoutput AGI-OMS für EDOKA User"
            Else
                m_coldfolder = dtColdfolder.Rows(0)(0)
            End If
        Catch ex As Exception
            Throw New Exception("Get_Cold_Folder :" + cmdGetAdressID.CommandText + "::Error occured." + ex.Message, ex)
        Finally
            ' Only the command and adapter are disposed here; the connection is shared and stays
            ' open for other callers.
            cmdGetAdressID.Dispose()
            afGetColdFolderData.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Resolves the folder from Dokumenttyp instead of DokumentId. Unlike the id lookup, zero rows
    ''' leave m_coldfolder at whatever value it already held.
    ''' </summary>
    Private Function Get_Cold_Data_by_Dokumenttyp()

        Dim cmdGetAdressID As New SqlClient.SqlCommand
        cmdGetAdressID.CommandText = "dbo.sp_get_coldfolder_by_documenttyp"
        cmdGetAdressID.CommandType = CommandType.StoredProcedure

        Dim dtColdfolder As DataTable = New DataTable
        Dim afGetColdFolderData As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdGetAdressID)

        Try
            cmdGetAdressID.Connection = conn.scoDBConnection
            ' The Integer Dokumenttyp is sent as a VarChar parameter of size STRING_BUFFER_LENGTH.
            cmdGetAdressID.Parameters.Add( _
                New SqlClient.SqlParameter("@dokumenttyp", SqlDbType.VarChar, STRING_BUFFER_LENGTH, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Dokumenttyp))


            afGetColdFolderData.Fill(dtColdfolder)
            If dtColdfolder.Rows.Count > 0 Then
                m_coldfolder = dtColdfolder.Rows(0)(0)
            End If
        Catch ex As Exception
            Throw New Exception("Get_Cold_Folder :" + cmdGetAdressID.CommandText + "::Error occured." + ex.Message, ex)
        Finally
            cmdGetAdressID.Dispose()
            afGetColdFolderData.Dispose()
        End Try
    End Function

#Region "Cold-Login"
    ''' <summary>
    ''' Always returns True, so every "Cold_Login() = False" check in this class passes.
    ''' </summary>
    Public Function Cold_Login() As Boolean

        Return True

    End Function
#End Region

#Region "Dokument Anzeigen"
    ''' <summary>
    ''' Starts the external viewer as a hidden process, with a command line built from the
    ''' Applikationsdaten settings and the resolved folder and id. The launch lines read
    ''' m_coldfolder and m_colddokumentid rather than the folder and dokumentid parameters. The
    ''' result is True unless a later check clears it, and Form1_Load turns False into DocNotFound.
    ''' </summary>
    Public Function Show_Dokument(ByVal folder As String, ByVal dokumentid As String) As Boolean
        Dim server As Object
        Dim user As Object
        Dim pw As Object
        Dim numdocs As Object
        Dim name As String
        Dim rc As Object
        Dim i As Short
        Dim tmp As Object
        ' The launcher defaults to the application startup directory, unless the "coldstart"
        ' column holds something other than the literal "startuppath".
        Dim coldpfad As String = Application.StartupPath + "\coldstrt.exe"

        ' Reads row 0 before any Try. If Applikationsdaten has no rows, the exception propagates
        ' to the caller.
        If Applikationsdaten.Rows(0).Item("coldstart") <> "startuppath" Then
            coldpfad = Applikationsdaten.Rows(0).Item("coldstart")
        End If

        Try

            ' Assigning the function name sets the return value, so each later Exit Function
            ' returns True unless a branch resets it to False.
            Show_Dokument = True
            ' HOST launches only when the folder lookup yielded the fixed HOST folder. UVM and ZV
            ' first overwrite m_coldfolder with their own fixed folder, then add /a with the
            ' trimmed Auftragnr and /g with the trimmed UVMZVDokumenttyp.
            Select Case belegart
                Case "HOST"
                    If m_coldfolder = "WELVITIX Kundenoutput AGI-OMS für EDOKA User" And PrintIt = False Then
                        If Show_Dokument = True And PrintIt = False Then
                            ' A result of 1 means the user declined to close the running viewers.
                            ' In that case nothing is launched, yet the function still exits
                            ' returning True.
                            If SearchTaskList("ColdStrt") = 0 Then

                                ' Shell starts the process hidden, without waiting (Wait False,
                                ' Timeout -1), and returns its process id at once. The switches
                                ' are /e gui, /S system, /U user, /P password, /f folder, /d id,
                                ' /t creation date and /b document class.
                                tmp = Shell(coldpfad + " /e " + Applikationsdaten.Rows(0).Item("coldgui") + " /S " + Applikationsdaten.Rows(0).Item("coldsystem") + " /U " + Applikationsdaten.Rows(0).Item("colduser") + " /P " + Applikationsdaten.Rows(0).Item("coldpassword") + " /f " + m_coldfolder + " /d " + m_colddokumentid + " /t " + Me.Erstellungsdatum + " /b HOST", AppWinStyle.Hide, False, -1)
                                name = Application.StartupPath + "\coldstrt.exe /e " + Applikationsdaten.Rows(0).Item("coldgui") + " /S " + Applikationsdaten.Rows(0).Item("coldsystem") + " /U " + Applikationsdaten.Rows(0).Item("colduser") + " /P " + Applikationsdaten.Rows(0).Item("coldpassword") + " /f " + m_coldfolder + " /d " + m_colddokumentid + " /t " + Me.Erstellungsdatum + " /b HOST"
                            End If
                            ' Exit happens only inside the folder match. A HOST document in
                            ' another folder, or PrintIt True, falls through to the generic launch
                            ' below.
                            Exit Function
                        End If
                    End If
                Case "UVM"
                    If Show_Dokument = True And PrintIt = False Then
                        If SearchTaskList("ColdStrt") = 0 Then
                            m_coldfolder = "WELVITIX UVM-Verträge"
                            tmp = Shell(coldpfad + " /e " + Applikationsdaten.Rows(0).Item("coldgui") + " /S " + Applikationsdaten.Rows(0).Item("coldsystem") + " /U " + Applikationsdaten.Rows(0).Item("colduser") + " /P " + Applikationsdaten.Rows(0).Item("coldpassword") + " /f " + m_coldfolder + " /d " + m_colddokumentid + " /t " + Me.Erstellungsdatum + " /b UVM /a " + Trim(Auftragnr) + " /g " + Trim(UVMZVDokumenttyp), AppWinStyle.Hide, False, -1)
                            name = Application.StartupPath + "\coldstrt.exe /e " + Applikationsdaten.Rows(0).Item("coldgui") + " /S " + Applikationsdaten.Rows(0).Item("coldsystem") + " /U " + Applikationsdaten.Rows(0).Item("colduser") + " /P " + Applikationsdaten.Rows(0).Item("coldpassword") + " /f " + m_coldfolder + " /d " + m_colddokumentid + " /t " + Me.Erstellungsdatum + " /b UVM /a " + Trim(Auftragnr) + " /g " + Trim(UVMZVDokumenttyp)
                            Globals.edokamain_statusbar.Text = "AGI-COLD Dokumentanfrage ausgelöst"

                        End If
                        Exit Function
                    End If
                Case "ZV"
                    If Show_Dokument = True And PrintIt = False Then
                        If SearchTaskList("ColdStrt") = 0 Then
                            m_coldfolder = "WELVITIX ZV-Scanning Belege (erweiterte Suche)"
                            tmp = Shell(coldpfad + " /e " + Applikationsdaten.Rows(0).Item("coldgui") + " /S " + Applikationsdaten.Rows(0).Item("coldsystem") + " /U " + Applikationsdaten.Rows(0).Item("colduser") + " /P " + Applikationsdaten.Rows(0).Item("coldpassword") + " /f " + m_coldfolder + " /d " + m_colddokumentid + " /t " + Me.Erstellungsdatum + " /b ZV /a " + Trim(Auftragnr) + " /g " + Trim(UVMZVDokumenttyp), AppWinStyle.Hide, False, -1)
                            name = Application.StartupPath + "\coldstrt.exe /e " + Applikationsdaten.Rows(0).Item("coldgui") + " /S " + Applikationsdaten.Rows(0).Item("coldsystem") + " /U " + Applikationsdaten.Rows(0).Item("colduser") + " /P " + Applikationsdaten.Rows(0).Item("coldpassword") + " /f " + m_coldfolder + " /d " + m_colddokumentid + " /t " + Me.Erstellungsdatum + " /b ZV /a " + Trim(Auftragnr) + " /g " + Trim(UVMZVDokumenttyp)
                            ' The status bar text is the same one Form1_Load sets before the
                            ' lookup, so the user sees no change on success.
                            Globals.edokamain_statusbar.Text = "AGI-COLD Dokumentanfrage ausgelöst"
                        End If
                        Exit Function
                    End If
            End Select
        Catch

        End Try
        ' Any exception in the belegart block is swallowed by its empty Catch, and execution
        ' continues here.
        Try
            ' Form1_Load sets Show_Direkt True before every Show_Dokument call. Any call that
            ' reaches this point with PrintIt False therefore launches without a /b switch and
            ' returns True.
            If Show_Direkt = True And PrintIt = False Then
                If Show_Dokument = True And PrintIt = False Then
                    If SearchTaskList("ColdStrt") = 0 Then

                        tmp = Shell(coldpfad + " /e " + Applikationsdaten.Rows(0).Item("coldgui") + " /S " + Applikationsdaten.Rows(0).Item("coldsystem") + " /U " + Applikationsdaten.Rows(0).Item("colduser") + " /P " + Applikationsdaten.Rows(0).Item("coldpassword") + " /f " + m_coldfolder + " /d " + m_colddokumentid + " /t " + Me.Erstellungsdatum, AppWinStyle.Hide, False, -1)
                        name = Application.StartupPath + "\coldstrt.exe /e " + Applikationsdaten.Rows(0).Item("coldgui") + " /S " + Applikationsdaten.Rows(0).Item("coldsystem") + " /U " + Applikationsdaten.Rows(0).Item("colduser") + " /P " + Applikationsdaten.Rows(0).Item("coldpassword") + " /f " + m_coldfolder + " /d " + m_colddokumentid + " /t " + Me.Erstellungsdatum
                        Globals.edokamain_statusbar.Text = "AGI-COLD Dokumentanfrage ausgelöst"
                    End If
                    Exit Function
                End If
            End If
        Catch ex As Exception

        End Try

        ' Reached only when Show_Direkt is False or PrintIt is True. The folder parameter is
        ' remapped here only for the error messages.
        Try
            Select Case belegart
                Case "HOST"
                    folder = "WELVITIX Kundenoutput AGI-OMS für EDOKA User"
                Case "ZV"
                    folder = "WELVITIX ZV-Scanning Belege (erweiterte Suche)"
                Case "UVM"
                    folder = "WELVITIX UVM-Verträge"
                Case Else
            End Select

            If rc <> 0 Then
                MsgBox("Der gewählte Order " + folder + " kann nicht geöffnet werden", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, Nothing)
                Show_Dokument = False
                Exit Function
            End If
            For i = 0 To (xnumfields - 1)
                name = ""
            Next i

            If rc <> 0 Then
                MsgBox("Die Suchliste konnte nicht initialisiert werden", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, Nothing)
                Show_Dokument = False
                Exit Function
            End If

            Dim suchfeldstring As String = ""
            Select Case belegart
                Case "HOST"
                Case "UVM"
                Case "ZV"
            End Select

            If rc <> 0 Then
                MsgBox("Fehler beim setzen des Suchkriteriums", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, Nothing)
                Show_Dokument = False
                Exit Function
            End If

            If rc <> 0 Then
                MsgBox("Beim Zugriff auf das COLD ist ein Fehler aufgetreten", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, Nothing)
                Show_Dokument = False
                Exit Function
            End If

            ' With no documents, DivFnkt.BDR_Dokument chooses between standard message 81 and 275.
            ' False is then returned so the caller can flag DocNotFound.
            If numdocs < 1 Then
                If Not DivFnkt.BDR_Dokument(Me.DokumentId) Then
                    MyMsg.show_standardmessage(81, MsgBoxStyle.Information)
                Else
                    MyMsg.show_standardmessage(275, MsgBoxStyle.Information)
                End If
                Show_Dokument = False
                Exit Function
            End If

            If Show_Dokument And PrintIt = False Then
                If SearchTaskList("ColdStrt") = 0 Then

                    tmp = Shell(coldpfad + " /e " + Applikationsdaten.Rows(0).Item("coldgui") + " /S " + Applikationsdaten.Rows(0).Item("coldsystem") + " /U " + Applikationsdaten.Rows(0).Item("colduser") + " /P " + Applikationsdaten.Rows(0).Item("coldpassword") + " /f " + m_coldfolder + " /d " + m_colddokumentid + " /t " + Me.Erstellungsdatum, AppWinStyle.Hide, False, -1)
                    Globals.edokamain_statusbar.Text = "AGI-COLD Dokumentanfrage ausgelöst"

                End If
                Exit Function
            End If

            ' Annotations are loaded into notes before the page label is refreshed.
            Call Me.get_annotations()
            Dim thumbnumpages, thumbcurrentpage As Object
            thumbnumpages = Nothing
            If rc = 0 Then
                numpages = thumbnumpages
            End If
            thumbcurrentpage = Nothing
            If rc = 0 Then
                curpage = thumbcurrentpage
            End If
            ' Str reserves a leading blank for the sign, so one page of one reads " 1/ 1".
            Me.lblpages.Text = Str(curpage) & "/" & Str(numpages)


        Catch ex As Exception
        End Try

    End Function
#End Region

#Region "Form_Load"
    ''' <summary>
    ''' Order matters. The id lookup fills m_colddokumentid, the date is parsed from that id, and
    ''' only then is the display path chosen. Callers must set DokumentId, belegart, Colddokumentid,
    ''' Erstellungsdatum and PrintIt before the form loads.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Globals.edokamain_statusbar.Text = "AGI-COLD Dokumentanfrage ausgelöst"
        Get_Cold_Data_by_Dokumentid()
        Show_Direkt = True
        Dim dtokumentid As String


        Try
            ' Ids starting with "SCA" in any case keep their last 17 characters minus the final 3.
            ' Other ids keep their last 14. Either way, characters 1–4 become the year, 5–6 the
            ' month and 7–8 the day.
            If UCase(Strings.Left(m_colddokumentid, 3)) = "SCA" Then
                dtokumentid = Strings.Right(m_colddokumentid, 17)
                dtokumentid = Strings.Left(dtokumentid, 14)
            Else
                dtokumentid = Strings.Right(m_colddokumentid, 14)
            End If
            Dim jahr, monat, tag As String
            jahr = Strings.Left(dtokumentid, 4)
            monat = Mid(dtokumentid, 5, 2)
            tag = Mid(dtokumentid, 7, 2)

            ' If the pieces do not form a valid date, CDate throws, and the Catch falls back to
            ' Colddokumentid. cobDate is used only for the comparison below.
            Dim cobDate As Date = CDate(jahr & "." & monat & "." & tag).Date

            ' Both branches assign True, so Show_Direkt is True after this block whatever the
            ' date.
            If cobDate > DateAdd(DateInterval.Day, -1, Now) Then
                Show_Direkt = True
            Else
                Show_Direkt = True
            End If

        Catch
            dtokumentid = Colddokumentid
        End Try

        ' In every case, Show_Dokument is called here only when the resolved folder is the fixed
        ' HOST folder and PrintIt is False. A False result marks DocNotFound and ends the load.
        Select Case belegart
            Case "HOST"
                If m_coldfolder = "WELVITIX Kundenoutput AGI-OMS für EDOKA User" And PrintIt = False Then
                    If Show_Dokument(m_coldfolder, m_colddokumentid) = False Then
                        DocNotFound = True
                    End If
                    Exit Sub
                End If
            Case "ZV"
                If m_coldfolder = "WELVITIX Kundenoutput AGI-OMS für EDOKA User" And PrintIt = False Then
                    If Show_Dokument(m_coldfolder, m_colddokumentid) = False Then
                        DocNotFound = True
                    End If
                    Exit Sub
                End If
            Case "UVM"
                If m_coldfolder = "WELVITIX Kundenoutput AGI-OMS für EDOKA User" And PrintIt = False Then
                    If Show_Dokument(m_coldfolder, m_colddokumentid) = False Then
                        DocNotFound = True
                    End If
                    Exit Sub
                End If
        End Select

        ' Show_Direkt is always True at this point, so with PrintIt False the load ends here. The
        ' code below runs only when PrintIt is True.
        If Show_Direkt = True And PrintIt = False Then
            If Show_Dokument(m_coldfolder, m_colddokumentid) = False Then
                DocNotFound = True
            End If
            Exit Sub

        End If

        ' Repeats the lookup from the start of the load with unchanged inputs.
        Get_Cold_Data_by_Dokumentid()

        ' ret is read as a flag: a nonzero value closes the form before any viewer setup.
        If ret Then

            Me.Close()
            Exit Sub
        End If

        If Cold_Login() = False Then
            Exit Sub
        End If

        ' The scroll bars are docked and added to Panel1 only on this path. The earlier exits
        ' never show them.
        Me.hscrol.Dock = DockStyle.Bottom

        Me.vscrol.Dock = DockStyle.Right

        Panel1.Controls.Add(Me.vscrol)

        Panel1.Controls.Add(Me.hscrol)

        CurrentPage = 1

        ' The column order must match the positional array in get_annotations: ID, Text, DateTime,
        ' UserID, Page, ispublic, canbecopied, status.
        notes.Columns.Add("ID")
        notes.Columns.Add("Text")
        notes.Columns.Add("DateTime")
        notes.Columns.Add("UserID")
        notes.Columns.Add("Page")
        notes.Columns.Add("ispublic")
        notes.Columns.Add("canbecopied")
        notes.Columns.Add("status")
        ' With PrintIt True, every launch branch in Show_Dokument is skipped, so only its
        ' remaining checks decide DocNotFound.
        If Show_Dokument(m_coldfolder, m_colddokumentid) = False Then
            DocNotFound = True
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Appends one row per annotation to notes and shows or hides the note counter. numnote is set
    ''' to Nothing, which converts to 0. The loop therefore runs from 0 to -1, zero times, and the
    ''' counter is hidden.
    ''' </summary>
    Public Function get_annotations()

        Dim adminnotesview As DataRowCollection = notes.Rows
        Dim dr() As DataRow
        Dim a() As Object
        ' ReDim a(7) gives eight slots, one per notes column, so Rows.Add maps them by position.
        ReDim a(7)

        Dim noteindex As Integer
        numnote = Nothing

        For noteindex = 0 To (numnote - 1)
            page = Nothing

            publ = Nothing

            copied = Nothing

            a(0) = noteindex
            a(1) = txttext
            ' Slot 3 gets the user and slot 2 the date, matching the column order DateTime before
            ' UserID.
            a(3) = txtuser
            a(2) = txtdatetime
            a(4) = page
            a(5) = publ
            a(6) = copied

            a(7) = ""
            notes.Rows.Add(a)

        Next noteindex


        ' The counter label and its caption are shown together only when at least one note exists.
        If numnote > 0 Then
            NoteCount.Text = numnote.ToString
            NoteCount.Visible = True
            NoteLabel.Visible = True
        Else
            NoteCount.Visible = False
            NoteLabel.Visible = False
        End If

    End Function

#Region "Toolbar Buttonclick"
    ''' <summary>
    ''' Buttons are selected by their position in ToolBar1.Buttons, so reordering buttons in the
    ''' designer changes which case runs. Index 0 closes the form. Index 1 advances CurrentPage only
    ''' when ret is nonzero. The other listed indices do nothing.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        'Evaluate Which Button Is Clicked
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            'IndexOf Specified Button Passed By ButtonClick Event Argument

            Case 0
                'Exit Button
                Me.Cursor = Cursors.Default
                Me.Close()
            Case 1

                If ret Then
                    CurrentPage += 1
                Else
                    Exit Sub
                End If
            Case 2

            Case 3
            Case 4

            Case 5
            Case 7

            Case 10
            Case 9
        End Select
    End Sub
#End Region

    Public Sub PRINTdOC()

    End Sub

#Region "Colddokumente aus COLD-Ordner in Datatable übertragen"
    ''' <summary>
    ''' Resolves the folder by Dokumenttyp and passes it to Get_Folder_Documents. The DataTable
    ''' result is never assigned here, so callers receive Nothing.
    ''' </summary>
    Public Function GetColdDokumente() As DataTable
        Dim edokaddb As New edokadb.clsDokument
        Get_Cold_Data_by_Dokumenttyp()
        If Cold_Login() = False Then
            Exit Function
        End If
        Get_Folder_Documents(m_coldfolder)

    End Function

#End Region
    Private Function Get_Folder_Documents(ByVal Folder As String) As Boolean

    End Function

    Private Sub vscrol_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles vscrol.ValueChanged

    End Sub

    Private Sub hscrol_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles hscrol.ValueChanged

    End Sub


    ''' <summary>
    ''' Restores the default cursor whenever the form closes, including closes started from the
    ''' toolbar.
    ''' </summary>
    Private Sub frmcoldview_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Keeps lblpages flush with the right edge of the toolbar after every resize.
    ''' </summary>
    Private Sub frmcoldview_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        lblpages.Left = ToolBar1.Width - lblpages.Width
    End Sub

    ''' <summary>
    ''' Counts running processes with the given name against the limit in "Anzahl_COLD_Viewer". A
    ''' count of at least the limit triggers message 242; for example, with a limit of 1, a single
    ''' running viewer already asks. Yes kills the launcher and its GUI process and returns 0. No
    ''' returns 1. Fewer processes return 0. An exception leaves the Integer default, 0.
    ''' </summary>
    Public Function SearchTaskList(ByVal name As String) As Integer

        Try
            'sschauen, ob cold view läuft
            Dim processes() As Process = Process.GetProcessesByName(name)
            If processes.Length > (Applikationsdaten.Rows(0).Item("Anzahl_COLD_Viewer") - 1) Then
                'Wenn Task läuft
                If MyMsg.Show_MessageYesNo(242) = MsgBoxResult.Yes Then
                    ' The launcher is killed before the GUI process.
                    killtask("ColdStrt")
                    killtask("ARSGUI32")
                Else
                    Return 1
                End If
                Return 0
            Else
                Return 0
            End If
        Catch
        Finally

        End Try

    End Function
    ''' <summary>
    ''' Kills the first matching process, waits 200 ms, and queries again, repeating until none
    ''' remain. Any exception, for example from Kill on an exiting process, ends the loop silently.
    ''' </summary>
    Private Sub killtask(ByVal application As String)

        Try
            'sschauen, ob cold view läuft
            Dim processes() As Process = Process.GetProcessesByName(application)
            While processes.Length > 0
                'Wenn Task läuft
                processes(0).Kill()
                System.Threading.Thread.Sleep(200)
                processes = Process.GetProcessesByName(application)
            End While
        Catch

        Finally

        End Try
    End Sub

    ''' <summary>
    ''' For each search row, opens the folder through Cold_Functions(1, folder), resets with 2, sets
    ''' the search fields, searches with 3, and tests for a hit with 4. Rows without a hit are
    ''' deleted. Any other False step exits and returns Nothing rather than the partly filtered
    ''' table. For other datenbestand values, the input is returned unchanged.
    ''' </summary>
    Public Function Freitextsuche(ByVal suchdaten As DataTable, ByVal suchstring As String, ByVal datenbestand As String) As DataTable

        'Hier muss die COLD-Suchenquery gesucht werden
        If Cold_Login() = False Then
            Exit Function
        End If

        Select Case datenbestand
            Case "HOST"
                If Cold_Functions(1, "WELVITIX Kundenoutput AGI-OMS für EDOKA User") = False Then
                    Exit Function
                End If
                Dim i As Integer
                Dim dtpartner As String

                For i = 0 To (suchdaten.Rows.Count - 1)

                    If Me.Cold_Functions(2, "") = False Then
                        Exit Function
                    End If

                    If setsuchfeldstring("Partner-Nr. Inh. od. Zust.", suchdaten.Rows(i).Item("partnernr_inhaber")) = False Then
                        Exit Function
                    End If

                    If setsuchfeldstring("Dokument-Id", suchdaten.Rows(i).Item("Dokumentid")) = False Then
                        Exit Function
                    End If

                    ' valutadatum is read as an eight-character value. Characters abcdefgh become
                    ' "gh.ef.cd", day then month then two-digit year, to match the search field
                    ' format.
                    dtpartner = suchdaten.Rows(i).Item("valutadatum")
                    dtpartner = Strings.Right(dtpartner, 2) & "." & Mid(dtpartner, 5, 2) & "." & Mid(dtpartner, 3, 2)
                    If setsuchfeldstring("Erstellung od. Valuta Datum", dtpartner) = False Then
                        Exit Function
                    End If

                    If setsuchfeldstring("zusätzliches Suchfeld", suchstring) = False Then
                        Exit Function
                    End If

                    If Cold_Functions(3, "") = False Then
                        Exit Function
                    End If

                    If Cold_Functions(4, "") = False Then
                        ' DataRow.Delete removes rows in the Added state from the collection at
                        ' once. Rows in any other state are only marked Deleted, until
                        ' AcceptChanges runs.
                        suchdaten.Rows(i).Delete()
                    End If
                Next i

                Freitextsuche = suchdaten
            Case "UVM"
                If Cold_Functions(1, "WELVITIX UVM-Verträge") = False Then
                    Exit Function
                End If
                Dim i As Integer
                For i = 0 To (suchdaten.Rows.Count - 1)
                    If Me.Cold_Functions(2, "") = False Then
                        Exit Function
                    End If

                    If setsuchfeldstring("Partner-Nr. Inh.", suchdaten.Rows(i).Item("partnernr")) = False Then
                        Exit Function
                    End If

                    If setsuchfeldstring("Auftrag-Nr.", suchdaten.Rows(i).Item("nrauf00")) = False Then
                        Exit Function
                    End If

                    If setsuchfeldstring("Paginator", suchdaten.Rows(i).Item("dokumentid")) = False Then
                        Exit Function
                    End If

                    ' The UVM search always restricts the document type field to the literal
                    ' "UVM004", whatever the row holds.
                    If setsuchfeldstring("Dokumenttyp", "UVM004") = False Then
                        Exit Function
                    End If

                    If setsuchfeldstring("Zusätzliches Suchfeld", suchstring) = False Then
                        Exit Function
                    End If

                    If Cold_Functions(3, "") = False Then
                        Exit Function
                    End If

                    If Cold_Functions(4, "") = False Then
                        suchdaten.Rows(i).Delete()
                    End If
                Next i
                Freitextsuche = suchdaten
            Case Else
                Freitextsuche = suchdaten

        End Select


    End Function

    Private Function setsuchfeldstring(ByVal feld As String, ByVal wert As String) As Boolean
        'feld = Suchfeld aus der Suchmaske , wert = Wert,der in der Suchmaske angegeben wurde
        setsuchfeldstring = False

    End Function

    ''' <summary>
    ''' Freitextsuche calls this with fnkt 1 plus a folder name, then 2, 3 and 4 with an empty
    ''' folder. It treats False from 4 as no hit and False from the others as a reason to abort.
    ''' </summary>
    Private Function Cold_Functions(ByVal fnkt As Integer, ByVal folder As String) As Boolean
        Dim server As Object
        Dim user As Object
        Dim pw As Object
        Dim numdocs As Object
        Dim numfields As Object
        Dim name As String
        Dim value As Object
        Dim i As Object
        Dim rc As Short
        Dim tmp As Object

    End Function

    Private Function Return_Searchdata(ByVal rettable As DataTable)

    End Function

    Public Function frmSuchform_Freitextsuche(ByVal suchdaten As DataTable, ByVal suchstring As String, ByVal datenbestand As String) As DataTable

    End Function

    ''' <summary>
    ''' Maps operator words to numeric codes: "=" 1, "&lt;&gt;" 2, "&lt;" 3, "&lt;=" 4, "&gt;" 5,
    ''' "&gt;=" 6, "zwischen" 7, "nicht zwischen" 8, "in" 9, "nicht in" 10, "wie" 11 and "nicht wie"
    ''' 12. Unknown words fall back to 1. The return is True only when ret is zero.
    ''' </summary>
    Private Function setsuchfeldstring2(ByVal feld As String, ByVal wert As String, ByVal wert2 As String, ByVal [Operator] As String) As Boolean
        'feld = Suchfeld aus der Suchmaske , wert = Wert,der in der Suchmaske angegeben wurde

        Dim operatorString As Integer
        setsuchfeldstring2 = False

        Select Case [Operator]
            Case "zwischen"
                operatorString = 7
            Case "="
                operatorString = 1
            Case "<>"
                operatorString = 2
            Case "<"
                operatorString = 3
            Case "<="
                operatorString = 4
            Case ">"
                operatorString = 5
            Case ">="
                operatorString = 6
            Case "wie"
                ' The string "11" is converted implicitly to the Integer 11, the same as the
                ' numeric literal would give.
                operatorString = "11"
            Case "nicht wie"
                operatorString = 12
            Case "nicht zwischen"
                operatorString = 8
            Case "nicht in"
                operatorString = 10
            Case "in"
                operatorString = 9
            Case Else
                operatorString = 1
        End Select

        If ret Then
            Exit Function
        Else
            Return True
        End If

    End Function


End Class
