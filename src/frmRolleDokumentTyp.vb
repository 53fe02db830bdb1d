' Declares a Windows Forms window that shows three C1TrueDBGrid grids, labelled left, right and
' bottom, in panels separated by splitters, alongside a toolbar, a menu, radio buttons, a connect
' button and a checked list. It also holds SQL Server data-access objects: one connection, five
' data adapters with numbered command sets, and five DataSets. Dispose releases the designer's
' component container before the base form tears down its controls. The private fields at the end
' keep per-instance state: a table name for each grid, two keys, an entry text and number, a
' DataTable and a flag.
Imports EDOKALib.Common


Partial Public Class frmRolleDokumentTyp
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' InitializeComponent must run before any other member touches the fields below, because each
    ''' WithEvents field stays Nothing until it is assigned.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Holds the non-control components that need disposal; it stays Nothing if none are
    ''' registered, which is why Dispose checks it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' For WithEvents fields, any Handles clauses bind to the object at the moment the field is
    ''' assigned and unbind when it is reassigned. Friend access lets other code in the same
    ''' assembly reach each control.
    ''' </summary>
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents TBLeft As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents GrpFocus As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FokusRight As System.Windows.Forms.RadioButton
    Friend WithEvents FokusLeft As System.Windows.Forms.RadioButton
    Friend WithEvents GrpRight As System.Windows.Forms.GroupBox
    Friend WithEvents GrpLeft As System.Windows.Forms.GroupBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents TBRight As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents GrpBottom As System.Windows.Forms.GroupBox
    Friend WithEvents BtnConnect As System.Windows.Forms.Button
    Friend WithEvents ToolBarBtnSave As System.Windows.Forms.ToolBarButton
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckedListBox1 As System.Windows.Forms.CheckedListBox
    ''' <summary>
    ''' A SqlDataAdapter fills a DataSet through its SelectCommand, and on Update it writes added,
    ''' changed and deleted rows through its Insert, Update and Delete commands.
    ''' </summary>
    Friend WithEvents SqlDataAdapter1 As System.Data.SqlClient.SqlDataAdapter
    Friend WithEvents SqlSelectCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlInsertCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlUpdateCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlDeleteCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlConnection1 As System.Data.SqlClient.SqlConnection
    ''' <summary>
    ''' DataSets hold the fetched rows in memory, so edits stay local until an adapter's Update
    ''' sends them to the database.
    ''' </summary>
    Friend WithEvents DataSet1 As System.Data.DataSet
    Friend WithEvents DataSet3 As System.Data.DataSet
    Friend WithEvents DataSet2 As System.Data.DataSet
    Friend WithEvents SqlDataAdapter2 As System.Data.SqlClient.SqlDataAdapter
    Friend WithEvents DataSet4 As System.Data.DataSet
    Friend WithEvents SqlSelectCommand3 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlInsertCommand3 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlUpdateCommand3 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlDeleteCommand3 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlDataAdapter4 As System.Data.SqlClient.SqlDataAdapter
    Friend WithEvents SqlDataAdapter5 As System.Data.SqlClient.SqlDataAdapter
    Friend WithEvents SqlSelectCommand5 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlInsertCommand5 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlUpdateCommand5 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlDeleteCommand5 As System.Data.SqlClient.SqlCommand
    Friend WithEvents DataSet5 As System.Data.DataSet
    Friend WithEvents SqlSelectCommand4 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlInsertCommand4 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlUpdateCommand4 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlDeleteCommand4 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlDataAdapter3 As System.Data.SqlClient.SqlDataAdapter
    Friend WithEvents TBBottom As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents SqlSelectCommand2 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlInsertCommand2 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlUpdateCommand2 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlDeleteCommand2 As System.Data.SqlClient.SqlCommand

    ''' <summary>
    ''' When disposing is True, the call came from an explicit Dispose and managed components are
    ''' released. When it is False, the call came from finalization and only the base class cleans
    ''' up. MyBase.Dispose must run in both cases so the form's handle and child controls are freed.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region

    Private m_TableNameLeft As String
    Private m_TableNameRight As String
    Private m_TableNameBottom As String
    ''' <summary>
    ''' Long here is 64-bit, and both keys read 0 until they are set.
    ''' </summary>
    Private m_KeyLeft As Long
    Private m_KeyRight As Long
    ''' <summary>
    ''' Stays Nothing until assigned, so reads before then need a null check.
    ''' </summary>
    Private hierarchie As DataTable
    Private m_Eintrag As String
    ''' <summary>
    ''' Defaults to False on each new form instance.
    ''' </summary>
    Private Set_Selected_Values As Boolean
    Private m_Eintragnr As Long


End Class
