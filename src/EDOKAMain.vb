' Declares the fields of the main window class EDOKAMain, a Windows Forms form that also
' implements ISingleInstanceForm. The fields are designer-created menus and toolbar items, a
' status bar, three System.Timers.Timer instances, a SQL adapter with its commands, connection and
' DataSet, and form-level flags, strings and arrays. No method bodies appear here, so the part
' defines state and WithEvents bindings only. With Option Strict Off, implicit narrowing
' conversions and late binding compile throughout this partial class, so type mismatches in its
' members surface only at run time.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.reflection
Imports System.Data.OleDb
Imports EDOKALib.Common


Partial Public Class EDOKAMain
    Inherits System.Windows.Forms.Form
    Implements mMain.SingleInstance.ISingleInstanceForm

    ''' <summary>
    ''' Container slot for non-visual components; like every reference field declared here, it stays
    ''' Nothing until something assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

#Region " Windows Form Designer generated Members + Methoden "
    ''' <summary>
    ''' Every control below is declared WithEvents, so procedures can attach to its events with
    ''' Handles clauses. Friend makes each one reachable from any code in the same assembly, not
    ''' just this form.
    ''' </summary>
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' MainMenu and MenuItem are the older menu classes, used here alongside the ToolStrip declared
    ''' further down; menu items attach to a MainMenu through its MenuItems collection, not the
    ''' ToolStrip's Items.
    ''' </summary>
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuSystemadministration As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuNewLogin As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem19 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem20 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem21 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem18 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' The adapter, its select and insert commands, the connection and DataSet1 form one ADO.NET
    ''' set. An adapter's Fill reads rows through its SelectCommand, and Update writes rows in the
    ''' Added state through its InsertCommand; both need a connection on those commands.
    ''' </summary>
    Friend WithEvents SqlDataAdapter1 As System.Data.SqlClient.SqlDataAdapter
    Friend WithEvents SqlInsertCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlSelectCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlConnection1 As System.Data.SqlClient.SqlConnection
    Friend WithEvents DataSet1 As System.Data.DataSet
    Friend WithEvents MenuItem22 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem23 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem24 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem25 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem26 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem27 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem28 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem29 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem30 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem31 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem32 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem33 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem35 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem36 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem37 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem38 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem39 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem40 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' System.Timers.Timer raises Elapsed on a thread-pool thread unless SynchronizingObject is set
    ''' to a control, so handlers that touch form controls must marshal back to the UI thread (for
    ''' example with Invoke).
    ''' </summary>
    Friend WithEvents Timer1 As System.Timers.Timer
    Friend WithEvents Timer2 As System.Timers.Timer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Timer3 As System.Timers.Timer
    Friend WithEvents MenuItem41 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem42 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem44 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem45 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem46 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem47 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem48 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem49 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem50 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem51 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem52 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem53 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem54 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem55 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem43 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem56 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem57 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem34 As System.Windows.Forms.MenuItem
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents MenuItem58 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem59 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem60 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem62 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem63 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem64 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Ten fixed menu slots, mnudp1 to mnudp10; any list longer than ten entries has no item to
    ''' land in.
    ''' </summary>
    Friend WithEvents mnudp1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnudp2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnudp3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnudp4 As System.Windows.Forms.MenuItem
    Friend WithEvents mnudp5 As System.Windows.Forms.MenuItem
    Friend WithEvents mnudp6 As System.Windows.Forms.MenuItem
    Friend WithEvents mnudp7 As System.Windows.Forms.MenuItem
    Friend WithEvents mnudp8 As System.Windows.Forms.MenuItem
    Friend WithEvents mnudp9 As System.Windows.Forms.MenuItem
    Friend WithEvents mnudp10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem61 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem65 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuauslieferungen As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem66 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuserienbriefe As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem67 As System.Windows.Forms.MenuItem
    Friend WithEvents menuSpooler As System.Windows.Forms.MenuItem
    Friend WithEvents mnublpartneruebersicht As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem68 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuSystemadministration_Neu As System.Windows.Forms.MenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    ''' <summary>
    ''' Combo box hosted in the ToolStrip; the name ToolStipComboBox1 is used as spelled, and
    ''' Handles clauses must match it exactly.
    ''' </summary>
    Friend WithEvents ToolStipComboBox1 As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents TSBtnSuche As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MenuItem69 As System.Windows.Forms.MenuItem
    Friend WithEvents Mnu_DokumenteSelbstanzeigen As System.Windows.Forms.MenuItem
    Friend WithEvents Mnu_DokumenteMehrfachdruck As System.Windows.Forms.MenuItem
    Friend WithEvents MenuitemErweiterungen As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Ten fixed plugin menu items, MnuItemPlugin1 to MnuItemPlugin10, sit under
    ''' MenuitemErweiterungen in the same fixed-slot pattern as the mnudp items.
    ''' </summary>
    Friend WithEvents MnuItemPlugin1 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuItemPlugin2 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuItemPlugin3 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuItemPlugin4 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuItemPlugin5 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuItemPlugin6 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuItemPlugin7 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuItemPlugin8 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuItemPlugin9 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuItemPlugin10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem70 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem71 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem72 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPartnerlisten As System.Windows.Forms.MenuItem
#End Region

    ''' <summary>
    ''' Public, so code outside the form can read or replace this frmDefekteDokumente reference; it
    ''' is Nothing until a form instance is assigned.
    ''' </summary>
    Public fcheckdoc As frmDefekteDokumente
    ''' <summary>
    ''' Both flags start False, as Boolean fields do in VB, until code sets them.
    ''' </summary>
    Private ShowDefekteDokumente As Boolean
    Private ShowGeburtstag As Boolean
    'Mytimer für Zeitsteuerung
    'Timer ein/ausschalter
    Dim mytimerstopped As Boolean
    'Variable für Exit des Programmes
    Dim forceexit As Boolean
    ''' <summary>
    ''' Declared without bounds, so pnr and spnr are Nothing until a ReDim or an array assignment;
    ''' reading Length or indexing before that throws NullReferenceException, and UBound raises an
    ''' error.
    ''' </summary>
    Dim pnr() As Integer
    Dim spnr() As Integer
    'Wird an das Programm übergeben (Shell) aus dem Word Dokument
    Dim shellparams As String
    'Wird ebenfalls übergeben
    Dim barcodeid As String
    'Variable ob Edoka gestartet wurde
    Dim Edoka_Gestartet As Boolean
    'String Array für alle möglichen Code Varianten der Clients(Wordmakros usw)
    Dim Parameters() As String
    ''' <summary>
    ''' Dim at class scope makes this field Private, like the other Dim fields here; it starts
    ''' False.
    ''' </summary>
    Dim on_Create As Boolean
    ''' <summary>
    ''' Public array that other code can fill with argument strings; until then it is Nothing, so
    ''' readers must test for Nothing before using Length or indexing.
    ''' </summary>
    Public CmdArgsSimulated() As String
    ''' <summary>
    ''' Holds at most one frmPartnerzusammenlegung instance at a time; assigning a new form replaces
    ''' the reference without closing or disposing the old one.
    ''' </summary>
    Private frmPartnerzusammenlegungForm As frmPartnerzusammenlegung
    ''' <summary>
    ''' A Microsoft.VisualBasic Collection, indexed from 1 rather than 0 and optionally keyed by
    ''' string; adding a duplicate key raises an error, and the field is Nothing until New
    ''' Collection is assigned.
    ''' </summary>
    Private mnucollection As Collection


    '############################################################################
    ' WndProc() erbt von INeues Form geerbt von ISingleInstanceForm
    ' siehe oben, wird durch SingleInstanceProxy Delegierungsfläche aufgerufen
    Public Event WndProc2 As mMain.SingleInstance.ISingleInstanceForm._WndProc Implements mMain.SingleInstance.ISingleInstanceForm.WndProc2

End Class
