' Declares the designer half of a partial Windows Forms dialog: its constructor, its disposal, and
' fields for controls, data-access objects and working state that the class's methods read and
' write. The constructor must run InitializeComponent before any control field is used, because
' those fields hold Nothing until then. Dispose releases the component container only on an
' explicit dispose, and in every case it then calls the base form. Most working fields start with
' fixed defaults (zero, False, True, an empty string, or new empty tables and helper objects), so
' methods can read them before assigning them.
Imports EDOKALib.common
Imports EDOKALib.businessfacade
Imports ElneVex.edokadb
Imports ElneVex.Globals
Imports edoka.hilfsmittel
Imports TKBLib.Errorhandling
Imports C1.Win.C1TrueDBGrid
Imports MultiComboBoxLib


Partial Public Class frmBLDruck
    Inherits System.Windows.Forms.Form


#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Runs the base Form constructor, then InitializeComponent; the control fields declared below
    ''' stay Nothing until that call completes.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Managed components are released only when disposing is True. A finalizer call with disposing
    ''' False skips them, and both paths still reach the base Dispose so the window handle is freed.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' components stays Nothing when no container-backed component was added, so this check
            ' avoids a NullReferenceException.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents btnAbbruch As System.Windows.Forms.Button
    Friend WithEvents btnWeiter As System.Windows.Forms.Button
    Friend WithEvents cbdokumentstatus As System.Windows.Forms.ComboBox
    Friend WithEvents cbverantwortlich As System.Windows.Forms.ComboBox
    Friend WithEvents SqlDataAdapter1 As System.Data.SqlClient.SqlDataAdapter
    Friend WithEvents SqlDeleteCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlConnection1 As System.Data.SqlClient.SqlConnection
#End Region
#Region "Membervariablen"


    Private auslieferungnr As Integer

    Private Editmode As Boolean = False

    Private m_nrpar00 As Integer
    Private m_bkpar00 As String
    Private m_profilnr As Integer
    ''' <summary>
    ''' Both helper objects are created along with the form, so they exist before any load code
    ''' runs.
    ''' </summary>
    Dim Dokumenttyp As New ElneVex.edokadb.clsDokumenttyp()
    Dim doc As New ElneVex.edokadb.clsDokument()

    ''' <summary>
    ''' The document type number is fixed at 469 at construction.
    ''' </summary>
    Dim Dokumenttypnr As Integer = 469

    Friend WithEvents DataSet1 As System.Data.DataSet
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents cbgrundlage4 As System.Windows.Forms.CheckBox
    Friend WithEvents dtgrundlage4 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtgrundlage3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents cbgrundlage3 As System.Windows.Forms.CheckBox
    Friend WithEvents cbgrundlage2 As System.Windows.Forms.CheckBox
    Friend WithEvents cbgrundlage1 As System.Windows.Forms.CheckBox
    Friend WithEvents dtgrundlage2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtgrundlage1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtBeilage As System.Windows.Forms.TextBox
    Friend WithEvents cbbeilage3 As System.Windows.Forms.CheckBox
    Friend WithEvents cbbeilage2 As System.Windows.Forms.CheckBox
    Friend WithEvents cbbeilage1 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rbnichtverschlossen As System.Windows.Forms.RadioButton
    Friend WithEvents rbverschlossen As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbzustellungpost As System.Windows.Forms.RadioButton
    Friend WithEvents rbpersoenlich As System.Windows.Forms.RadioButton
    Friend WithEvents txtbemerkung As System.Windows.Forms.TextBox
    Friend WithEvents SqlInsertCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlSelectCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlUpdateCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtAnredeZusteller As System.Windows.Forms.TextBox
    Friend WithEvents txtZustelladresse As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Notizlist As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents cbteam As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents rbAushaendigungKube As System.Windows.Forms.RadioButton
    Friend WithEvents rbAushaendigungBLV As System.Windows.Forms.RadioButton
    Friend WithEvents cbkube As System.Windows.Forms.ComboBox
    Friend WithEvents cbzustaendiger As System.Windows.Forms.ComboBox
    Friend WithEvents cbblv As System.Windows.Forms.ComboBox
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MnuNeueNotiz As System.Windows.Forms.MenuItem
    Friend WithEvents MnuEditNotiz As System.Windows.Forms.MenuItem
    Friend WithEvents MnuDeleteNotiz As System.Windows.Forms.MenuItem
    Friend WithEvents drpMiatarbeiter As C1.Win.C1TrueDBGrid.C1TrueDBDropdown
    Friend WithEvents cbDel2Page As System.Windows.Forms.CheckBox
    Friend WithEvents lblUnterschrift1 As System.Windows.Forms.Label
    Friend WithEvents cbUnterschriftrechts As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents dtgrundlage3overlay As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbgrundlage5 As System.Windows.Forms.CheckBox
    Friend WithEvents cbbeilage As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' A single WordLib instance is created per form and shared by every method that uses it.
    ''' </summary>
    Private w As New WordLib
    ''' <summary>
    ''' Starts as an empty DataTable with no columns, so code that reads it has to fill it or define
    ''' its columns first.
    ''' </summary>
    Private tbldokumentwerte As New DataTable
    ''' <summary>
    ''' Declared WithEvents so that Handles clauses can attach handlers to these MultiComboBox
    ''' fields; nothing here creates them, so they stay Nothing until assigned.
    ''' </summary>
    Private WithEvents mcbstatus As MultiComboBox
    Private WithEvents mcbzust As MultiComboBox
    Private WithEvents mcbverantwortlich As MultiComboBox
    Private WithEvents mcbblv As MultiComboBox
    Private WithEvents mcbkube As MultiComboBox
    Private WithEvents mcbunterschriftrechts As MultiComboBox

    ''' <summary>
    ''' Unlike the MultiComboBox fields above, this one lacks WithEvents, so Handles clauses cannot
    ''' bind to it and its events would need AddHandler.
    ''' </summary>
    Private mcbteam As multicombobox

    ''' <summary>
    ''' Both status fields start at zero, so they compare equal until one of them is assigned.
    ''' </summary>
    Private SaveStatus As Integer = 0
    Private FirstStatus As Integer = 0

    Private SaveVerantwortlicher As Integer = 0

    ''' <summary>
    ''' Initialized to an empty string rather than Nothing, so string operations on it do not throw
    ''' before an id is set.
    ''' </summary>
    Private Dokumentid As String = ""

    ''' <summary>
    ''' CreateDocument starts True, while CreateNew below gets the Boolean default of False, so the
    ''' two flags begin in opposite states.
    ''' </summary>
    Private CreateDocument As Boolean = True

    Private TeamZustaendig As Integer

    Private CreateNew As Boolean

    Private i As Integer
    Friend WithEvents Label5 As System.Windows.Forms.Label

    ''' <summary>
    ''' Each of these tables starts empty rather than Nothing, so reading Rows before data is loaded
    ''' returns zero rows instead of throwing.
    ''' </summary>
    Private tblperi As New DataTable

    Private tblblkunde As New DataTable

    Private Notizen As New DataTable

    ''' <summary>
    ''' Both dates hold Date.MinValue until assigned.
    ''' </summary>
    Private dokumenteab As Date
    Private dokumentebis As Date
    Friend WithEvents BtnHelp As System.Windows.Forms.Button
    Private Aushaendigungnr As Integer

    ''' <summary>
    ''' Unlike the tables above, m_Bldossier and m_profile are not created here and stay Nothing
    ''' until assigned.
    ''' </summary>
    Private m_Bldossier As DataTable
    ''' <summary>
    ''' Starts True, so any handler that checks it treats early events as happening during load
    ''' until it is set to False.
    ''' </summary>
    Private m_onload As Boolean = True
#End Region
    ''' <summary>
    ''' EditDok and EditDoc are separate new instances from doc above, so changes made through one
    ''' do not show up in the other.
    ''' </summary>
    Private EditDok As New ElneVex.edokadb.clsEDEX_BL_Auslieferung
    Private EditDoc As New ElneVex.edokadb.clsDokument

    ''' <summary>
    ''' Fixed at 47 at construction, kept apart from Dokumenttypnr.
    ''' </summary>
    Private anhangdoktype As Integer = 47
    Private m_profile As DataTable
End Class
