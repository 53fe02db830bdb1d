' Declares the fields of a Windows Forms form: the toolbar, menus, tab pages, text boxes and
' C1TrueDBGrid grids it shows; the ADO.NET connection, adapter and command objects it can query
' with; and private fields holding paging, sorting, drag, colour and selection state. Most
' controls are WithEvents fields, so a Handles clause on any method of the class binds to whatever
' instance the field holds at the time. No field has an initializer, so each one keeps its type's
' default until other code of the class assigns it. SetScrollPos is the only method declared, a
' native user32 call.
Imports Microsoft.Office.Interop
Imports EDOKALib.Common
Imports EDOKALib.BusinessFacade
Imports C1.Win.C1TrueDBGrid
Imports System.Data.Sql
Imports System.Data.SqlClient

Partial Public Class frmTrefferliste
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds a native handle as IntPtr, the same type SetScrollPos takes for hWnd, so the value can
    ''' be passed to it without conversion; IntPtr stays pointer-sized in both 32-bit and 64-bit
    ''' processes. It is IntPtr.Zero until assigned.
    ''' </summary>
    Private tvhwnd As System.IntPtr
    ''' <summary>
    ''' The usual designer container for non-visual components; it is Nothing until something
    ''' creates it, so code that disposes it must check for Nothing first.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Because this and the following controls are declared WithEvents, assigning a new instance
    ''' moves every Handles-bound handler to that instance, and assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    ''' <summary>
    ''' DataSet1, SqlDataAdapter1 and SqlConnection1 form the standard ADO.NET trio; when the
    ''' connection is closed, the adapter's Fill opens it and closes it again afterwards.
    ''' </summary>
    Friend WithEvents DataSet1 As System.Data.DataSet
    Friend WithEvents SqlDataAdapter1 As System.Data.SqlClient.SqlDataAdapter
    Friend WithEvents SqlConnection1 As System.Data.SqlClient.SqlConnection
    Friend WithEvents MnuProfil As System.Windows.Forms.ContextMenu
    Friend WithEvents btnExit As System.Windows.Forms.ToolBarButton
    Friend WithEvents BtnPrint As System.Windows.Forms.ToolBarButton
    Friend WithEvents BtnProfil As System.Windows.Forms.ToolBarButton
    Friend WithEvents bntNewDoc As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents pnlSearch As System.Windows.Forms.Panel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents txtnrpar00 As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' SqlConnection2 and SqlConnection3 are separate connection objects; each must be opened and
    ''' closed on its own, and connections with the same connection string share the provider's
    ''' pool.
    ''' </summary>
    Friend WithEvents SqlConnection2 As System.Data.SqlClient.SqlConnection
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents ContextMenu2 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A SqlCommand runs only once its Connection is set and that connection is open, or is opened
    ''' for it by an adapter.
    ''' </summary>
    Friend WithEvents SqlSelectCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlInsertCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlConnection3 As System.Data.SqlClient.SqlConnection
    Friend WithEvents cbProfile As System.Windows.Forms.ComboBox
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents ContextMenu3 As System.Windows.Forms.ContextMenu
    Friend WithEvents MnuDokumentSelect As System.Windows.Forms.MenuItem
    Friend WithEvents MnuClose As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    ''' <summary>
    ''' The C1TrueDBGrid fields are ComponentOne grid controls; each is bound and laid out
    ''' separately, so a change to one grid's columns does not affect the others.
    ''' </summary>
    Friend WithEvents InfoMeldungList As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents Notizlist As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents ContextMenu4 As System.Windows.Forms.ContextMenu
    Friend WithEvents MnuNotizanzeigen As System.Windows.Forms.MenuItem
    Friend WithEvents Zuordnungslist As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents DokumentFunktionenList As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TabPageAllgemein As System.Windows.Forms.TabPage
    Friend WithEvents TabPageStatus As System.Windows.Forms.TabPage
    Friend WithEvents TabPageDokumentwerte As System.Windows.Forms.TabPage
    Friend WithEvents TabPageInfomeldung As System.Windows.Forms.TabPage
    Friend WithEvents TabPageZuordnung As System.Windows.Forms.TabPage
    Friend WithEvents TabPageNotizen As System.Windows.Forms.TabPage
    Friend WithEvents TabPageBerechtigung As System.Windows.Forms.TabPage
    Friend WithEvents Statuslist As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    ''' <summary>
    ''' Radio buttons inside the same parent container uncheck one another automatically, so
    ''' RBStatusAktuell and RBStatusHistory can only both be set if they sit in different
    ''' containers.
    ''' </summary>
    Friend WithEvents RBStatusAktuell As System.Windows.Forms.RadioButton
    Friend WithEvents RBStatusHistory As System.Windows.Forms.RadioButton
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents ImageList4 As System.Windows.Forms.ImageList
    Friend WithEvents ContextMenu5 As System.Windows.Forms.ContextMenu
    Friend WithEvents ContextMenu6 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem18 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem19 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem20 As System.Windows.Forms.MenuItem
    Friend WithEvents DokList As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents MenuItem21 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem22 As System.Windows.Forms.MenuItem
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents MnuABDokLoeschen As System.Windows.Forms.MenuItem
    Friend WithEvents MnuABDokAufheben As System.Windows.Forms.MenuItem
    Friend WithEvents MnuAbgeschlossen As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem23 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem24 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem25 As System.Windows.Forms.MenuItem
    Friend WithEvents ContextMenu7 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem26 As System.Windows.Forms.MenuItem
    Friend WithEvents ColdListDokumente As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents ContextMenu8 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItemISINSUche As System.Windows.Forms.MenuItem
    Friend WithEvents lblpageno As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents MenuItem47 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem48 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem49 As System.Windows.Forms.MenuItem
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents ColdList As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents pnlzensur2 As System.Windows.Forms.Panel
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents MnuDokumentreaktivieren As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem50 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem51 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A C1TrueDBDropdown is a drop-down grid that a C1TrueDBGrid column can use as its value list;
    ''' it is declared like the other controls and starts as Nothing.
    ''' </summary>
    Friend WithEvents drpMiatarbeiter As C1.Win.C1TrueDBGrid.C1TrueDBDropdown
    Friend WithEvents MenuItem52 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFreitextSuche As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSendMessage As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem53 As System.Windows.Forms.MenuItem
    Friend WithEvents BtnHelp As System.Windows.Forms.Button
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents mnuDokKopieren As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem56 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDokTypInfo As System.Windows.Forms.MenuItem
    Friend WithEvents ImageList3_Sik As System.Windows.Forms.ImageList
    Friend WithEvents ImageList3 As System.Windows.Forms.ImageList
    Friend WithEvents MenuItem45 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Despite the prefix, mnu_gelversant and mnu_gelabgesch are toolbar buttons, not menu items,
    ''' so their clicks arrive through the toolbar's ButtonClick event, not a MenuItem Click.
    ''' </summary>
    Friend WithEvents mnu_gelversant As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnu_gelabgesch As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton7 As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuDruckDokumentwerte As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDruckNotizen As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDruckErsetzte As System.Windows.Forms.MenuItem
    Friend WithEvents ContextMenuInfoMeldung As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuDruckInfoMeldung As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDruckZuordnung As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDruckDokStatus As System.Windows.Forms.MenuItem
    Friend WithEvents ContextMenuBerechtigung As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuDruckBerechtigung As System.Windows.Forms.MenuItem
    Friend WithEvents ContextMenuAllgemein As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuDruckAllgemein As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFilterbeibehalten As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHostNotizenAnzeigen As System.Windows.Forms.MenuItem
    Friend WithEvents PnlElektr_Dossier As System.Windows.Forms.Panel
    Friend WithEvents btnDossier As System.Windows.Forms.Button
    Friend WithEvents cbdragdrop As System.Windows.Forms.CheckBox
    Friend WithEvents cbmultiselect As System.Windows.Forms.CheckBox
    Friend WithEvents MnuElektrDossierTrenner As System.Windows.Forms.MenuItem
    Friend WithEvents MnuElektrDossierMultiSelect As System.Windows.Forms.MenuItem
    Friend WithEvents MnuElektrDossierDragDrop As System.Windows.Forms.MenuItem
    Friend WithEvents MnuEigenerDokumentordner As System.Windows.Forms.MenuItem
    Friend WithEvents GrpBoxDokartFolder As System.Windows.Forms.GroupBox
    Friend WithEvents MenuItem54 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem55 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Point is a structure, so this starts at (0, 0) and never Nothing; code that reads it must
    ''' not take (0, 0) to mean no drag has begun.
    ''' </summary>
    Private _ptStartDrag As System.Drawing.Point
    ''' <summary>
    ''' Declared as Long, 64-bit, while grid row indexes are usually Integer, so assigning back into
    ''' an Integer needs a narrowing conversion.
    ''' </summary>
    Private _dragRow As Long
    ''' <summary>
    ''' DataTable fields start as Nothing; reading Rows or Columns before assignment throws
    ''' NullReferenceException.
    ''' </summary>
    Private m_DTMitarbeiter As System.Data.DataTable
    ''' <summary>
    ''' These three Boolean flags start False and are independent of one another; nothing in their
    ''' declarations makes them mutually exclusive.
    ''' </summary>
    Private HOSTDATEN As Boolean
    Private UVMDaten As Boolean
    Private ZVDaten As Boolean
    ''' <summary>
    ''' String fields start as Nothing, not as an empty instance, so calling a method such as Length
    ''' or Trim on them before assignment throws.
    ''' </summary>
    Private m_sTempColdDokID As String
    Private m_OrgData_dt As System.Data.DataTable
    Private m_ColdListWidthOrg As Integer
    Private m_profilnr As Long
    ''' <summary>
    ''' The only Public field of the form, so any holder of a form reference can read or set it
    ''' without going through a property or validation.
    ''' </summary>
    Public Partner_Eingegeben As Boolean
    Private On_Load As Boolean
    ''' <summary>
    ''' CurrentPage and maxpage both start at 0, so the first page number and the page count are
    ''' meaningful only after other code of the class sets them.
    ''' </summary>
    Private CurrentPage As Integer
    Private maxpage As Integer
    ''' <summary>
    ''' Color is a structure whose default is Color.Empty, not black; until these six fields are
    ''' assigned, IsEmpty is True for each of them.
    ''' </summary>
    Private scolor1 As System.Drawing.Color
    Private scolor2 As System.Drawing.Color
    Private scolor3 As System.Drawing.Color
    Private scolor4 As System.Drawing.Color
    Private scolor5 As System.Drawing.Color
    Private scolor6 As System.Drawing.Color
    Private bcknr As Integer
    Private m_partnernr As String
    Private m_selectedbeschreibung As String
    Private m_selecteddocart As String
    Private m_selecteddokumentid As String
    Private m_dokumentbezeichnung As String
    ''' <summary>
    ''' DateTime is a structure, so this starts at DateTime.MinValue rather than Nothing.
    ''' </summary>
    Private m_dokumentdatum As System.DateTime
    Private doklistrowcount As Long
    Private statushistory As Boolean
    ''' <summary>
    ''' Together with m_FirstEntry and m_LastEntry these are Integer fields starting at 0, so their
    ''' meaning depends entirely on code that assigns them.
    ''' </summary>
    Private m_pagedirection As Integer
    Private m_FirstEntry As Integer
    Private m_LastEntry As Integer
    Private m_geschaeftsfall As String
    Private In_Nodesearch As Boolean
    ''' <summary>
    ''' Declared As Object so it can hold a bookmark of any type; a value type stored here is boxed
    ''' and has to be converted back when read.
    ''' </summary>
    Private Trefferlistebookmark As Object
    Private cdHierarchie As System.Data.DataTable
    ''' <summary>
    ''' sortcolumn and sortdir start as Nothing; concatenating them into a string uses an empty
    ''' string for Nothing rather than throwing.
    ''' </summary>
    Private sortcolumn As String
    Private sortdir As String

    ''' <summary>
    ''' Win32 SetScrollPos moves the scroll box of the bar that nBar selects on window hWnd to nPos
    ''' and returns its previous position, or 0 on failure; it does not scroll the window's
    ''' contents. A Declare statement is implicitly Shared, so it can be called without a form
    ''' instance.
    ''' </summary>
    Public Declare Function SetScrollPos Lib _
             "user32.dll" (ByVal hWnd As System.IntPtr, ByVal nBar As Integer, _
             ByVal nPos As Integer, ByVal bRedraw As Boolean) As Integer

End Class
