' Declares the controls and private state of a Windows Forms form that inherits
' System.Windows.Forms.Form and is written as a partial class, so other partial declarations of
' frmDokumentInfoEdit share every field here. Three numbered SqlDataAdapter groups each come with
' select, insert, update and delete SqlCommand fields. Alongside them are one SqlConnection, four
' DataSet fields, several C1TrueDBGrid grids, context menus, tab pages and input controls.
' Importing the class EDOKALib.clsDokumente, rather than a namespace, lets its shared members be
' called without qualifying them by the class name.
Imports EDOKALib.clsDokumente
Imports System.Data.SqlClient
Imports ElneVex.Utilities
Imports C1.Win.C1TrueDBGrid
Partial Public Class frmDokumentInfoEdit
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Erforderlich für den Windows Form-Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control field is Friend WithEvents, so a handler declared with a Handles clause
    ''' follows whatever object the field currently holds. Assigning a new instance moves the
    ''' handler to it, and setting the field to Nothing detaches it.
    ''' </summary>
    Friend WithEvents btnWeiter As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    ''' <summary>
    ''' A SqlDataAdapter's Update sends each changed row to InsertCommand, UpdateCommand or
    ''' DeleteCommand according to its RowState (Added, Modified or Deleted). An adapter whose
    ''' matching command is unset throws on the first row of that kind.
    ''' </summary>
    Friend WithEvents SqlDataAdapter1 As System.Data.SqlClient.SqlDataAdapter
    ''' <summary>
    ''' When a SqlDataAdapter's Fill or Update finds its connection closed, it opens the connection
    ''' and closes it again afterwards. When the connection is already open, the adapter leaves it
    ''' open.
    ''' </summary>
    Friend WithEvents SqlConnection1 As System.Data.SqlClient.SqlConnection
    Friend WithEvents DataSet1 As System.Data.DataSet
    ''' <summary>
    ''' A select command's parameters must carry their values before Fill runs, because Fill
    ''' executes the command text with whatever values the parameters hold at that moment.
    ''' </summary>
    Friend WithEvents SqlSelectCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlInsertCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlUpdateCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlDeleteCommand1 As System.Data.SqlClient.SqlCommand
    ''' <summary>
    ''' The ContextMenu and MenuItem fields use the older Windows Forms menu classes, not
    ''' ContextMenuStrip. A menu shows on right-click only when it is assigned to a control's
    ''' ContextMenu property.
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
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents cbVerantwortlich As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cbdokumentstatus As System.Windows.Forms.ComboBox
    Friend WithEvents txtPartnerInhaberNr As System.Windows.Forms.TextBox
    Friend WithEvents txtBezeichnung As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnPartnerInhaber As System.Windows.Forms.Button
    Friend WithEvents txtPartnerZusteller As System.Windows.Forms.TextBox
    Friend WithEvents txtPartnerInhaber As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' DokWertList, ColdList, ZuordnungList, InfoMeldungList, Notizlist and DokumentFunktionenList
    ''' are C1TrueDBGrid grids, not DataGridView controls. Their binding and column members
    ''' therefore follow that library's API.
    ''' </summary>
    Friend WithEvents DokWertList As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents cdokumentwerteanzeigen As System.Windows.Forms.CheckBox
    Friend WithEvents ContextMenu2 As System.Windows.Forms.ContextMenu
    Friend WithEvents MnuValueSelect As System.Windows.Forms.MenuItem
    Friend WithEvents ColdList As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents MnuEditNotiz As System.Windows.Forms.MenuItem
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents txtZustelladresse As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents cbteam As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtAnredeZusteller As System.Windows.Forms.TextBox
    Friend WithEvents ContextMenu3 As System.Windows.Forms.ContextMenu
    Friend WithEvents MnuDokZuordnungAdd As System.Windows.Forms.MenuItem
    Friend WithEvents MnuDokzuordnungDelete As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuShowDoc As System.Windows.Forms.MenuItem
    Friend WithEvents ContextMenu4 As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuInfoEmpfaengerAdd As System.Windows.Forms.MenuItem
    Friend WithEvents mnuInfoEmpfaengerDelete As System.Windows.Forms.MenuItem
    Friend WithEvents ContextMenu5 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents ContextMenu6 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents ContextMenu7 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents ContextMenu8 As System.Windows.Forms.ContextMenu
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents cbsave As System.Windows.Forms.ComboBox
    Friend WithEvents cbmoeglicheStati As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    ''' <summary>
    ''' Despite its txt prefix, txtstatus is a Label, so it shows text but accepts no user input and
    ''' has no TextBox members.
    ''' </summary>
    Friend WithEvents txtstatus As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents ZuordnungList As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents txtBemerkung As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents InfoMeldungList As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Notizlist As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents pnlBerechtigungen As System.Windows.Forms.GroupBox
    Friend WithEvents DokumentFunktionenList As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents cvertraulich As System.Windows.Forms.CheckBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cGesperrt As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Despite its name, DateTimePicker2 is a C1DateEdit, unlike DateTimePicker1 and
    ''' DateTimePicker3. Its value and event members follow that library, not the Windows Forms
    ''' DateTimePicker.
    ''' </summary>
    Friend WithEvents DateTimePicker2 As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Fields from here on have no initializers, so until they are assigned, Integer and Long
    ''' fields are 0, Boolean fields are False, and String and DataTable fields are Nothing. Reading
    ''' a DataTable field's Rows before assignment throws NullReferenceException.
    ''' </summary>
    Private Aktueller_Dokumentverantwortlicher As Integer
    ''' <summary>
    ''' An unassigned Date holds Date.MinValue (1 January of year 1, midnight), which a database
    ''' datetime column rejects because that type starts at year 1753.
    ''' </summary>
    Private datum As Date
    Private vvnr As String
    Private gf As String
    Private gu As String
    Private m_dokumentid As String
    ''' <summary>
    ''' A Boolean field keeps its value across calls on the same form instance. Any code that sets
    ''' it True must set it back to False, or later readers still see True.
    ''' </summary>
    Private On_Load As Boolean
    Private NewDokumentID As String
    ''' <summary>
    ''' CurrentProfil, m_dokumenttypnr and m_profilnr are Long, while fields such as
    ''' Aktueller_Dokumentverantwortlicher, Doktype and teamzustaendig are Integer. Copying a Long
    ''' into an Integer throws OverflowException once the value exceeds 2,147,483,647; for example,
    ''' 3,000,000,000 fails, while 42 converts unchanged.
    ''' </summary>
    Private CurrentProfil As Long
    Private m_dokumenttypnr As Long
    Private m_createdocument As Boolean
    Private i As Integer
    Private ii As Integer
    ''' <summary>
    ''' Each DataTable field holds a reference, not a copy. If the same table is assigned to two
    ''' fields, or to a grid's data source, a row changed through one is seen through all of them.
    ''' </summary>
    Private Notizen As DataTable
    Private Dokumentersetzen As DataTable
    Private Dokumentzuorndungen As DataTable
    Private DokumentInfoMeldungen As DataTable
    Private DokumentFunktionen As DataTable
    ''' <summary>
    ''' String fields are reference values that start as Nothing. Calling an instance method such as
    ''' Trim or Length on an unassigned one throws, whereas comparing it with = treats Nothing like
    ''' an empty string.
    ''' </summary>
    Private m_barcodeid As String
    Private zu_retournieren As Boolean
    Private teamzustaendig As Integer
    Private m_dokument_ist_abgeschlossen As Boolean
    Private m_dokumentinfobearbeiten As Boolean
    Private m_profilnr As Long
    Private m_profile As DataTable
    Private m_Partnernr As String
    Private savestatus As Integer
    Private saveverantwortlicher As Integer
    Private m_NurDokInfo As Boolean
    ''' <summary>
    ''' moeglichestati is a DataTable, while the control cbmoeglicheStati is a ComboBox. A table
    ''' shows in the ComboBox only after it is set as the control's DataSource along with its
    ''' display and value member names.
    ''' </summary>
    Private moeglichestati As DataTable
    Private funktionsliste As String
    Private selectedstatus As Integer
    Private Doktype As Integer

#End Region


End Class
