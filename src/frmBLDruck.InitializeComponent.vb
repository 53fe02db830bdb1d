Imports EDOKABusinessFacade
Imports EDOKALib.Common
Imports C1.Win.C1TrueDBGrid
Imports CLNative.CLNativePrint
Imports EDOKALib.Enumerations
Imports EDOKALib.DokumentBearbeitung
Imports EDOKALib.Stammdaten
Imports QUAVARELLib.Errorhandling.v1
Imports EDOKALib.Verarbeitung
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop

Partial Public Class frmBLDruck
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code"
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBLDruck))
        Dim Style1 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style()
        Dim Style2 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style()
        Dim Style3 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style()
        Dim Style4 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style()
        Dim Style5 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style()
        Dim Style6 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style()
        Dim Style7 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style()
        Dim Style8 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.btnAbbruch = New System.Windows.Forms.Button()
        Me.btnWeiter = New System.Windows.Forms.Button()
        Me.cbdokumentstatus = New System.Windows.Forms.ComboBox()
        Me.cbverantwortlich = New System.Windows.Forms.ComboBox()
        Me.SqlDataAdapter1 = New System.Data.SqlClient.SqlDataAdapter()
        Me.SqlDeleteCommand1 = New System.Data.SqlClient.SqlCommand()
        Me.SqlConnection1 = New System.Data.SqlClient.SqlConnection()
        Me.SqlInsertCommand1 = New System.Data.SqlClient.SqlCommand()
        Me.SqlSelectCommand1 = New System.Data.SqlClient.SqlCommand()
        Me.SqlUpdateCommand1 = New System.Data.SqlClient.SqlCommand()
        Me.DataSet1 = New System.Data.DataSet()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.cbgrundlage5 = New System.Windows.Forms.CheckBox()
        Me.dtgrundlage3overlay = New System.Windows.Forms.TextBox()
        Me.cbgrundlage4 = New System.Windows.Forms.CheckBox()
        Me.dtgrundlage4 = New System.Windows.Forms.DateTimePicker()
        Me.dtgrundlage3 = New System.Windows.Forms.DateTimePicker()
        Me.cbgrundlage3 = New System.Windows.Forms.CheckBox()
        Me.cbgrundlage2 = New System.Windows.Forms.CheckBox()
        Me.dtgrundlage2 = New System.Windows.Forms.DateTimePicker()
        Me.cbgrundlage1 = New System.Windows.Forms.CheckBox()
        Me.dtgrundlage1 = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cbbeilage = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtBeilage = New System.Windows.Forms.TextBox()
        Me.cbbeilage3 = New System.Windows.Forms.CheckBox()
        Me.cbbeilage2 = New System.Windows.Forms.CheckBox()
        Me.cbbeilage1 = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rbverschlossen = New System.Windows.Forms.RadioButton()
        Me.rbnichtverschlossen = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbzustellungpost = New System.Windows.Forms.RadioButton()
        Me.rbpersoenlich = New System.Windows.Forms.RadioButton()
        Me.txtbemerkung = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.cbblv = New System.Windows.Forms.ComboBox()
        Me.rbAushaendigungKube = New System.Windows.Forms.RadioButton()
        Me.rbAushaendigungBLV = New System.Windows.Forms.RadioButton()
        Me.cbkube = New System.Windows.Forms.ComboBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtAnredeZusteller = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbUnterschriftrechts = New System.Windows.Forms.ComboBox()
        Me.lblUnterschrift1 = New System.Windows.Forms.Label()
        Me.cbDel2Page = New System.Windows.Forms.CheckBox()
        Me.txtZustelladresse = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.cbteam = New System.Windows.Forms.ComboBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.drpMiatarbeiter = New C1.Win.C1TrueDBGrid.C1TrueDBDropdown()
        Me.Notizlist = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu()
        Me.MnuNeueNotiz = New System.Windows.Forms.MenuItem()
        Me.MnuEditNotiz = New System.Windows.Forms.MenuItem()
        Me.MnuDeleteNotiz = New System.Windows.Forms.MenuItem()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.cbzustaendiger = New System.Windows.Forms.ComboBox()
        Me.BtnHelp = New System.Windows.Forms.Button()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        CType(Me.drpMiatarbeiter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Notizlist, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "")
        Me.ImageList1.Images.SetKeyName(4, "")
        Me.ImageList1.Images.SetKeyName(5, "")
        Me.ImageList1.Images.SetKeyName(6, "")
        Me.ImageList1.Images.SetKeyName(7, "")
        Me.ImageList1.Images.SetKeyName(8, "")
        '
        'btnAbbruch
        '
        Me.btnAbbruch.Location = New System.Drawing.Point(8, 424)
        Me.btnAbbruch.Name = "btnAbbruch"
        Me.btnAbbruch.Size = New System.Drawing.Size(88, 23)
        Me.btnAbbruch.TabIndex = 3
        Me.btnAbbruch.Text = "Abbruch"
        '
        'btnWeiter
        '
        Me.btnWeiter.Location = New System.Drawing.Point(600, 424)
        Me.btnWeiter.Name = "btnWeiter"
        Me.btnWeiter.Size = New System.Drawing.Size(128, 23)
        Me.btnWeiter.TabIndex = 4
        Me.btnWeiter.Text = "Weiter >>"
        '
        'cbdokumentstatus
        '
        Me.cbdokumentstatus.Location = New System.Drawing.Point(104, 424)
        Me.cbdokumentstatus.Name = "cbdokumentstatus"
        Me.cbdokumentstatus.Size = New System.Drawing.Size(112, 21)
        Me.cbdokumentstatus.TabIndex = 5
        Me.cbdokumentstatus.Text = "cbdokumentstatus"
        Me.cbdokumentstatus.Visible = False
        '
        'cbverantwortlich
        '
        Me.cbverantwortlich.Location = New System.Drawing.Point(224, 424)
        Me.cbverantwortlich.Name = "cbverantwortlich"
        Me.cbverantwortlich.Size = New System.Drawing.Size(168, 21)
        Me.cbverantwortlich.TabIndex = 7
        Me.cbverantwortlich.Text = "cbverantwortlich"
        Me.cbverantwortlich.Visible = False
        '
        'SqlDataAdapter1
        '
        Me.SqlDataAdapter1.DeleteCommand = Me.SqlDeleteCommand1
        Me.SqlDataAdapter1.InsertCommand = Me.SqlInsertCommand1
        Me.SqlDataAdapter1.SelectCommand = Me.SqlSelectCommand1
        Me.SqlDataAdapter1.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "SP_Dokumentbearbeitung_Dokumentwerte", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("bezeichnung", "bezeichnung"), New System.Data.Common.DataColumnMapping("vorlagenfeldnr", "vorlagenfeldnr"), New System.Data.Common.DataColumnMapping("vorlagenfeldregelnr", "vorlagenfeldregelnr"), New System.Data.Common.DataColumnMapping("feldtyp", "feldtyp"), New System.Data.Common.DataColumnMapping("datenherkunft", "datenherkunft"), New System.Data.Common.DataColumnMapping("Feldwert", "Feldwert")})})
        Me.SqlDataAdapter1.UpdateCommand = Me.SqlUpdateCommand1
        '
        'SqlDeleteCommand1
        '
        Me.SqlDeleteCommand1.CommandText = "[NewDeleteCommand]"
        Me.SqlDeleteCommand1.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlDeleteCommand1.Connection = Me.SqlConnection1
        Me.SqlDeleteCommand1.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@RETURN_VALUE", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@Original_funktionsgruppenr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Original, Nothing), New System.Data.SqlClient.SqlParameter("@Original_aktiv", System.Data.SqlDbType.Bit, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Original, Nothing), New System.Data.SqlClient.SqlParameter("@Original_beschreibung", System.Data.SqlDbType.VarChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Original, Nothing), New System.Data.SqlClient.SqlParameter("@Original_bezeichnung", System.Data.SqlDbType.VarChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Original, Nothing), New System.Data.SqlClient.SqlParameter("@Original_erstellt_am", System.Data.SqlDbType.DateTime, 8, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Original, Nothing), New System.Data.SqlClient.SqlParameter("@Original_mandantnr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Original, Nothing), New System.Data.SqlClient.SqlParameter("@Original_mutierer", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Original, Nothing), New System.Data.SqlClient.SqlParameter("@Original_mutiert_am", System.Data.SqlDbType.DateTime, 8, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Original, Nothing)})
        '
        'SqlConnection1
        '
        Me.SqlConnection1.ConnectionString = "data source=server01.example;initial catalog=edoka;persist security info=False;user id=sa;work" & _
            "station id=SERVER01;packet size=4096"
        Me.SqlConnection1.FireInfoMessageEventOnUserErrors = False
        '
        'SqlInsertCommand1
        '
        Me.SqlInsertCommand1.CommandText = "[NewInsertCommand]"
        Me.SqlInsertCommand1.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlInsertCommand1.Connection = Me.SqlConnection1
        Me.SqlInsertCommand1.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@RETURN_VALUE", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@funktionsgruppenr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@bezeichnung", System.Data.SqlDbType.VarChar, 50, "bezeichnung"), New System.Data.SqlClient.SqlParameter("@beschreibung", System.Data.SqlDbType.VarChar, 50), New System.Data.SqlClient.SqlParameter("@mandantnr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@aktiv", System.Data.SqlDbType.Bit, 1), New System.Data.SqlClient.SqlParameter("@erstellt_am", System.Data.SqlDbType.DateTime, 8), New System.Data.SqlClient.SqlParameter("@mutiert_am", System.Data.SqlDbType.DateTime, 8), New System.Data.SqlClient.SqlParameter("@mutierer", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing)})
        '
        'SqlSelectCommand1
        '
        Me.SqlSelectCommand1.CommandText = "[SP_Dokumentbearbeitung_Dokumentwerte]"
        Me.SqlSelectCommand1.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlSelectCommand1.Connection = Me.SqlConnection1
        Me.SqlSelectCommand1.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@RETURN_VALUE", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@Dokumentid", System.Data.SqlDbType.VarChar, 20), New System.Data.SqlClient.SqlParameter("@Dokumenttypnr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@CreateNew", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing)})
        '
        'SqlUpdateCommand1
        '
        Me.SqlUpdateCommand1.CommandText = "[NewUpdateCommand]"
        Me.SqlUpdateCommand1.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlUpdateCommand1.Connection = Me.SqlConnection1
        Me.SqlUpdateCommand1.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@RETURN_VALUE", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@funktionsgruppenr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@bezeichnung", System.Data.SqlDbType.VarChar, 50, "bezeichnung"), New System.Data.SqlClient.SqlParameter("@beschreibung", System.Data.SqlDbType.VarChar, 50), New System.Data.SqlClient.SqlParameter("@Param1", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@aktiv", System.Data.SqlDbType.Bit, 1), New System.Data.SqlClient.SqlParameter("@erstellt_am", System.Data.SqlDbType.DateTime, 8), New System.Data.SqlClient.SqlParameter("@mutiert_am", System.Data.SqlDbType.DateTime, 8), New System.Data.SqlClient.SqlParameter("@mutierer", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@Original_funktionsgruppenr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@Original_aktiv", System.Data.SqlDbType.Bit, 1), New System.Data.SqlClient.SqlParameter("@Original_beschreibung", System.Data.SqlDbType.VarChar, 50), New System.Data.SqlClient.SqlParameter("@Original_bezeichnung", System.Data.SqlDbType.VarChar, 50), New System.Data.SqlClient.SqlParameter("@Original_erstellt_am", System.Data.SqlDbType.DateTime, 8), New System.Data.SqlClient.SqlParameter("@Original_mandantnr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@Original_mutierer", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@Original_mutiert_am", System.Data.SqlDbType.DateTime, 8)})
        '
        'DataSet1
        '
        Me.DataSet1.DataSetName = "NewDataSet"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(152, 24)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(112, 20)
        Me.DateTimePicker1.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 23)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Dokumentdatum"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cbgrundlage5)
        Me.GroupBox4.Controls.Add(Me.dtgrundlage3overlay)
        Me.GroupBox4.Controls.Add(Me.cbgrundlage4)
        Me.GroupBox4.Controls.Add(Me.dtgrundlage4)
        Me.GroupBox4.Controls.Add(Me.dtgrundlage3)
        Me.GroupBox4.Controls.Add(Me.cbgrundlage3)
        Me.GroupBox4.Controls.Add(Me.cbgrundlage2)
        Me.GroupBox4.Controls.Add(Me.dtgrundlage2)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(352, 121)
        Me.GroupBox4.TabIndex = 29
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Grundlage"
        '
        'cbgrundlage5
        '
        Me.cbgrundlage5.Location = New System.Drawing.Point(16, 89)
        Me.cbgrundlage5.Name = "cbgrundlage5"
        Me.cbgrundlage5.Size = New System.Drawing.Size(192, 24)
        Me.cbgrundlage5.TabIndex = 12
        Me.cbgrundlage5.Text = "Nicht abgeholte Korrespondenz"
        '
        'dtgrundlage3overlay
        '
        Me.dtgrundlage3overlay.Enabled = False
        Me.dtgrundlage3overlay.Location = New System.Drawing.Point(248, 64)
        Me.dtgrundlage3overlay.Name = "dtgrundlage3overlay"
        Me.dtgrundlage3overlay.Size = New System.Drawing.Size(80, 20)
        Me.dtgrundlage3overlay.TabIndex = 11
        Me.dtgrundlage3overlay.Visible = False
        '
        'cbgrundlage4
        '
        Me.cbgrundlage4.Location = New System.Drawing.Point(16, 40)
        Me.cbgrundlage4.Name = "cbgrundlage4"
        Me.cbgrundlage4.Size = New System.Drawing.Size(208, 24)
        Me.cbgrundlage4.TabIndex = 10
        Me.cbgrundlage4.Text = "Einmalig telefonischer Auftrag vom"
        '
        'dtgrundlage4
        '
        Me.dtgrundlage4.Enabled = False
        Me.dtgrundlage4.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtgrundlage4.Location = New System.Drawing.Point(248, 40)
        Me.dtgrundlage4.Name = "dtgrundlage4"
        Me.dtgrundlage4.Size = New System.Drawing.Size(96, 20)
        Me.dtgrundlage4.TabIndex = 9
        '
        'dtgrundlage3
        '
        Me.dtgrundlage3.Enabled = False
        Me.dtgrundlage3.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtgrundlage3.Location = New System.Drawing.Point(248, 64)
        Me.dtgrundlage3.Name = "dtgrundlage3"
        Me.dtgrundlage3.Size = New System.Drawing.Size(96, 20)
        Me.dtgrundlage3.TabIndex = 5
        '
        'cbgrundlage3
        '
        Me.cbgrundlage3.Location = New System.Drawing.Point(16, 64)
        Me.cbgrundlage3.Name = "cbgrundlage3"
        Me.cbgrundlage3.Size = New System.Drawing.Size(232, 24)
        Me.cbgrundlage3.TabIndex = 8
        Me.cbgrundlage3.Text = "Periodische Zustellung gem. Auftrag vom"
        '
        'cbgrundlage2
        '
        Me.cbgrundlage2.Location = New System.Drawing.Point(16, 16)
        Me.cbgrundlage2.Name = "cbgrundlage2"
        Me.cbgrundlage2.Size = New System.Drawing.Size(192, 24)
        Me.cbgrundlage2.TabIndex = 7
        Me.cbgrundlage2.Text = "Einmalig schriftlicher Auftrag vom"
        '
        'dtgrundlage2
        '
        Me.dtgrundlage2.Enabled = False
        Me.dtgrundlage2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtgrundlage2.Location = New System.Drawing.Point(248, 16)
        Me.dtgrundlage2.Name = "dtgrundlage2"
        Me.dtgrundlage2.Size = New System.Drawing.Size(96, 20)
        Me.dtgrundlage2.TabIndex = 4
        '
        'cbgrundlage1
        '
        Me.cbgrundlage1.Location = New System.Drawing.Point(168, 424)
        Me.cbgrundlage1.Name = "cbgrundlage1"
        Me.cbgrundlage1.Size = New System.Drawing.Size(192, 24)
        Me.cbgrundlage1.TabIndex = 6
        Me.cbgrundlage1.Text = "Banklagernd-Erklärung vom"
        Me.cbgrundlage1.Visible = False
        '
        'dtgrundlage1
        '
        Me.dtgrundlage1.Enabled = False
        Me.dtgrundlage1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtgrundlage1.Location = New System.Drawing.Point(376, 424)
        Me.dtgrundlage1.Name = "dtgrundlage1"
        Me.dtgrundlage1.Size = New System.Drawing.Size(96, 20)
        Me.dtgrundlage1.TabIndex = 3
        Me.dtgrundlage1.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cbbeilage)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.txtBeilage)
        Me.GroupBox3.Controls.Add(Me.cbbeilage3)
        Me.GroupBox3.Controls.Add(Me.cbbeilage2)
        Me.GroupBox3.Controls.Add(Me.cbbeilage1)
        Me.GroupBox3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox3.Location = New System.Drawing.Point(368, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(352, 121)
        Me.GroupBox3.TabIndex = 28
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Beilage zur Quittung"
        '
        'cbbeilage
        '
        Me.cbbeilage.Location = New System.Drawing.Point(104, 84)
        Me.cbbeilage.Name = "cbbeilage"
        Me.cbbeilage.Size = New System.Drawing.Size(242, 21)
        Me.cbbeilage.TabIndex = 13
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(13, 89)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(87, 16)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Beilage erstellen"
        '
        'txtBeilage
        '
        Me.txtBeilage.Enabled = False
        Me.txtBeilage.Location = New System.Drawing.Point(16, 56)
        Me.txtBeilage.Name = "txtBeilage"
        Me.txtBeilage.Size = New System.Drawing.Size(328, 20)
        Me.txtBeilage.TabIndex = 3
        '
        'cbbeilage3
        '
        Me.cbbeilage3.Location = New System.Drawing.Point(16, 32)
        Me.cbbeilage3.Name = "cbbeilage3"
        Me.cbbeilage3.Size = New System.Drawing.Size(104, 24)
        Me.cbbeilage3.TabIndex = 2
        Me.cbbeilage3.Text = "Andere"
        '
        'cbbeilage2
        '
        Me.cbbeilage2.Location = New System.Drawing.Point(16, 16)
        Me.cbbeilage2.Name = "cbbeilage2"
        Me.cbbeilage2.Size = New System.Drawing.Size(136, 16)
        Me.cbbeilage2.TabIndex = 1
        Me.cbbeilage2.Text = "Kopie des Auftrages"
        '
        'cbbeilage1
        '
        Me.cbbeilage1.Location = New System.Drawing.Point(296, 16)
        Me.cbbeilage1.Name = "cbbeilage1"
        Me.cbbeilage1.Size = New System.Drawing.Size(48, 16)
        Me.cbbeilage1.TabIndex = 0
        Me.cbbeilage1.Text = "Einschreiben-Beleg"
        Me.cbbeilage1.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rbverschlossen)
        Me.GroupBox2.Controls.Add(Me.rbnichtverschlossen)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox2.Location = New System.Drawing.Point(8, 311)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(352, 64)
        Me.GroupBox2.TabIndex = 27
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Form der Aushändigung"
        '
        'rbverschlossen
        '
        Me.rbverschlossen.Checked = True
        Me.rbverschlossen.Location = New System.Drawing.Point(16, 32)
        Me.rbverschlossen.Name = "rbverschlossen"
        Me.rbverschlossen.Size = New System.Drawing.Size(200, 24)
        Me.rbverschlossen.TabIndex = 11
        Me.rbverschlossen.TabStop = True
        Me.rbverschlossen.Text = "In verschlossenem Umschlag"
        '
        'rbnichtverschlossen
        '
        Me.rbnichtverschlossen.Location = New System.Drawing.Point(16, 16)
        Me.rbnichtverschlossen.Name = "rbnichtverschlossen"
        Me.rbnichtverschlossen.Size = New System.Drawing.Size(184, 24)
        Me.rbnichtverschlossen.TabIndex = 12
        Me.rbnichtverschlossen.Text = "Nicht verschlossen"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbzustellungpost)
        Me.GroupBox1.Controls.Add(Me.rbpersoenlich)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 239)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(352, 64)
        Me.GroupBox1.TabIndex = 26
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Art der Aushändigung"
        '
        'rbzustellungpost
        '
        Me.rbzustellungpost.Location = New System.Drawing.Point(16, 37)
        Me.rbzustellungpost.Name = "rbzustellungpost"
        Me.rbzustellungpost.Size = New System.Drawing.Size(120, 16)
        Me.rbzustellungpost.TabIndex = 9
        Me.rbzustellungpost.Text = "Zustellung per Post"
        '
        'rbpersoenlich
        '
        Me.rbpersoenlich.Location = New System.Drawing.Point(16, 16)
        Me.rbpersoenlich.Name = "rbpersoenlich"
        Me.rbpersoenlich.Size = New System.Drawing.Size(104, 24)
        Me.rbpersoenlich.TabIndex = 8
        Me.rbpersoenlich.Text = "Persönlich"
        '
        'txtbemerkung
        '
        Me.txtbemerkung.Location = New System.Drawing.Point(8, 16)
        Me.txtbemerkung.Multiline = True
        Me.txtbemerkung.Name = "txtbemerkung"
        Me.txtbemerkung.Size = New System.Drawing.Size(256, 256)
        Me.txtbemerkung.TabIndex = 25
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.cbblv)
        Me.GroupBox5.Controls.Add(Me.rbAushaendigungKube)
        Me.GroupBox5.Controls.Add(Me.rbAushaendigungBLV)
        Me.GroupBox5.Controls.Add(Me.cbkube)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 135)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(352, 96)
        Me.GroupBox5.TabIndex = 30
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Aushändigung durch"
        '
        'cbblv
        '
        Me.cbblv.Location = New System.Drawing.Point(136, 30)
        Me.cbblv.Name = "cbblv"
        Me.cbblv.Size = New System.Drawing.Size(208, 21)
        Me.cbblv.TabIndex = 12
        '
        'rbAushaendigungKube
        '
        Me.rbAushaendigungKube.Location = New System.Drawing.Point(16, 64)
        Me.rbAushaendigungKube.Name = "rbAushaendigungKube"
        Me.rbAushaendigungKube.Size = New System.Drawing.Size(112, 24)
        Me.rbAushaendigungKube.TabIndex = 11
        Me.rbAushaendigungKube.Text = "Kundenberater"
        Me.rbAushaendigungKube.Visible = False
        '
        'rbAushaendigungBLV
        '
        Me.rbAushaendigungBLV.Location = New System.Drawing.Point(16, 24)
        Me.rbAushaendigungBLV.Name = "rbAushaendigungBLV"
        Me.rbAushaendigungBLV.Size = New System.Drawing.Size(104, 32)
        Me.rbAushaendigungBLV.TabIndex = 10
        Me.rbAushaendigungBLV.Text = "Banklagernd-Verantwortlicher"
        '
        'cbkube
        '
        Me.cbkube.Location = New System.Drawing.Point(136, 64)
        Me.cbkube.Name = "cbkube"
        Me.cbkube.Size = New System.Drawing.Size(208, 21)
        Me.cbkube.TabIndex = 9
        Me.cbkube.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(0, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(736, 410)
        Me.TabControl1.TabIndex = 32
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox10)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.GroupBox5)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(728, 384)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Einstellungen Aushändigungsquittung"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Label4)
        Me.GroupBox10.Controls.Add(Me.txtAnredeZusteller)
        Me.GroupBox10.Controls.Add(Me.Label2)
        Me.GroupBox10.Controls.Add(Me.Label1)
        Me.GroupBox10.Controls.Add(Me.cbUnterschriftrechts)
        Me.GroupBox10.Controls.Add(Me.lblUnterschrift1)
        Me.GroupBox10.Controls.Add(Me.cbDel2Page)
        Me.GroupBox10.Controls.Add(Me.txtZustelladresse)
        Me.GroupBox10.Controls.Add(Me.Label13)
        Me.GroupBox10.Controls.Add(Me.Button2)
        Me.GroupBox10.Location = New System.Drawing.Point(368, 137)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(352, 236)
        Me.GroupBox10.TabIndex = 35
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Kunden-Kopie"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 32)
        Me.Label4.TabIndex = 37
        Me.Label4.Text = "Kopie für den Kunden drucken"
        '
        'txtAnredeZusteller
        '
        Me.txtAnredeZusteller.Location = New System.Drawing.Point(104, 209)
        Me.txtAnredeZusteller.Name = "txtAnredeZusteller"
        Me.txtAnredeZusteller.Size = New System.Drawing.Size(240, 20)
        Me.txtAnredeZusteller.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 222)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 16)
        Me.Label2.TabIndex = 36
        Me.Label2.Text = "(z.B.: Herr Muster)"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 16)
        Me.Label1.TabIndex = 35
        Me.Label1.Text = "Zustelladresse"
        '
        'cbUnterschriftrechts
        '
        Me.cbUnterschriftrechts.Location = New System.Drawing.Point(104, 105)
        Me.cbUnterschriftrechts.Name = "cbUnterschriftrechts"
        Me.cbUnterschriftrechts.Size = New System.Drawing.Size(240, 21)
        Me.cbUnterschriftrechts.TabIndex = 33
        Me.cbUnterschriftrechts.Visible = False
        '
        'lblUnterschrift1
        '
        Me.lblUnterschrift1.Location = New System.Drawing.Point(8, 105)
        Me.lblUnterschrift1.Name = "lblUnterschrift1"
        Me.lblUnterschrift1.Size = New System.Drawing.Size(96, 16)
        Me.lblUnterschrift1.TabIndex = 34
        Me.lblUnterschrift1.Text = "Unterschrift rechts"
        Me.lblUnterschrift1.Visible = False
        '
        'cbDel2Page
        '
        Me.cbDel2Page.Location = New System.Drawing.Point(104, 24)
        Me.cbDel2Page.Name = "cbDel2Page"
        Me.cbDel2Page.Size = New System.Drawing.Size(168, 24)
        Me.cbDel2Page.TabIndex = 32
        '
        'txtZustelladresse
        '
        Me.txtZustelladresse.Location = New System.Drawing.Point(104, 57)
        Me.txtZustelladresse.Multiline = True
        Me.txtZustelladresse.Name = "txtZustelladresse"
        Me.txtZustelladresse.Size = New System.Drawing.Size(240, 144)
        Me.txtZustelladresse.TabIndex = 0
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(8, 206)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(96, 16)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "Anrede"
        '
        'Button2
        '
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(8, 73)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(24, 23)
        Me.Button2.TabIndex = 2
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox7)
        Me.TabPage2.Controls.Add(Me.GroupBox9)
        Me.TabPage2.Controls.Add(Me.GroupBox8)
        Me.TabPage2.Controls.Add(Me.GroupBox6)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(728, 384)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Dokument-Angaben"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.cbteam)
        Me.GroupBox7.Location = New System.Drawing.Point(288, 8)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(432, 56)
        Me.GroupBox7.TabIndex = 9
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Teamzuordnung"
        '
        'cbteam
        '
        Me.cbteam.Location = New System.Drawing.Point(8, 24)
        Me.cbteam.Name = "cbteam"
        Me.cbteam.Size = New System.Drawing.Size(248, 21)
        Me.cbteam.TabIndex = 10
        Me.cbteam.Text = "cbteam"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.drpMiatarbeiter)
        Me.GroupBox9.Controls.Add(Me.Notizlist)
        Me.GroupBox9.Location = New System.Drawing.Point(288, 72)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(432, 280)
        Me.GroupBox9.TabIndex = 8
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Notizen"
        '
        'drpMiatarbeiter
        '
        Me.drpMiatarbeiter.AllowColMove = True
        Me.drpMiatarbeiter.AllowColSelect = True
        Me.drpMiatarbeiter.AllowRowSizing = C1.Win.C1TrueDBGrid.RowSizingEnum.IndividualRows
        Me.drpMiatarbeiter.AlternatingRows = True
        Me.drpMiatarbeiter.CaptionStyle = Style1
        Me.drpMiatarbeiter.ColumnCaptionHeight = 17
        Me.drpMiatarbeiter.ColumnFooterHeight = 17
        Me.drpMiatarbeiter.EvenRowStyle = Style2
        Me.drpMiatarbeiter.FetchRowStyles = False
        Me.drpMiatarbeiter.FooterStyle = Style3
        Me.drpMiatarbeiter.HeadingStyle = Style4
        Me.drpMiatarbeiter.HighLightRowStyle = Style5
        Me.drpMiatarbeiter.Images.Add(CType(resources.GetObject("drpMiatarbeiter.Images"), System.Drawing.Image))
        Me.drpMiatarbeiter.Location = New System.Drawing.Point(196, 80)
        Me.drpMiatarbeiter.Name = "drpMiatarbeiter"
        Me.drpMiatarbeiter.OddRowStyle = Style6
        Me.drpMiatarbeiter.RecordSelectorStyle = Style7
        Me.drpMiatarbeiter.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.drpMiatarbeiter.RowDivider.Style = C1.Win.C1TrueDBGrid.LineStyleEnum.[Single]
        Me.drpMiatarbeiter.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.drpMiatarbeiter.ScrollTips = False
        Me.drpMiatarbeiter.Size = New System.Drawing.Size(40, 80)
        Me.drpMiatarbeiter.Style = Style8
        Me.drpMiatarbeiter.TabIndex = 4
        Me.drpMiatarbeiter.Text = "C1TrueDBDropdown1"
        Me.drpMiatarbeiter.Visible = False
        Me.drpMiatarbeiter.PropBag = resources.GetString("drpMiatarbeiter.PropBag")
        '
        'Notizlist
        '
        Me.Notizlist.AlternatingRows = True
        Me.Notizlist.ContextMenu = Me.ContextMenu1
        Me.Notizlist.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Notizlist.GroupByCaption = "Drag a column header here to group by that column"
        Me.Notizlist.Images.Add(CType(resources.GetObject("Notizlist.Images"), System.Drawing.Image))
        Me.Notizlist.Location = New System.Drawing.Point(3, 16)
        Me.Notizlist.Name = "Notizlist"
        Me.Notizlist.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.Notizlist.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.Notizlist.PreviewInfo.ZoomFactor = 75
        Me.Notizlist.PrintInfo.PageSettings = CType(resources.GetObject("Notizlist.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.Notizlist.Size = New System.Drawing.Size(426, 261)
        Me.Notizlist.TabIndex = 1
        Me.Notizlist.Text = "C1TrueDBGrid1"
        Me.Notizlist.PropBag = resources.GetString("Notizlist.PropBag")
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MnuNeueNotiz, Me.MnuEditNotiz, Me.MnuDeleteNotiz})
        '
        'MnuNeueNotiz
        '
        Me.MnuNeueNotiz.Index = 0
        Me.MnuNeueNotiz.Text = "&Neue Notiz"
        '
        'MnuEditNotiz
        '
        Me.MnuEditNotiz.Index = 1
        Me.MnuEditNotiz.Text = "&Notiz bearbeiten"
        '
        'MnuDeleteNotiz
        '
        Me.MnuDeleteNotiz.Index = 2
        Me.MnuDeleteNotiz.Text = "Notiz &löschen"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label3)
        Me.GroupBox8.Controls.Add(Me.DateTimePicker1)
        Me.GroupBox8.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(272, 56)
        Me.GroupBox8.TabIndex = 7
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Datumsangaben"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.txtbemerkung)
        Me.GroupBox6.Location = New System.Drawing.Point(8, 72)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(272, 280)
        Me.GroupBox6.TabIndex = 31
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Bemerkungen"
        '
        'cbzustaendiger
        '
        Me.cbzustaendiger.Location = New System.Drawing.Point(400, 424)
        Me.cbzustaendiger.Name = "cbzustaendiger"
        Me.cbzustaendiger.Size = New System.Drawing.Size(192, 21)
        Me.cbzustaendiger.TabIndex = 33
        Me.cbzustaendiger.Text = "cbzustaendiger"
        Me.cbzustaendiger.Visible = False
        '
        'BtnHelp
        '
        Me.BtnHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnHelp.Image = CType(resources.GetObject("BtnHelp.Image"), System.Drawing.Image)
        Me.BtnHelp.Location = New System.Drawing.Point(711, 1)
        Me.BtnHelp.Name = "BtnHelp"
        Me.BtnHelp.Size = New System.Drawing.Size(24, 23)
        Me.BtnHelp.TabIndex = 69
        '
        'frmBLDruck
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(738, 454)
        Me.Controls.Add(Me.BtnHelp)
        Me.Controls.Add(Me.cbzustaendiger)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cbverantwortlich)
        Me.Controls.Add(Me.btnWeiter)
        Me.Controls.Add(Me.btnAbbruch)
        Me.Controls.Add(Me.cbdokumentstatus)
        Me.Controls.Add(Me.cbgrundlage1)
        Me.Controls.Add(Me.dtgrundlage1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmBLDruck"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Druck BL-Dossier: "
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        CType(Me.drpMiatarbeiter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Notizlist, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region

End Class
