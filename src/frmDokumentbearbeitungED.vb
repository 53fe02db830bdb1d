' Declares the controls, SQL data-access components and private state fields of a Windows Forms
' form class that derives from System.Windows.Forms.Form. The class is Partial, so the compiler
' merges these declarations with any other part of the same class into one type. The Imports bring
' library namespaces into scope so their members can be used without qualification. Importing
' System.Globalization.CultureInfo also makes that class's shared members, such as CurrentCulture
' and InvariantCulture, usable by their bare names.
Imports EDOKALib.Common.EDOKACommon
Imports EDOKALib.Common.EDOKACommon.DBUtil
Imports CLSNATIVO
Imports System.Globalization.CultureInfo

Partial Public Class frmDokumentbearbeitungED
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' In the Windows Forms designer pattern, this container holds non-visual components so they
    ''' can be disposed together with the form; it stays Nothing until something assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring these fields WithEvents lets methods of this class handle their events through
    ''' Handles clauses. Assigning a new instance to a field detaches those handlers from the old
    ''' object and attaches them to the new one.
    ''' </summary>
    Friend WithEvents btnWeiter As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    ''' <summary>
    ''' Each adapter follows the ADO.NET pattern with one select, insert, update and delete
    ''' SqlCommand. Fill runs the select command and loads its rows into a DataSet. Update then runs
    ''' the insert, update or delete command for each added, changed or deleted row, so those
    ''' commands' parameters must match the columns that the select command returned.
    ''' </summary>
    Friend WithEvents SqlDataAdapter1 As System.Data.SqlClient.SqlDataAdapter
    ''' <summary>
    ''' A SqlConnection only reaches the database after its ConnectionString is set. Fill opens and
    ''' closes a closed connection by itself, but leaves an already open connection open.
    ''' </summary>
    Friend WithEvents SqlConnection1 As System.Data.SqlClient.SqlConnection
    Friend WithEvents DataSet1 As System.Data.DataSet
    Friend WithEvents SqlSelectCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlInsertCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlUpdateCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlDeleteCommand1 As System.Data.SqlClient.SqlCommand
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
    ''' <summary>
    ''' Unlike DataSet1 to DataSet3, this DataSet has no adapter or command declared alongside it
    ''' among these fields.
    ''' </summary>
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
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtBemerkung As System.Windows.Forms.TextBox
    Friend WithEvents DateTimePicker3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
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
    Friend WithEvents DokWertList As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents cdokumentwerteanzeigen As System.Windows.Forms.CheckBox
    Friend WithEvents ContextMenu2 As System.Windows.Forms.ContextMenu
    Friend WithEvents MnuValueSelect As System.Windows.Forms.MenuItem
    Friend WithEvents MnuEditNotiz As System.Windows.Forms.MenuItem

#End Region


    Private w As WordLib
    ''' <summary>
    ''' Private fields start at the language defaults until assigned: Boolean fields are False,
    ''' Integer and Long fields are 0, and String, DataTable and object-typed fields are Nothing.
    ''' Any member that reads a field before it is set has to cope with these defaults.
    ''' </summary>
    Private On_Load As Boolean
    Private NewDokumentID As String
    Private CurrentProfil As Long
    Private m_dokumenttypnr As Long
    Private m_createdocument As Boolean
    Private DokumentID As String
    Private i As Integer
    Private ii As Integer
    ''' <summary>
    ''' Reading Rows or Columns of these DataTable fields while they are still Nothing raises a
    ''' NullReferenceException, so a table must be assigned first.
    ''' </summary>
    Private Notizen As DataTable
    Private Dokumentersetzen As DataTable
    Private Dokumentzuorndungen As DataTable
    Private DokumentInfoMeldungen As DataTable
    Private DokumentFunktionen As DataTable
    Private m_barcodeid As String
    Private zu_retournieren As Boolean
    Private teamzustaendig As Integer
    Private VIBeachten As Boolean
    Private txtBemerkungVerantwortlicher As String
    Private m_dokument_ist_abgeschlossen As Boolean
    Private m_dokumentinfobearbeiten As Boolean
    Private m_profilnr As Long
    Private m_profile As DataTable
    Private m_Partnernr As String
    ''' <summary>
    ''' Because these Integer fields start at 0, a field that was never assigned looks the same as
    ''' one explicitly set to 0.
    ''' </summary>
    Private savestatus As Integer
    Private firststatus As Integer
    Private saveverantwortlicher As Integer
    Private moeglichestati As DataTable
    Private funktionsliste As String
    Private selectedstatus As Integer
    Private ErsetzenMoeglich As Boolean
    ''' <summary>
    ''' This form reference is Nothing until an instance is created and assigned to it.
    ''' </summary>
    Private progress As frmProgress
    Private check_existing_address As Boolean
    Private m_zustaendiger As Integer
    Private m_verantwortlicher As Integer
    Private m_unterschriftlinks As Integer
    Private m_unterschriftrechts As Integer
    ''' <summary>
    ''' All three strings are Nothing by default, which differs from an empty string when compared
    ''' with Is Nothing.
    ''' </summary>
    Private m_fanummer1 As String
    Private m_fanummer2 As String
    Private m_fanummer3 As String
    Private m_neuedokumentid As String
    Private M_Partnerwechsel As Boolean
    Private m_Statuswechsel As Boolean
    Private m_verantwortlicherwechsel As Boolean

    Private m_avqwerte As AvaloqDokumentWerte

End Class
