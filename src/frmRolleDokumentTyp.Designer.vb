Partial Public Class frmRolleDokumentTyp
    Inherits System.Windows.Forms.Form

    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MnuGesamt As System.Windows.Forms.MenuItem
    Friend WithEvents MnuKundendossier As System.Windows.Forms.MenuItem
    Friend WithEvents MnuErstellung As System.Windows.Forms.MenuItem
    Friend WithEvents MnuHost As System.Windows.Forms.MenuItem

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.MnuGesamt = New System.Windows.Forms.MenuItem
        Me.MnuKundendossier = New System.Windows.Forms.MenuItem
        Me.MnuErstellung = New System.Windows.Forms.MenuItem
        Me.MnuHost = New System.Windows.Forms.MenuItem
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarBtnSave = New System.Windows.Forms.ToolBarButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.GrpLeft = New System.Windows.Forms.GroupBox
        Me.TBLeft = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.GrpRight = New System.Windows.Forms.GroupBox
        Me.TBRight = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.Splitter2 = New System.Windows.Forms.Splitter
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.GrpFocus = New System.Windows.Forms.GroupBox
        Me.FokusLeft = New System.Windows.Forms.RadioButton
        Me.FokusRight = New System.Windows.Forms.RadioButton
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.BtnConnect = New System.Windows.Forms.Button
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.GrpBottom = New System.Windows.Forms.GroupBox
        Me.TBBottom = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.CheckedListBox1 = New System.Windows.Forms.CheckedListBox
        Me.SqlConnection1 = New System.Data.SqlClient.SqlConnection
        Me.SqlDataAdapter1 = New System.Data.SqlClient.SqlDataAdapter
        Me.SqlSelectCommand1 = New System.Data.SqlClient.SqlCommand
        Me.SqlDataAdapter2 = New System.Data.SqlClient.SqlDataAdapter
        Me.SqlSelectCommand2 = New System.Data.SqlClient.SqlCommand
        Me.SqlDataAdapter3 = New System.Data.SqlClient.SqlDataAdapter
        Me.SqlSelectCommand3 = New System.Data.SqlClient.SqlCommand
        Me.SqlUpdateCommand3 = New System.Data.SqlClient.SqlCommand
        Me.SqlDeleteCommand3 = New System.Data.SqlClient.SqlCommand
        Me.SqlDataAdapter5 = New System.Data.SqlClient.SqlDataAdapter
        Me.SqlSelectCommand5 = New System.Data.SqlClient.SqlCommand
        Me.DataSet1 = New System.Data.DataSet
        Me.DataSet2 = New System.Data.DataSet
        Me.DataSet3 = New System.Data.DataSet
        Me.DataSet4 = New System.Data.DataSet
        Me.DataSet5 = New System.Data.DataSet
        CType(Me.TBLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TBRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TBBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSet2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSet3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSet4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSet5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.GrpLeft.SuspendLayout()
        Me.GrpRight.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GrpFocus.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.GrpBottom.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem2, Me.MenuItem3})
        Me.MenuItem1.MergeType = System.Windows.Forms.MenuMerge.MergeItems
        Me.MenuItem1.Text = "&Bearbeiten"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 0
        Me.MenuItem2.Text = "&Schliessen"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 1
        Me.MenuItem3.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Me.MenuItem3.Text = "S&peichern"
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MnuGesamt, Me.MnuKundendossier, Me.MnuErstellung, Me.MnuHost})
        '
        'MnuGesamt
        '
        Me.MnuGesamt.Index = 0
        Me.MnuGesamt.Text = "Gesamtstruktur"
        '
        'MnuKundendossier
        '
        Me.MnuKundendossier.Index = 1
        Me.MnuKundendossier.Text = "Kundendossier"
        '
        'MnuErstellung
        '
        Me.MnuErstellung.Index = 2
        Me.MnuErstellung.Text = "Erstellung"
        '
        'MnuHost
        '
        Me.MnuHost.Index = 3
        Me.MnuHost.Text = "Host-Dokumente"
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'ToolBar1
        '
        Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarBtnSave})
        Me.ToolBar1.ButtonSize = New System.Drawing.Size(80, 22)
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(800, 28)
        Me.ToolBar1.TabIndex = 0
        Me.ToolBar1.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Text = "Schliessen"
        Me.ToolBarButton1.ToolTipText = "Fenster schliessen"
        '
        'ToolBarBtnSave
        '
        Me.ToolBarBtnSave.Text = "Speichern"
        Me.ToolBarBtnSave.ToolTipText = "Änderungen speichern"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GrpRight)
        Me.Panel1.Controls.Add(Me.Splitter1)
        Me.Panel1.Controls.Add(Me.GrpLeft)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 28)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(800, 250)
        Me.Panel1.TabIndex = 1
        '
        'GrpLeft
        '
        Me.GrpLeft.Controls.Add(Me.TBLeft)
        Me.GrpLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.GrpLeft.Location = New System.Drawing.Point(0, 0)
        Me.GrpLeft.Name = "GrpLeft"
        Me.GrpLeft.Size = New System.Drawing.Size(400, 250)
        Me.GrpLeft.TabIndex = 0
        Me.GrpLeft.TabStop = False
        '
        'TBLeft
        '
        Me.TBLeft.AllowAddNew = False
        Me.TBLeft.AllowDelete = False
        Me.TBLeft.AllowUpdate = False
        Me.TBLeft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TBLeft.MultiSelect = C1.Win.C1TrueDBGrid.MultiSelectEnum.Extended
        Me.TBLeft.Name = "TBLeft"
        Me.TBLeft.TabIndex = 0
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(400, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(4, 250)
        Me.Splitter1.TabIndex = 1
        Me.Splitter1.TabStop = False
        '
        'GrpRight
        '
        Me.GrpRight.Controls.Add(Me.TBRight)
        Me.GrpRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrpRight.Location = New System.Drawing.Point(404, 0)
        Me.GrpRight.Name = "GrpRight"
        Me.GrpRight.Size = New System.Drawing.Size(396, 250)
        Me.GrpRight.TabIndex = 2
        Me.GrpRight.TabStop = False
        '
        'TBRight
        '
        Me.TBRight.AllowAddNew = False
        Me.TBRight.AllowDelete = False
        Me.TBRight.AllowUpdate = False
        Me.TBRight.ContextMenu = Me.ContextMenu1
        Me.TBRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TBRight.MultiSelect = C1.Win.C1TrueDBGrid.MultiSelectEnum.Extended
        Me.TBRight.Name = "TBRight"
        Me.TBRight.TabIndex = 0
        '
        'Splitter2
        '
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter2.Location = New System.Drawing.Point(0, 278)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(800, 4)
        Me.Splitter2.TabIndex = 2
        Me.Splitter2.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.Controls.Add(Me.Panel3)
        Me.Panel4.Controls.Add(Me.Panel2)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 282)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(800, 318)
        Me.Panel4.TabIndex = 3
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.GrpFocus)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(800, 44)
        Me.Panel2.TabIndex = 0
        '
        'GrpFocus
        '
        Me.GrpFocus.Controls.Add(Me.FokusLeft)
        Me.GrpFocus.Controls.Add(Me.FokusRight)
        Me.GrpFocus.Location = New System.Drawing.Point(300, 0)
        Me.GrpFocus.Name = "GrpFocus"
        Me.GrpFocus.Size = New System.Drawing.Size(200, 40)
        Me.GrpFocus.TabIndex = 0
        Me.GrpFocus.TabStop = False
        Me.GrpFocus.Text = "Fokus"
        '
        'FokusLeft
        '
        Me.FokusLeft.Location = New System.Drawing.Point(8, 14)
        Me.FokusLeft.Name = "FokusLeft"
        Me.FokusLeft.Size = New System.Drawing.Size(80, 20)
        Me.FokusLeft.TabIndex = 0
        Me.FokusLeft.Text = "Rolle"
        '
        'FokusRight
        '
        Me.FokusRight.Location = New System.Drawing.Point(100, 14)
        Me.FokusRight.Name = "FokusRight"
        Me.FokusRight.Size = New System.Drawing.Size(96, 20)
        Me.FokusRight.TabIndex = 1
        Me.FokusRight.Text = "Dokumenttyp"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.BtnConnect)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 44)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(800, 44)
        Me.Panel3.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(280, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Markierte Einträge verbinden:"
        '
        'BtnConnect
        '
        Me.BtnConnect.Location = New System.Drawing.Point(355, 8)
        Me.BtnConnect.Name = "BtnConnect"
        Me.BtnConnect.Size = New System.Drawing.Size(90, 24)
        Me.BtnConnect.TabIndex = 1
        Me.BtnConnect.Text = "Verbinden"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.GrpBottom)
        Me.Panel5.Controls.Add(Me.GroupBox1)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(0, 88)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(800, 230)
        Me.Panel5.TabIndex = 2
        '
        'GrpBottom
        '
        Me.GrpBottom.Controls.Add(Me.TBBottom)
        Me.GrpBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrpBottom.Location = New System.Drawing.Point(0, 0)
        Me.GrpBottom.Name = "GrpBottom"
        Me.GrpBottom.Size = New System.Drawing.Size(580, 230)
        Me.GrpBottom.TabIndex = 0
        Me.GrpBottom.TabStop = False
        '
        'TBBottom
        '
        Me.TBBottom.AllowAddNew = False
        Me.TBBottom.AllowDelete = True
        Me.TBBottom.AllowUpdate = True
        Me.TBBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TBBottom.Name = "TBBottom"
        Me.TBBottom.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CheckedListBox1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Right
        Me.GroupBox1.Location = New System.Drawing.Point(580, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(220, 230)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'CheckedListBox1
        '
        Me.CheckedListBox1.CheckOnClick = True
        Me.CheckedListBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckedListBox1.Name = "CheckedListBox1"
        Me.CheckedListBox1.TabIndex = 0
        '
        'SqlConnection1
        '
        Me.SqlConnection1.ConnectionString = ""
        '
        'SqlDataAdapter1
        '
        Me.SqlDataAdapter1.SelectCommand = Me.SqlSelectCommand1
        Me.SqlDataAdapter1.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "rolle")})
        '
        'SqlSelectCommand1
        '
        Me.SqlSelectCommand1.CommandText = "[pv_rolle_select]"
        Me.SqlSelectCommand1.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlSelectCommand1.Connection = Me.SqlConnection1
        '
        'SqlDataAdapter2
        '
        Me.SqlDataAdapter2.SelectCommand = Me.SqlSelectCommand2
        Me.SqlDataAdapter2.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "berechtigung")})
        '
        'SqlSelectCommand2
        '
        Me.SqlSelectCommand2.CommandText = "[pv_berechtigung_aktiv_select]"
        Me.SqlSelectCommand2.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlSelectCommand2.Connection = Me.SqlConnection1
        '
        'SqlDataAdapter3
        '
        Me.SqlDataAdapter3.DeleteCommand = Me.SqlDeleteCommand3
        Me.SqlDataAdapter3.SelectCommand = Me.SqlSelectCommand3
        Me.SqlDataAdapter3.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "rolle_dokumenttyp")})
        Me.SqlDataAdapter3.UpdateCommand = Me.SqlUpdateCommand3
        '
        'SqlSelectCommand3
        '
        Me.SqlSelectCommand3.CommandText = "[sp_rolle_dokumenttyp_select]"
        Me.SqlSelectCommand3.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlSelectCommand3.Connection = Me.SqlConnection1
        '
        'SqlUpdateCommand3
        '
        Me.SqlUpdateCommand3.CommandText = "[pv_rolle_dokumenttyp_update]"
        Me.SqlUpdateCommand3.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlUpdateCommand3.Connection = Me.SqlConnection1
        Me.SqlUpdateCommand3.Parameters.Add(New System.Data.SqlClient.SqlParameter("@rolle_dokumenttyp_nr", System.Data.SqlDbType.Int, 4, "rolle_dokumenttyp_nr"))
        Me.SqlUpdateCommand3.Parameters.Add(New System.Data.SqlClient.SqlParameter("@anzeigen", System.Data.SqlDbType.Bit, 1, "anzeigen"))
        Me.SqlUpdateCommand3.Parameters.Add(New System.Data.SqlClient.SqlParameter("@erstellen", System.Data.SqlDbType.Bit, 1, "erstellen"))
        Me.SqlUpdateCommand3.Parameters.Add(New System.Data.SqlClient.SqlParameter("@bearbeiten", System.Data.SqlDbType.Bit, 1, "bearbeiten"))
        Me.SqlUpdateCommand3.Parameters.Add(New System.Data.SqlClient.SqlParameter("@loeschen", System.Data.SqlDbType.Bit, 1, "loeschen"))
        Me.SqlUpdateCommand3.Parameters.Add(New System.Data.SqlClient.SqlParameter("@abschliessen", System.Data.SqlDbType.Bit, 1, "abschliessen"))
        Me.SqlUpdateCommand3.Parameters.Add(New System.Data.SqlClient.SqlParameter("@aktiv", System.Data.SqlDbType.Bit, 1, "aktiv"))
        Me.SqlUpdateCommand3.Parameters.Add(New System.Data.SqlClient.SqlParameter("@ausschluss", System.Data.SqlDbType.Bit, 1, "ausschluss"))
        Me.SqlUpdateCommand3.Parameters.Add(New System.Data.SqlClient.SqlParameter("@normal", System.Data.SqlDbType.Bit, 1, "normal"))
        Me.SqlUpdateCommand3.Parameters.Add(New System.Data.SqlClient.SqlParameter("@vertraulich_gestattet", System.Data.SqlDbType.Bit, 1, "vertraulich_gestattet"))
        Me.SqlUpdateCommand3.Parameters.Add(New System.Data.SqlClient.SqlParameter("@mitarbeiter_gestattet", System.Data.SqlDbType.Bit, 1, "mitarbeiter_gestattet"))
        Me.SqlUpdateCommand3.Parameters.Add(New System.Data.SqlClient.SqlParameter("@chiffre_gestattet", System.Data.SqlDbType.Bit, 1, "chiffre_gestattet"))
        Me.SqlUpdateCommand3.Parameters.Add(New System.Data.SqlClient.SqlParameter("@mutiert_am", System.Data.SqlDbType.DateTime, 8, "mutiert_am"))
        Me.SqlUpdateCommand3.Parameters.Add(New System.Data.SqlClient.SqlParameter("@mutierer", System.Data.SqlDbType.Int, 4, "mutierer"))
        '
        'SqlDeleteCommand3
        '
        Me.SqlDeleteCommand3.CommandText = "[pv_rolle_dokumenttyp_delete]"
        Me.SqlDeleteCommand3.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlDeleteCommand3.Connection = Me.SqlConnection1
        Me.SqlDeleteCommand3.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_rolle_dokumenttyp_nr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "rolle_dokumenttyp_nr", System.Data.DataRowVersion.Original, Nothing))
        '
        'SqlDataAdapter5
        '
        Me.SqlDataAdapter5.SelectCommand = Me.SqlSelectCommand5
        Me.SqlDataAdapter5.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "dokumenttyp")})
        '
        'SqlSelectCommand5
        '
        Me.SqlSelectCommand5.CommandText = "[sp_dokumenttyp_select]"
        Me.SqlSelectCommand5.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlSelectCommand5.Connection = Me.SqlConnection1
        '
        'DataSet1
        '
        Me.DataSet1.DataSetName = "NewDataSet"
        '
        'DataSet2
        '
        Me.DataSet2.DataSetName = "NewDataSet"
        '
        'DataSet3
        '
        Me.DataSet3.DataSetName = "NewDataSet"
        '
        'DataSet4
        '
        Me.DataSet4.DataSetName = "NewDataSet"
        '
        'DataSet5
        '
        Me.DataSet5.DataSetName = "NewDataSet"
        '
        'frmRolleDokumentTyp
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Splitter2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolBar1)
        Me.Menu = Me.MainMenu1
        Me.Name = "frmRolleDokumentTyp"
        Me.Text = "Rolle - Dokumenttyp"
        CType(Me.TBLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TBRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TBBottom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSet2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSet3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSet4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSet5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.GrpLeft.ResumeLayout(False)
        Me.GrpRight.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.GrpFocus.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.GrpBottom.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

End Class
