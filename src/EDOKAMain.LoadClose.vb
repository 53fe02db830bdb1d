' Starts up and shuts down the main MDI window of the application. On load, a splash screen
' appears and init_system runs. init_system identifies the user, sets up logging, picks the
' application data row for the current MandantNr, writes the spooler schema, sets menu visibility,
' starts the refresh timer and checks for unfinished documents. It fills shared globals such as
' Applikationsdaten, AppldataRow, SpoolerDir and the Office settings, and the re-login menu runs
' it again. On closing, a chain of prompts can cancel the close; only when none does are document
' locks released, Office freed and the application exited.
Option Strict Off
Option Explicit On

Imports System.IO.Directory
Imports EDOKALib.BusinessFacade
Imports ElneVex.edokadb
Partial Public Class EDOKAMain
    Inherits System.Windows.Forms.Form

    Implements mMain.SingleInstance.ISingleInstanceForm
    ''' <summary>
    ''' Its Elapsed handler is attached in init_system rather than through Handles, after the
    ''' interval has been set from the application data.
    ''' </summary>
    Dim WithEvents MyTimer As System.Timers.Timer

    ''' <summary>
    ''' Edoka_Gestartet makes a later Load event return at once. Release notes are shown only when
    ''' init_system has read the user's show-tip flag as true.
    ''' </summary>
    Private Sub EDOKAMain_Load() Handles MyBase.Load
        If Edoka_Gestartet Then
            Exit Sub
        End If
        Me.WindowState = FormWindowState.Maximized
        Me.Refresh()
        Dim objSplash As ALLGEMEIN.UI.SplashScreen
        objSplash = New Splash
        ALLGEMEIN.UI.SplashScreenController.Show(objSplash, 3)

        ' Sleep(0) gives up the rest of the current time slice so other ready threads can run
        ' before the long init_system call.
        Threading.Thread.Sleep(0)
        init_system()
        If show_releasenotes = True Then
            getRelNotes(Applikationsdaten.Rows(AppldataRow).Item("relNotes"))
            Dim oDocView As New frmWordViewer
            ' The viewer opens the same path getRelNotes wrote to, built by plain concatenation,
            ' so pfad_temporaer_dokumente must end with a path separator.
            oDocView.addressBar.Text = Applikationsdaten.Rows(AppldataRow).Item("pfad_temporaer_dokumente") & "relNotes.docx"
            oDocView.Text = "Release-Informationen"
            oDocView.Show()
        End If
    End Sub

    ''' <summary>
    ''' Makes sure the folder from Get_Filename exists: ChDir throws when it is missing and the
    ''' Catch creates it. It then compares the version of the first application data row with the
    ''' running Version. On a mismatch it shows a message, requests exit and sets both force-exit
    ''' flags. No return value is assigned, so the caller always receives 0 and has to test
    ''' forceexit.
    ''' </summary>
    Private Function check_version() As Integer
        Try
            ChDir(DivFnkt.Get_Filename("", ""))
        Catch
            MkDir(DivFnkt.Get_Filename("", ""))
        End Try
        Try
            ' Any error in the comparison, for example an empty table, is swallowed and startup
            ' continues.
            If Applikationsdaten.Rows(0).Item("version") <> Version Then
                MyMsg.show_standardmessage(42, MsgBoxStyle.Critical)
                Application.Exit()
                Force_Exit = True
                forceexit = True
                Exit Function
            End If
        Catch
        End Try
    End Function

    ''' <summary>
    ''' Builds the session state in a fixed order: connection, user, logging, application data, row
    ''' selection, spooler settings, login, menus, timer and Office parameters. Every
    ''' Rows(AppldataRow) access depends on the selection loop having run first. The re-login menu
    ''' runs this whole method again on the same form.
    ''' </summary>
    Private Sub init_system()
        Dim oDB As New EDOKA.DB_Connection
        Dim iApplnr As Integer
        Dim i As Integer
        Dim oApp As clsApplikation

        conn.sConnectionString = sConnectionString

        EDOKAMAIN_Statusbar = StatusBar1
        ' If the current employee cannot be determined, End stops the program immediately, without
        ' raising the form's Closing event.
        If Not Mitarbeiter.Get_Mitarbeiter() Then
            MyMsg.show_standardmessage(900, MsgBoxStyle.Critical)
            End
        End If
        Dim b As New AktuellerBenutzer(MitarbeiterNr)
        ' Failures while setting up logging are only written to the console; startup then
        ' continues without tracing.
        Try
            'Log Initialization
            Dim cfg As New QUAVARELLib.Errorhandling.Config(True)
            Dim logLevel As Parameter = EDOKALib.BusinessFacade.Config.GetParameter("LogLevel")
            Dim logLevelUserJournal As Parameter = EDOKALib.BusinessFacade.Config.GetParameter("LogLevelUserJournal")
            Dim logToFile As Parameter = EDOKALib.BusinessFacade.Config.GetParameter("LogToFile")
            Dim logFilePath As Parameter = EDOKALib.BusinessFacade.Config.GetParameter("LogFilePath")

            Dim trc As New QUAVARELLib.Errorhandling.Tracer()
            Dim lvl As Diagnostics.TraceLevel
            ' Users with journaling get the LogLevelUserJournal level. They also get an extra
            ' text-file log when LogToFile is true and LogFilePath is not empty. Other users get
            ' LogLevel. Database logging below starts in both cases.
            If AktuellerBenutzer.Journalisierung Then
                lvl = CInt(logLevelUserJournal.Wert)
                If CBool(logToFile.Wert) And logFilePath.Wert.Trim.Length > 0 Then
                    QUAVARELLib.Errorhandling.Tracer.StartLoggingToTextFile(logFilePath.Wert, True)
                End If
            Else
                lvl = CInt(logLevel.Wert)
            End If

            Dim o As New QUAVARELLib.Errorhandling.TraceHelper(CType(lvl, TraceLevel)) 'To set the Tracelevel

            QUAVARELLib.Errorhandling.Tracer.StartLoggingToDatabase(sConnectionString, AktuellerBenutzer.MitarbeiterNr.ToString())
            QUAVARELLib.Errorhandling.TraceHelper.Msg("Edoka.edokamain.init_sys", "logging started", TraceLevel.Info)

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & ex.StackTrace)
        End Try

        ' The application number is 2 when the folder C:\OS exists on this machine and 1
        ' otherwise; it decides which data Get_Appldata returns.
        If DivFnkt.FolderExist("C:\OS") Then
            iApplnr = 2
        Else
            iApplnr = 1
        End If
        oApp = New clsApplikation
        oApp.cpMainConnectionProvider = conn
        oApp.iApplikationsnr = iApplnr
        oApp.sVersion = Version

        Applikationsdaten = DivFnkt.Get_Appldata(iApplnr, Version)
        ' Because check_version always returns 0, this test reduces to stopping when forceexit was
        ' set by a version mismatch.
        If check_version() = 0 Then
            If forceexit Then
                Exit Sub
            End If
        End If
        ' Selects the row for the current MandantNr. With several matches the last one wins; with
        ' none, AppldataRow keeps its earlier value.
        For i = 0 To Applikationsdaten.Rows.Count - 1
            If Applikationsdaten.Rows(i).Item("mandantnr") = MandantNr Then

                AppldataRow = i
            End If
        Next

        'Cuttover Datum
        CutOverDatum = Applikationsdaten.Rows(AppldataRow).Item("CutoverDate")

        SpoolerDir = Applikationsdaten.Rows(AppldataRow).Item("SpoolerDir")
        ' The %TGNummer% placeholder in the configured spooler path is replaced by the current
        ' TGNummer before the folder is used.
        SpoolerDir = Replace(SpoolerDir, "%TGNummer%", TGNummer)

        SpoolerTempDir = Applikationsdaten.Rows(AppldataRow).Item("SpoolerTempDir")

        DeleteSpoolerFile = Applikationsdaten.Rows(AppldataRow).Item("DeleteSpoolerFiles")

        ' Relies on SpoolerDir being set above, because getSpoolerXSD writes into that folder.
        getSpoolerXSD(Applikationsdaten.Rows(AppldataRow).Item("XSD_File"))

        ' The login dialog appears only when showlogin is on and Check_Allow_Login returns 1. A
        ' Mitarbeiternr of -99999 from the dialog closes the main form and stops initialization.
        If Applikationsdaten.Rows(AppldataRow).Item("showlogin") = True Then
            If Mitarbeiter.Check_Allow_Login() = 1 Then
                Dim fLogin As New frmLogin
                fLogin.cbMitarbeiter.Select()
                fLogin.ShowDialog()
                If fLogin.Mitarbeiternr = -99999 Then
                    Me.Close()
                    Exit Sub
                End If
            End If
        End If

        ' showlogin also controls the re-login menu and the banner. The banner shows the data
        ' source and database name of the current connection.
        If Applikationsdaten.Rows(AppldataRow).Item("showlogin") = False Then
            MnuNewLogin.Visible = False
            Panel1.Visible = False
            Label1.Visible = False
        Else
            MnuNewLogin.Visible = True
            Label1.Visible = True
            Panel1.Visible = True
            Label1.Text = "Test-/Schulungsumgebung Datenbank: [" & conn.scoDBConnection.DataSource.ToString & "." & conn.scoDBConnection.Database.ToString & "]"
        End If


        ' The multi-print form is created again on every init_system call, kept hidden as an MDI
        ' child, and initialized.
        fMehrfachdruck = New frmMehrfachdruck
        fMehrfachdruck.MdiParent = Me
        fMehrfachdruck.Visible = False
        fMehrfachdruck.Hide()
        fMehrfachdruck.InitForm()
        Dim obj As New edokadb.clsMySysadminfunkion
        obj.cpMainConnectionProvider = conn

        ' Visibility of the administration menu follows Check_for_MenuEntries on the shared
        ' connection; the helper object is disposed right after the check.
        If obj.Check_for_MenuEntries = False Then
            MnuSystemadministration_Neu.Visible = False
        Else
            MnuSystemadministration_Neu.Visible = True
        End If
        obj.Dispose()

        ' The partner overview menu is visible only when DivFnkt.check_blv returns true.
        If DivFnkt.check_blv() = False Then

            mnublpartneruebersicht.Visible = False
        Else
            mnublpartneruebersicht.Visible = True
        End If

        If DivFnkt.CheckSA(MitarbeiterNr) Then
            Mnu_DokumenteSelbstanzeigen.Visible = True
        Else
            Mnu_DokumenteSelbstanzeigen.Visible = False
        End If

        If DivFnkt.CheckMD(MitarbeiterNr) Then
            Mnu_DokumenteMehrfachdruck.Visible = True
        Else
            Mnu_DokumenteMehrfachdruck.Visible = False
        End If

        Mnu_DokumenteSelbstanzeigen.Visible = False
        Mnu_DokumenteMehrfachdruck.Visible = False
        ' MenuItem11 is enabled only when BarcodeEtiketten_Berechtigt is true.
        If DivFnkt.BarcodeEtiketten_Berechtigt = False Then
            MenuItem11.Enabled = False
        Else
            MenuItem11.Enabled = True
        End If

        refresh_menu_trefferliste()

        Delete_Old_Files()

        ' The interval comes from the first application data row, not from AppldataRow, converted
        ' from minutes to milliseconds: 5 minutes gives 5 × 60 × 1000 = 300000.
        MyTimer.Interval = Applikationsdaten.Rows(0).Item("Zeitintervall_in_minuten") * 60 * 1000 'millisekunden...
        ' Removing the handler before adding it keeps a second init_system run from the re-login
        ' menu from attaching TimerFired twice.
        RemoveHandler MyTimer.Elapsed, AddressOf TimerFired
        AddHandler MyTimer.Elapsed, AddressOf TimerFired
        MyTimer.Start()
        mytimerstopped = False
        fcheckdoc.MdiParent = Me
        fcheckdoc.fnkt = 1


        ' Unfinished documents are checked at startup only when ActionType is 0; passing True
        ' makes check_doc_abschluss show the list if any are found.
        If EDOKALib.Common.Action.Action.ActionType = 0 Then
            check_doc_abschluss(True)
        End If
        Dim objMitarbeiter As New edokadb.clsMitarbeiter
        objMitarbeiter.cpMainConnectionProvider = conn
        objMitarbeiter.iMitarbeiternr = MitarbeiterNr
        objMitarbeiter.SelectOne()
        ' The stored show-tip flag is copied into show_releasenotes and then cleared in the
        ' database. The notes therefore appear once per setting of that flag.
        show_releasenotes = objMitarbeiter.bShowtip.Value
        objMitarbeiter.bShowtip = False
        ' The update runs on an explicitly opened connection, which is closed again right after.
        conn.OpenConnection()
        objMitarbeiter.Update()
        conn.CloseConnection(True)
        objMitarbeiter.Dispose()

        Try
            HelpProvider1.HelpNamespace = Application.StartupPath & "\benudok.chm"
        Catch
        End Try
        Try
            DivFnkt.Gesperrte_Dokumente_Loeschen()
        Catch
        End Try
        ' A topmost birthday form is shown as an MDI child when the stored procedure reports 1.
        If Check_Geburtstag(MitarbeiterNr) = 1 Then
            Dim fGeburtstag As New frmGeburtstag
            fGeburtstag.MdiParent = Me
            fGeburtstag.StartPosition = FormStartPosition.CenterScreen
            fGeburtstag.TopMost = True
            fGeburtstag.Show()
            ShowGeburtstag = True
        End If

        ' Serial letters, partner lists and MenuItem66 share one visibility switch taken from
        ' Check_show_sb.
        If Check_show_sb() = False Then
            mnuserienbriefe.Visible = False
            mnuPartnerlisten.Visible = False
            MenuItem66.Visible = False
        Else
            mnuserienbriefe.Visible = True
            mnuPartnerlisten.Visible = True
            MenuItem66.Visible = True
        End If
        Dim objDocFnkt As New DocMgmt
        ' Writes Office_2010.xml into the temporary documents folder before the parameters are
        ' read from it. The parameters are read by position. A flag counts as set only when its
        ' value equals TRUE, ignoring case; parameter 4 is kept as returned.
        objDocFnkt.get_office_2010_XML_File(Applikationsdaten.Rows(AppldataRow).Item("pfad_temporaer_dokumente") & "Office_2010.xml")
        objDocFnkt = Nothing
        Office_2010_Standard_Dokumentviewer = UCase(DivFnkt.Get_Office_2010_Param(2)) = "TRUE"
        Office_2010_Word_Autoexec = UCase(DivFnkt.Get_Office_2010_Param(3)) = "TRUE"
        Office_2010_Word_Start_Delay = DivFnkt.Get_Office_2010_Param(4)
        Office_2010_DocView_Nativ = UCase(DivFnkt.Get_Office_2010_Param(5)) = "TRUE"
        Office_2010_Always_New_Word = UCase(DivFnkt.Get_Office_2010_Param(6)) = "TRUE"
        Office_2010_Always_New_Excel = UCase(DivFnkt.Get_Office_2010_Param(7)) = "TRUE"
        DivFnkt.Get_Office2016_Params()
    End Sub

    ''' <summary>
    ''' Writes the schema bytes from the application data to EdokaActionInterface.xsd in SpoolerDir,
    ''' creating the folder when needed. FileMode.Create replaces an existing file. Errors are not
    ''' caught here and reach the caller.
    ''' </summary>
    Private Sub getSpoolerXSD(ByVal xsd() As Byte)
        If Not Exists(Globals.SpoolerDir) Then
            CreateDirectory(Globals.SpoolerDir)
        End If

        Dim h As Long
        Dim Fileout As IO.FileStream
        h = xsd.Length
        Fileout = New IO.FileStream(Globals.SpoolerDir & "\EdokaActionInterface.xsd", IO.FileMode.Create, IO.FileAccess.Write)
        Fileout.Write(xsd, 0, h)
        Fileout.Close()
        Fileout = Nothing
    End Sub

    ''' <summary>
    ''' Uses the same write pattern as getSpoolerXSD, this time for the release notes document, but
    ''' any error while writing is swallowed.
    ''' </summary>
    Private Sub getRelNotes(ByVal relNotes() As Byte)
        Dim h As Long
        Dim Fileout As IO.FileStream
        h = relNotes.Length
        Try
            Fileout = New IO.FileStream(Applikationsdaten.Rows(AppldataRow).Item("pfad_temporaer_dokumente") & "relNotes.docx", IO.FileMode.Create, IO.FileAccess.Write)
            Fileout.Write(relNotes, 0, h)
            Fileout.Close()
            Fileout = Nothing
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Loads open instances through Generic_Select(1). If there are any, the form is shown 10
    ''' pixels from the right edge of the main window and True is returned. Otherwise the form is
    ''' disposed and False is returned.
    ''' </summary>
    Private Function Check_offene_dp_instanzen() As Boolean
        Dim objDBN As New ElneVex.frmOffeneDPInstanzen
        Dim dtInstanzen As DataTable
        dtInstanzen = objDBN.Generic_Select(1)
        If dtInstanzen.Rows.Count > 0 Then
            objDBN.Show()
            objDBN.Left = Me.Width - objDBN.Width - 10
            objDBN.MdiParent = Me
            Return True
        Else
            objDBN.Dispose()
            Return False
        End If
    End Function

    Private Function Check_Geburtstag(iMitarbeiterNr As Integer) As Integer
        Check_Geburtstag = 0
        Try
            Dim comMyCommand As New System.Data.SqlClient.SqlCommand
            Dim dtSelect As New System.Data.DataTable
            Dim adpMyAdapter As New System.Data.SqlClient.SqlDataAdapter(comMyCommand)
            comMyCommand.CommandText = "dbo.sp_check_geburtstag"
            comMyCommand.CommandType = CommandType.StoredProcedure
            comMyCommand.Connection = Globals.conn.scoDBConnection

            Try
                comMyCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@iMANR", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, iMitarbeiterNr))
                comMyCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@iReturn", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, 0))
                adpMyAdapter.Fill(dtSelect)
                Check_Geburtstag = comMyCommand.Parameters.Item("@iReturn").Value
            Catch ex As Exception
                Throw New Exception("::Error occured." + ex.Message, ex)
            Finally
                comMyCommand.Dispose()
                adpMyAdapter.Dispose()
            End Try
        Catch
        End Try
    End Function

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        ' When problem documents are being processed, the global force-exit flag is set before
        ' Close starts the closing prompts.
        If Globals.Bearbeitung_Problemdokumente = True Then Globals.Global_ForceExit = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Keeps the current window size in Globals so other code can read the main window dimensions.
    ''' </summary>
    Private Sub edokamain_resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Globals.EDOKAMAIN_WindowHeight = Me.Height
        Globals.EDOKAMAIN_WindowWidth = Me.Width
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Re-login runs the whole of init_system again, including the login dialog, menu setup and
    ''' timer hookup.
    ''' </summary>
    Private Sub MenuItem12_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuNewLogin.Click
        init_system()
    End Sub

    Private Sub MenuItem12_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    ''' <summary>
    ''' Each child receives a normal Close, so its own closing handlers run.
    ''' </summary>
    Public Sub close_all_childs()
        Dim frmx As Form
        For Each frmx In Me.MdiChildren
            frmx.Close()
        Next
    End Sub

    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        close_all_childs()
    End Sub

    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        Dim objPartnerHost As New frmPartnerHost
        objPartnerHost.Show()
    End Sub

    ''' <summary>
    ''' Runs the close checks in order, and any of them can set e.Cancel and stop. Defective
    ''' documents come first: answering Yes shows their list and cancels the close. Next comes a
    ''' general confirmation, then open Word instances, unfinished documents and spooler files.
    ''' </summary>
    Private Sub EDOKAMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim OKCloseForm As Boolean = True
        Dim j As Integer

        Dim objDefekte As New frmDefekteDokumente
        objDefekte.fnkt = 3
        objDefekte.refresh_list()
        If objDefekte.t.Rows.Count > 0 Then
            If MyMsg.Show_MessageYesNo(910000) = MsgBoxResult.Yes Then
                objDefekte.MdiParent = Me
                objDefekte.Show()
                e.Cancel = True
                Exit Sub
            Else
                objDefekte.Dispose()
            End If
        Else
            objDefekte.Dispose()
        End If


        ' Answering No here skips every following check and ends in the cancel branch at the
        ' bottom.
        If MyMsg.Show_MessageYesNo(1) = MsgBoxResult.No Then
            OKCloseForm = False
        End If

        ' With Word documents open, Yes keeps the program running. Otherwise each entry of the
        ' Words collection is closed, starting at index 1, and the unfinished-document list is
        ' reloaded with fnkt 2.
        If Words.Count > 0 And OKCloseForm Then
            If MyMsg.Show_MessageYesNo(21) = MsgBoxResult.Yes Then
                e.Cancel = True
                OKCloseForm = False
            Else
                Try
                    Dim dd As New WordLib
                    For j = 1 To Words.Count
                        dd = Words(j)
                        dd.CloseDocAndWord()
                    Next
                    fcheckdoc.Hide()
                    fcheckdoc.fnkt = 2
                    fcheckdoc.refresh_list()
                    If fcheckdoc.t.Rows.Count > 0 Then
                        ' Any answer other than No cancels the close and shows the list. Errors
                        ' while closing Word are swallowed and the checks go on.
                        If Not MyMsg.Show_MessageYesNo(119) = MsgBoxResult.No Then
                            e.Cancel = True
                            OKCloseForm = False
                            fcheckdoc.Visible = True
                        End If
                    End If
                Catch
                End Try
            End If
        End If

        If OKCloseForm Then
            ' Files still waiting in the spooler block closing only when the user answers No.
            If Not IsNothing(objSpooler) Then
                If objSpooler.FilesInSpooler Then
                    If MyMsg.Show_MessageYesNo(141) = MsgBoxResult.No Then
                        e.Cancel = True
                        OKCloseForm = False
                        objSpooler.Visible = True
                    End If
                End If
            End If
        End If

        ' Only after every check has passed are this user's in-use document markers removed and
        ' Office released; then the application exits.
        If OKCloseForm Then
            DivFnkt.delDokInUse(MitarbeiterNr)
            Call Office_Freigeben()
            Application.Exit()
        Else
            e.Cancel = True
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Closes all MDI children first. It then shows a wait form whose progress bar goes from 10 to
    ''' 100 around WordLib.Office_Freigeben, which receives that form.
    ''' </summary>
    Private Sub Office_Freigeben()
        Dim oWords As WordLib
        Dim fwait As frmWaitforClosing

        Me.Cursor = Cursors.WaitCursor
        close_all_childs()
        fwait = New frmWaitforClosing
        fwait.ProgressBar1.Maximum = 100
        fwait.ProgressBar1.Minimum = 0
        fwait.ProgressBar1.Value = 10
        fwait.Show()
        oWords = New WordLib
        oWords.Office_Freigeben(fwait)
        oWords = Nothing
        fwait.ProgressBar1.Value = 100
        fwait.Hide()
        fwait.Dispose()
    End Sub


    ''' <summary>
    ''' Reloads the unfinished-document list with fnkt 2. With entries and START true, the form is
    ''' shown topmost and True is returned. With entries and START false, nothing is shown, fnkt
    ''' stays 2 and the default False is returned. With no entries, fnkt is reset to 1 and False is
    ''' returned.
    ''' </summary>
    Private Function check_doc_abschluss(ByVal START As Boolean) As Boolean
        fcheckdoc.Hide()
        fcheckdoc.fnkt = 2
        fcheckdoc.refresh_list()
        If fcheckdoc.t.Rows.Count > 0 Then
            If START Then

                fcheckdoc.Start = True
                ShowDefekteDokumente = True
                fcheckdoc.TopMost = True
                fcheckdoc.Show()
                check_doc_abschluss = True
            Else
            End If
        Else
            fcheckdoc.fnkt = 1
            check_doc_abschluss = False
        End If

    End Function

    ''' <summary>
    ''' Saves a file's full contents as a new edk_log row, along with the status, employee number,
    ''' current time and path. The rowid -1 query supplies the table schema that the command builder
    ''' needs to generate the INSERT used by Update. Columns are set by position, so the edk_log
    ''' column order must match. Database errors are swallowed.
    ''' </summary>
    Public Sub save_edkfile(ByVal status As Integer, ByVal datei As IO.FileInfo)
        Dim da As New System.Data.SqlClient.SqlConnection
        Dim myAdapter As New System.Data.SqlClient.SqlDataAdapter("select * from edk_log where rowid=-1 ", da)
        Dim cb As New System.Data.SqlClient.SqlCommandBuilder(myAdapter)
        Dim ds As New DataSet
        Dim dt As DataTable

        Dim myDataRow As DataRow
        Dim edk_file As IO.FileStream

        ' OpenOrCreate creates a missing file with length 0, which gives rawdata(0 - 1), an empty
        ' array. Errors while reading the file are outside the Try and reach the caller.
        edk_file = New IO.FileStream(datei.FullName, IO.FileMode.OpenOrCreate, IO.FileAccess.Read)
        Dim rawdata(edk_file.Length - 1) As Byte
        edk_file.Read(rawdata, 0, edk_file.Length)
        edk_file.Close()

        Try
            da.ConnectionString = Globals.sConnectionString
            da.Open()
            myAdapter.Fill(ds, "edk_log")
            dt = ds.Tables(0)

            ' A row is inserted only when the schema query returned no rows.
            If dt.Rows.Count = 0 Then


                myDataRow = dt.NewRow
                myDataRow(1) = status
                myDataRow(2) = MitarbeiterNr
                myDataRow(5) = Now
                myDataRow(6) = rawdata
                myDataRow(7) = datei.FullName
                dt.Rows.Add(myDataRow)
                myAdapter.Update(ds, "edk_log")

            End If
        Catch ex As Exception
        Finally
            edk_file = Nothing
            cb = Nothing
            ds = Nothing
            myAdapter = Nothing
            da.Close()
            da = Nothing
        End Try

    End Sub

End Class
