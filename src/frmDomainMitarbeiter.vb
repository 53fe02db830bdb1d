' Declares the state and control fields of a Windows Forms dialog built around the grids
' DomainList, TBTeam, TBRight_Team, TBFunktion and TBRight_Funktion, with several SqlDataAdapter,
' SqlConnection and DataSet fields beside them. The constructor runs the base Form constructor
' first and then InitializeComponent, so every WithEvents field is Nothing until that call
' returns. On an explicit Dispose, the components container is disposed before control passes to
' the base Form.
Imports EDOKA.EDOKALib.Common.Kartei.User
Imports EDOKA.EDOKALib.BusinessFacade.Administration
Imports System.Data
Imports System.Data.SqlClient
Imports EDOKA.EDOKALib.Common
Imports EDOKALib.Common.Mandantendaten
Imports C1.Win.C1TrueDBGrid
Imports C1.Win.C1List
Imports EDOKA.EDOKALib.BusinessFacade
Partial Public Class frmDomainMitarbeiter
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Container whose items are released in Dispose; it stays Nothing unless something assigns it,
    ''' which is why Dispose checks it first.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Private m_TableName As String 'tabelname
    Private m_TBNameRight_Funktion As String
    Private m_Eintragnr As Long
    Private m_Inaktive As Boolean
    Private m_Eintrag As String
    Private selectedrow As Integer
    Private m_TransferKey As Long
    Private m_ToSelect As Boolean
    Private m_LastMAID As Integer
    ''' <summary>
    ''' Starts False, so a new form treats no added row as pending until code sets this flag.
    ''' </summary>
    Private m_NewDataRow As Boolean = False
    Private m_LastRow As Integer

    ''' <summary>
    ''' The count fields start at zero by the language default, while the two add flags below are
    ''' set to True explicitly.
    ''' </summary>
    Private m_FunctionCount As Integer
    Private m_TeamCount As Integer
    Private m_Klassifizierung As Integer
    Private m_bAddTeam As Boolean = True
    Private m_bAddFunktion As Boolean = True
    Private m_dtKlassifizierung As DataTable
    ''' <summary>
    ''' A freshly constructed form starts in enumDatamode.Bearbeiten and stays there until code
    ''' assigns another mode.
    ''' </summary>
    Private m_Datamode As enumDatamode = enumDatamode.Bearbeiten

    ''' <summary>
    ''' Declaring these WithEvents means any handler written with a Handles clause on one of them is
    ''' attached when the field is assigned, and moved to the new object if the field is reassigned.
    ''' </summary>
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBtnExit As System.Windows.Forms.ToolBarButton
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The adapter, command, connection and DataSet fields are separate objects; which command or
    ''' connection an adapter uses is fixed by assignment to its properties, not by the matching
    ''' number in the field names.
    ''' </summary>
    Friend WithEvents SqlDataAdapter1 As System.Data.SqlClient.SqlDataAdapter
    Friend WithEvents SqlConnection1 As System.Data.SqlClient.SqlConnection
    Friend WithEvents DataSet1 As System.Data.DataSet
    Friend WithEvents SqlDataAdapter2 As System.Data.SqlClient.SqlDataAdapter
    Friend WithEvents SqlSelectCommand2 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlInsertCommand2 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlUpdateCommand2 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlDeleteCommand2 As System.Data.SqlClient.SqlCommand
    Friend WithEvents DataSet2 As System.Data.DataSet
    Friend WithEvents SqlSelectCommand3 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlInsertCommand3 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlUpdateCommand3 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlDeleteCommand3 As System.Data.SqlClient.SqlCommand
    Friend WithEvents DomainList As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents C1TrueDBDropdown1 As C1.Win.C1TrueDBGrid.C1TrueDBDropdown
    Friend WithEvents SqlDataAdapter4 As System.Data.SqlClient.SqlDataAdapter
    Friend WithEvents SqlDeleteCommand4 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlInsertCommand4 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlSelectCommand4 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlUpdateCommand4 As System.Data.SqlClient.SqlCommand
    Friend WithEvents DataSet4 As System.Data.DataSet
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnSaveTeammitarbeiter As System.Windows.Forms.Button
    Friend WithEvents TBTeam As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents SqlConnection2 As System.Data.SqlClient.SqlConnection
    Friend WithEvents SqlConnection3 As System.Data.SqlClient.SqlConnection
    Friend WithEvents SqlConnection4 As System.Data.SqlClient.SqlConnection
    Friend WithEvents SqlConnection5 As System.Data.SqlClient.SqlConnection
    Friend WithEvents PanelTeam As System.Windows.Forms.Panel
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BtnConnect As System.Windows.Forms.Button
    Friend WithEvents Splitter3 As System.Windows.Forms.Splitter
    Friend WithEvents PanelFunktionen As System.Windows.Forms.Panel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Splitter4 As System.Windows.Forms.Splitter
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtnConnectFnk As System.Windows.Forms.Button
    Friend WithEvents optTeam As System.Windows.Forms.RadioButton
    Friend WithEvents optMitarbeiter_Team As System.Windows.Forms.RadioButton
    Friend WithEvents optFunktion As System.Windows.Forms.RadioButton
    Friend WithEvents optMitarbeiter_Funktion As System.Windows.Forms.RadioButton
    Friend WithEvents TBRight_Team As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents TBFunktion As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents daTeam As System.Data.SqlClient.SqlDataAdapter
    Friend WithEvents DsTeam As System.Data.DataSet
    Friend WithEvents TBRight_Funktion As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents DaRight_Funktion As System.Data.SqlClient.SqlDataAdapter
    Friend WithEvents SqlSelectCommand5 As System.Data.SqlClient.SqlCommand
    Friend WithEvents DsRight_Funktion As System.Data.DataSet
    Friend WithEvents dsFunltion As System.Data.DataSet
    Friend WithEvents btnSaveFunktionmitarbeiter As System.Windows.Forms.Button
    Friend WithEvents DaFunktion As System.Data.SqlClient.SqlDataAdapter
    Friend WithEvents SqlSelectCommand6 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlInsertCommand5 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlUpdateCommand5 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlDeleteCommand5 As System.Data.SqlClient.SqlCommand
    Friend WithEvents drpKlassifizierung As C1.Win.C1TrueDBGrid.C1TrueDBDropdown
    Friend WithEvents ToolBtnSave As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarNeu As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so a Tick handler can touch these
    ''' controls without marshaling.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents SqlSelectCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlInsertCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlUpdateCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlDeleteCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlConnection6 As System.Data.SqlClient.SqlConnection

    Public Sub New()
        ' The base Form must be constructed before InitializeComponent runs, so that controls are
        ' added to a fully built form.
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Override of Form.Dispose; disposing is True for an explicit Dispose call and False when run
    ''' from the finalizer, where other managed objects must not be touched.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' Skips the container when it was never created, which avoids a
            ' NullReferenceException.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs whether disposing is True or False, so the base Form always gets to release its own
        ' resources.
        MyBase.Dispose(disposing)
    End Sub
End Class
