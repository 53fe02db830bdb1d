' Declares the controls, data-access objects and private state fields of a Windows Forms dialog
' that inherits from Form. The controls are declared WithEvents, so methods can attach to their
' events with Handles clauses. Three sets of SqlDataAdapter and command objects move rows between
' SQL Server and DataSets. The remaining fields hold per-instance state and keep their default
' values until assigned. The #Const below defines a conditional compilation symbol that applies to
' this file only.
Imports EDOKALib
Imports System
#Const Notest = True

Partial Public Class frmDokumentbearbeitungBC
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Holds non-visual components registered with the form; it stays Nothing until something
    ''' assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes each control reachable from anywhere in the assembly. WithEvents lets methods
    ''' bind to its events through Handles clauses, and assigning a new object to the field moves
    ''' those handlers to that object.
    ''' </summary>
    Friend WithEvents btnWeiter As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    ''' <summary>
    ''' A SqlDataAdapter's Fill runs its SelectCommand, and Update sends added, modified and deleted
    ''' rows through its InsertCommand, UpdateCommand and DeleteCommand; the numbered command fields
    ''' are declared in sets of four matching those roles.
    ''' </summary>
    Friend WithEvents SqlDataAdapter1 As System.Data.SqlClient.SqlDataAdapter
    Friend WithEvents SqlConnection1 As System.Data.SqlClient.SqlConnection
    Friend WithEvents DataSet1 As System.Data.DataSet
    Friend WithEvents SqlSelectCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlInsertCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlUpdateCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlDeleteCommand1 As System.Data.SqlClient.SqlCommand
    ''' <summary>
    ''' ContextMenu is the older WinForms menu type, and each MenuItem raises Click, which
    ''' WithEvents lets handlers bind to.
    ''' </summary>
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MnuNeueNotiz As System.Windows.Forms.MenuItem
    Friend WithEvents MnuDeleteNotiz As System.Windows.Forms.MenuItem
    Friend WithEvents SqlDataAdapter2 As System.Data.SqlClient.SqlDataAdapter
    Friend WithEvents SqlSelectCommand2 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlInsertCommand2 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlUpdateCommand2 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlDeleteCommand2 As System.Data.SqlClient.SqlCommand
    Friend WithEvents DataSet2 As System.Data.DataSet
    Friend WithEvents SqlDataAdapter3 As System.Data.SqlClient.SqlDataAdapter
    Friend WithEvents SqlSelectCommand3 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlInsertCommand3 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlUpdateCommand3 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlDeleteCommand3 As System.Data.SqlClient.SqlCommand
    Friend WithEvents DataSet3 As System.Data.DataSet
    Friend WithEvents DataSet4 As System.Data.DataSet
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cbUnterschriftrechts As System.Windows.Forms.ComboBox
    Friend WithEvents cbUnterschriftlinks As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' If both buttons share one container, WinForms keeps them mutually exclusive, so checking one
    ''' clears the other.
    ''' </summary>
    Friend WithEvents RBZustaendigZustaendiger As System.Windows.Forms.RadioButton
    Friend WithEvents rbZustaendigKube As System.Windows.Forms.RadioButton
    Friend WithEvents cbzust As System.Windows.Forms.ComboBox
    Friend WithEvents cbKube As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents cbPostzustellung As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtBemerkung As System.Windows.Forms.TextBox
    Friend WithEvents DateTimePicker3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Both grids are C1TrueDBGrid controls rather than DataGridView, so their binding, column and
    ''' event API comes from that grid library.
    ''' </summary>
    Friend WithEvents DokumentFunktionenList As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cGesperrt As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Notizlist As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents cbVerantwortlich As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cbdokumentstatus As System.Windows.Forms.ComboBox
    Friend WithEvents txtPartnerInhaberNr As System.Windows.Forms.TextBox
    Friend WithEvents txtBezeichnung As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnPartnerInhaber As System.Windows.Forms.Button
    Friend WithEvents BtnHelp As System.Windows.Forms.Button
#End Region

    ''' <summary>
    ''' Dim at class level declares a Private field. Until assigned, the Boolean fields here are
    ''' False, the numeric fields zero, and the String and DataTable fields Nothing.
    ''' </summary>
    Dim On_Load As Boolean


    Dim NewDokumentID As String

    Dim CurrentProfil As Long

    Dim m_dokumenttypnr As Long
    Dim m_createdocument As Boolean
    Dim DokumentID As String


    ''' <summary>
    ''' These are fields, not locals, so their values persist between calls and are shared by every
    ''' method of the same form instance.
    ''' </summary>
    Dim i As Integer
    Dim ii As Integer

    ''' <summary>
    ''' Each DataTable field is Nothing until code creates or fills it, and reading its Rows before
    ''' that throws NullReferenceException.
    ''' </summary>
    Dim Notizen As DataTable
    Dim Dokumentersetzen As DataTable
    Dim Dokumentzuorndungen As DataTable
    Dim DokumentInfoMeldungen As DataTable
    Dim DokumentFunktionen As DataTable


    Dim m_barcodeid As String

    Dim zu_retournieren As Boolean




    Dim teamzustaendig As Integer


    Dim txtBemerkungVerantwortlicher As String



    Dim m_dokument_ist_abgeschlossen As Boolean


    Dim m_dokumentinfobearbeiten As Boolean

    Dim m_profilnr As Long

    Dim m_profile As DataTable

    Dim m_Partnernr As String
    Dim savestatus As Integer
    Dim firststatus As Integer

    Dim saveverantwortlicher As Integer

    Dim moeglichestati As DataTable
    Dim funktionsliste As String
    Dim selectedstatus As Integer




    Dim save_stv As Integer

    Dim vibeachten As Boolean

    Dim Use_BL_Status As Boolean

    Dim Use_Importfile As Boolean

    Dim changeteam As Integer

    Dim m_avqwerte As AvaloqDokumentWerte

    Dim m_zustaendiger As Integer
    Dim m_verantwortlicher As Integer
    Dim m_unterschriftlinks As Integer
    Dim m_unterschriftrechts As Integer

    Dim m_fanummer1 As String
    Dim m_fanummer2 As String
    Dim m_fanummer3 As String

    Dim m_neuedokumentid As String

    ''' <summary>
    ''' Three independent flags, all False on a new instance; setting one leaves the others
    ''' unchanged.
    ''' </summary>
    Dim M_Partnerwechsel As Boolean
    Dim m_Statuswechsel As Boolean
    Dim m_verantwortlicherwechsel As Boolean

End Class
