' Holds the fields of a Windows Forms dialog: the controls it shows and the ADO.NET components it
' uses to read and write SQL Server data, followed by private fields that keep the form's own
' state. Every control and data component is declared Friend WithEvents, so any code in the same
' assembly can reach it and the class can attach event handlers to it with Handles clauses. The
' private fields below the region start at their type defaults. Booleans start False, Long and
' Integer start 0, and the DataTable and object references start as Nothing, so each one must be
' set before it is read.
Imports nsAllgemein
Imports System.Drawing.Drawing2D
Imports ElneVex.edokaCrCt
Imports ElneVex.clsGlobalFunktions
Imports UtilityLibrary
Imports System.Data.SqlClient
Imports nsAllgemein.GlobalFunctions

Partial Public Class frmDomainDokumenttypDetail
    Inherits System.Windows.Forms.Form

#Region " Vom Windows Form Designer generierter Code "

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' A ToolBar shows images by index from an ImageList, so removing or reordering the images in
    ''' ImageList1 changes the icons on every ToolBarButton that points at them.
    ''' </summary>
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Dokumenttypnr As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    ''' <summary>
    ''' These ComboBox fields are plain WinForms lists. How they are filled, whether by binding or
    ''' by adding items, does not appear in these declarations.
    ''' </summary>
    Friend WithEvents cbAufbewahrungphysisch As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cbAufbewahrungelektronisch As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cbInEdokaDB As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cbAbschluss As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cbMonierung As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cbBearbeitungszeit As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cUnterschriftrechts As System.Windows.Forms.CheckBox
    Friend WithEvents cUnterschriftlinks As System.Windows.Forms.CheckBox
    Friend WithEvents cVertraulich As System.Windows.Forms.CheckBox
    Friend WithEvents cNichtgeloescht As System.Windows.Forms.CheckBox
    Friend WithEvents cStatusMutation As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSelDokumentartEingang As System.Windows.Forms.Button
    Friend WithEvents btnSelDokumentartAusgang As System.Windows.Forms.Button
    Friend WithEvents btnSelColdfolder As System.Windows.Forms.Button
    Friend WithEvents btnSelPhysischeAblage As System.Windows.Forms.Button
    Friend WithEvents cbArchiv As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cbColdFolder As System.Windows.Forms.ComboBox
    Friend WithEvents cEingangErsetztAusgang As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cbDokartEingang As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbDokartAusgang As System.Windows.Forms.ComboBox
    Friend WithEvents cZuRetournieren As System.Windows.Forms.CheckBox
    Friend WithEvents cZuVercolden As System.Windows.Forms.CheckBox
    Friend WithEvents Grp1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSelOfficeVorlage As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxTBeschreibung As System.Windows.Forms.TextBox
    Friend WithEvents TxTBezeichnung As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' ContextMenu and MenuItem are the classic WinForms menu types, not ContextMenuStrip. A
    ''' control only shows one of these menus when its ContextMenu property is set to it.
    ''' </summary>
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents cAktiv As System.Windows.Forms.CheckBox
    Friend WithEvents CDokumentersetzen As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ContextMenu3 As System.Windows.Forms.ContextMenu
    Friend WithEvents BeschrausOV As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Label25 As System.Windows.Forms.Label
    ''' <summary>
    ''' The C1TrueDBGrid is a grid control from the C1 library. SqlDataAdapter3 is declared next to
    ''' one command each for select, insert, update and delete, matching the four command slots of a
    ''' SqlDataAdapter. A data adapter fills a DataSet from its select command and writes row
    ''' changes back through the other three.
    ''' </summary>
    Friend WithEvents vorlagenfeldbezeichnunglist As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents SqlDataAdapter3 As System.Data.SqlClient.SqlDataAdapter
    Friend WithEvents SqlSelectCommand3 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlDeleteCommand3 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SQLUpdateCommand3 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SQLInsertCommand3 As System.Data.SqlClient.SqlCommand
    Friend WithEvents DataSet3 As System.Data.DataSet
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents SqlSelectCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlInsertCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlUpdateCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlDeleteCommand1 As System.Data.SqlClient.SqlCommand
    ''' <summary>
    ''' A C1TrueDBDropdown is a drop-down list that a C1TrueDBGrid column can use to offer values.
    ''' Only a select command is declared for SqlDataAdapter4, so as declared, DataSet4 can be
    ''' filled but has no commands for writing changes back.
    ''' </summary>
    Friend WithEvents ColdIndexfeldList As C1.Win.C1TrueDBGrid.C1TrueDBDropdown
    Friend WithEvents SqlDataAdapter4 As System.Data.SqlClient.SqlDataAdapter
    Friend WithEvents SqlSelectCommand4 As System.Data.SqlClient.SqlCommand
    Friend WithEvents DataSet4 As System.Data.DataSet
    Friend WithEvents cEmailVersand As System.Windows.Forms.CheckBox
    Friend WithEvents cFunktion_zuweisen As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' In WinForms, only one radio button at a time can be checked within the same parent
    ''' container. Which of these buttons exclude each other depends on where they are placed.
    ''' </summary>
    Friend WithEvents rbDokStatusStandard As System.Windows.Forms.RadioButton
    Friend WithEvents rbEtikette As System.Windows.Forms.RadioButton
    Friend WithEvents txtDokumentstatus As System.Windows.Forms.TextBox
    Friend WithEvents txtDokumentstatus_barcode As System.Windows.Forms.TextBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btnsavevorlagenfeldlist As System.Windows.Forms.Button
    Friend WithEvents BtnStandard As System.Windows.Forms.Button
    Friend WithEvents btnVorlagenfeld As System.Windows.Forms.Button
    Friend WithEvents cidvnative As System.Windows.Forms.CheckBox
    Friend WithEvents RBEinzeldokumente As System.Windows.Forms.RadioButton
    Friend WithEvents txtDokumentartEinzeldokument As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents cbOwner As System.Windows.Forms.ComboBox
    Friend WithEvents cbVertrag As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A SqlConnection is declared here together with a full set of four commands numbered 2, but
    ''' no SqlDataAdapter2 appears among the declarations.
    ''' </summary>
    Friend WithEvents SqlConnection2 As System.Data.SqlClient.SqlConnection
    Friend WithEvents SqlSelectCommand2 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlInsertCommand2 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlUpdateCommand2 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlDeleteCommand2 As System.Data.SqlClient.SqlCommand
    Friend WithEvents btnselobnr As System.Windows.Forms.Button
    Friend WithEvents cbobnr As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    ''' <summary>
    ''' InfomeldungList is a second C1TrueDBGrid, declared separately from
    ''' vorlagenfeldbezeichnunglist.
    ''' </summary>
    Friend WithEvents InfomeldungList As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents ContextMenu4 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button

#End Region

    ''' <summary>
    ''' Boolean field that starts False until code in the class sets it.
    ''' </summary>
    Private m_NeuerEintrag As Boolean
    ''' <summary>
    ''' Declared as Long, so it starts at 0. Code that treats it as a database key should not rely
    ''' on 0 being a real row.
    ''' </summary>
    Private m_dokumenttypkey As Long
    ''' <summary>
    ''' These DataTable fields are Nothing until assigned. Reading Rows or Columns from one before
    ''' that throws a NullReferenceException.
    ''' </summary>
    Private tcoldfolder As DataTable
    Private tobnr As DataTable
    Private tofficevorlage As DataTable
    Private tphysischesarchiv As DataTable
    Private tdokumentartausgang As DataTable
    Private tdokumentarteingang As DataTable
    ''' <summary>
    ''' Reference to the edokaDB.clsMyDokumentart type. It stays Nothing until an instance is
    ''' assigned.
    ''' </summary>
    Private dokumentart As edokaDB.clsMyDokumentart
    Private tstatustyp As DataTable
    ''' <summary>
    ''' DataChanged, StatusDataChanged and VorlagenDataChanged are three separate Boolean flags, so
    ''' setting or clearing one does not affect the others.
    ''' </summary>
    Private DataChanged As Boolean
    Private tprozess1 As DataTable
    Private tprozess2 As DataTable
    ''' <summary>
    ''' neu, On_Load and me_onLoad are further Boolean flags with no shown link to m_NeuerEintrag.
    ''' Each one has to be set and cleared on its own.
    ''' </summary>
    Private neu As Boolean
    Private On_Load As Boolean
    Private dokumentinfomeldungen As DataTable
    Private tstatus As DataTable
    Private trolle As DataTable
    ''' <summary>
    ''' Declared as Long, so it starts at 0, while DokStatus below is an Integer. Copying a large
    ''' Long into the Integer overflows and raises an exception under VB's checked conversions.
    ''' </summary>
    Private savestatustyp As Long
    Private me_onLoad As Boolean
    Private StatusDataChanged As Boolean
    Private VorlagenDataChanged As Boolean
    Private DokStatus As Integer
    ''' <summary>
    ''' These MultiComboBox fields lack WithEvents, so Handles clauses cannot name them. Their
    ''' events would have to be hooked with AddHandler, and they are Nothing until created.
    ''' </summary>
    Private mcbowner As MultiComboBox
    Private mcbfachverantwortung As MultiComboBox
    ''' <summary>
    ''' Two Boolean flags that start False, like the other Boolean state fields in this class.
    ''' </summary>
    Private IndexMutationNachAbschluss As Boolean
    Private LoeschungNachAbschluss As Boolean

End Class
