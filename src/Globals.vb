' Holds application-wide state in a module, so every field is shared by the whole program and can
' be read or written from anywhere without qualification. Fields with initializers, including the
' helper objects, are created once when the module is first used, and every later reference works
' on that same instance. Nothing here enforces an order of assignment, so code that reads a field
' relies on whoever set it earlier. Generic_Event_Handler is declared WithEvents, which lets
' Handles clauses in this module attach to its Dokument_Dropend event.
Imports ElneVex.edokadb
Imports ElneVex.EDOKA

Module Globals
    ''' <summary>
    ''' Version and date are plain literal strings, not read from the assembly, so they change only
    ''' when edited here.
    ''' </summary>
    Public Version As String = "6.0"
    Public Versionsdatum As String = "13.11.2023"

    ''' <summary>
    ''' A single shared instance means every call to Fire_Dokument_Dropend reaches the same set of
    ''' subscribers.
    ''' </summary>
    Public WithEvents Generic_Event_Handler As Generic_Event_Handler = New Generic_Event_Handler

    ''' <summary>
    ''' Force_Exit and Global_ForceExit are separate variables, so setting one leaves the other
    ''' unchanged.
    ''' </summary>
    Public Force_Exit As Boolean = False

    Public sConnectionString As String
    Public Applikationsdaten As DataTable
    Public AppldataRow As Integer

    ''' <summary>
    ''' Each helper is created once at module initialization, so all callers share its state.
    ''' </summary>
    Public conn As New clsConnectionProvider
    Public Mitarbeiter As New clsMyMitarbeiter
    Public MyMsg As New MyMessage
    Public MyTxt As New EDOKA.MyText
    Public DivFnkt As New EDOKA.clsDivFnkt
    Public Archivfnkt As New EDOKA.clsarchivfnkt
    Public Spalten As DataTable = New DataTable
    Public MandantNr As Integer
    Public MandantText As String
    Public MitarbeiterNr As Long
    Public Sprache As Integer
    Public Words As New Collection
    Public Apphandle As Integer
    Public bckdokument As Boolean
    Public EinzelDokument As Boolean
    ''' <summary>
    ''' The comma declaration makes both fields String.
    ''' </summary>
    Public StatusChanges_Dokumentid, StatusChanges_Status As String
    Public DokumentID_New_Copy As String
    Public CurrentMitarbeiterdata As New DataTable
    Public profilnr As Integer
    Public TGNummer As String

    Public general_dsbr As New DataSet
    Public general_ds As New DataSet

    Public Dokumentcoldindex_Changed As Boolean
    Public dokumentcoldindex_status As String
    Public dokumentid_changed As Boolean
    Public Dokumentidalt As String
    Public Ersetzte_Dokumente_Reaktivieren As Boolean
    'B+R ======
    Public DokumentColdIndex_ChangedBR As Boolean
    Public Dokumentcoldindex_statusbr As String
    Public dokumentid_changedbr As Boolean
    Public Dokumentidaltbr As String
    Public ersetzte_dokumente_reaktivierenbr As Boolean
    Public DokumentID_New_CopyBR As String

    Public WinPos As New WindowPositions
    Public Vorlagendata As New DataTable
    Public objTreeEntries As New edokaDB.TreeEntries
    Public objTreeEntry As New edokaDB.TreeEntry
    Public hasmessage As Integer
    ''' <summary>
    ''' Starts at zero and holds whatever count other code last assigned.
    ''' </summary>
    Public Messagecount As Integer = 0
    Public DokumentartenImages As New ImageList
    Public SelectedDokumentID As String
    Public ColdMeldung As String
    Public PerfMon As New clsPerformance
    Public DoLog As Boolean = False
    Public stv As Integer
    Public In_Bearbeitung As Boolean = False
    Public Vorlagenfilter As Integer = 0
    Public Save_Partnersuche As New DataTable
    Public show_releasenotes As Boolean = False
    Public Bearbeitung_Problemdokumente As Boolean = False
    Public Global_ForceExit As Boolean = False
    Public EDOKAMAIN_Statusbar As StatusBar
    Public EDOKAMAIN_WindowWidth As Integer
    Public EDOKAMAIN_WindowHeight As Integer
    Public ConnectionFileName As String = ""
    Public g_bRun As Boolean
    Public HTMLHelp As HHctrlapi = New HHctrlapi
    Public Vorlagendata_Vollstaendig As New DataTable
    Public DokumentPaket As Boolean = False
    Public Individuelles_Dokumentpaket As Boolean = False
    Public DP_Collection As New Collection
    Public DokAnKundeVersant As Boolean = False
    Public DokAnKundeVersantPruefen As Boolean = False
    Public WordActive As Integer = 0
    Public objAvaloqDokumentWerte As New AvaloqDokumentWerte
    Public objSpooler As frmAvaloqSpooler
    Public CutOverDatum As DateTime
    ''' <summary>
    ''' The comma declaration makes both directory fields String.
    ''' </summary>
    Public SpoolerDir, SpoolerTempDir As String
    Public DeleteSpoolerFile As Integer
    Public OutputDir_VorlagenExport As String
    Public Office_2010_Standard_Dokumentviewer As Boolean
    Public Office_2010_Word_Autoexec As Boolean
    Public Office_2010_Word_Start_Delay As Integer
    Public Office_2010_DocView_Nativ As Boolean
    Public Office_2010_Always_New_Word As Boolean
    Public Office_2010_Always_New_Excel As Boolean
    ''' <summary>
    ''' Typed as Object and starting as Nothing, so any object can be stored here and callers must
    ''' check for Nothing before use.
    ''' </summary>
    Public TempParent As Object = Nothing
    Public Dokument_Importfilename As String = ""
    Public Reset_Printer_Duplex_Settings As Integer = 0
    Public Duplexmode As String
    Public wait_after_searchlist As Integer = 0
    Public try_count_search As Integer = 0
    Public force_not_found As Boolean = False
    Public force_not_found_count As Integer = 0
    Public force_not_found_counter As Integer = 0
    Public Force_Watch_Message As Boolean = False
    Public UseOlibFile As Boolean = False
    Public ProblemDokumentZwingend As Boolean = False
    Public Wordlib_Sleep As Integer = 400
    Public Wordlib_Sleep_Savedata As Integer = 600
    Public Check_Doc_Timer As Integer = 1000
    Public NewFileWacher As NewFileCheck = New NewFileCheck
    Public fMehrfachdruck As frmMehrfachdruck
    Public iMerker As Integer = 0
    ''' <summary>
    ''' Both Hashtables are created once and are untyped, so keys and values are Object and need
    ''' casts when read.
    ''' </summary>
    Public _HashThreads As Hashtable = New Hashtable
    Public _HashDruckanzeige As Hashtable = New Hashtable
    Public Office2010WatchFIles As New DataTable
    Public UseOffice2016 As Boolean = False
    Public Office2016Debug As Boolean = False
    Public PDFWaitTime As Integer = 600
    Public Printersettings As New clsprinter
    Public Connection_Overwritten As Boolean = False
End Module
