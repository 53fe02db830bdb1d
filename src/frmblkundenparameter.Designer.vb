Partial Class frmblkundenparameter
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich
    'Sie kann mit dem Windows Form-Designer modifiziert werden.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents btnexit As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnsave As System.Windows.Forms.ToolBarButton
    Friend WithEvents lblPartner As System.Windows.Forms.Label
    Friend WithEvents txtPartner As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dtblerklaerung As System.Windows.Forms.DateTimePicker
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MnuAdd As System.Windows.Forms.MenuItem
    Friend WithEvents MnuDel As System.Windows.Forms.MenuItem
    Friend WithEvents MnuUpd As System.Windows.Forms.MenuItem
    Friend WithEvents cbblerklaerung As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbPeriodizitaet As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbPeridiozitaetDetail As System.Windows.Forms.ComboBox
    Friend WithEvents cbhatPeriodischeAuslieferung As System.Windows.Forms.CheckBox
    Friend WithEvents dterstmalsam As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtgueltigbis As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dtperiodischeAuslieferung As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnHelp As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblNaechteAusfuehrung As System.Windows.Forms.Label
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich
    'Sie kann mit dem Windows Form-Designer modifiziert werden.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmblkundenparameter))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.btnexit = New System.Windows.Forms.ToolBarButton
        Me.btnsave = New System.Windows.Forms.ToolBarButton
        Me.lblPartner = New System.Windows.Forms.Label
        Me.txtPartner = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cbblerklaerung = New System.Windows.Forms.CheckBox
        Me.dtblerklaerung = New System.Windows.Forms.DateTimePicker
        Me.Label5 = New System.Windows.Forms.Label
        Me.dtperiodischeAuslieferung = New System.Windows.Forms.DateTimePicker
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lblNaechteAusfuehrung = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.dterstmalsam = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.cbPeridiozitaetDetail = New System.Windows.Forms.ComboBox
        Me.cbPeriodizitaet = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.dtgueltigbis = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.cbhatPeriodischeAuslieferung = New System.Windows.Forms.CheckBox
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.MnuAdd = New System.Windows.Forms.MenuItem
        Me.MnuDel = New System.Windows.Forms.MenuItem
        Me.MnuUpd = New System.Windows.Forms.MenuItem
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.BtnHelp = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'ToolBar1
        '
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.btnexit, Me.btnsave})
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(448, 25)
        Me.ToolBar1.TabIndex = 0
        '
        'btnexit
        '
        Me.btnexit.ImageIndex = 0
        '
        'btnsave
        '
        Me.btnsave.ImageIndex = 1
        '
        'lblPartner
        '
        Me.lblPartner.Location = New System.Drawing.Point(8, 40)
        Me.lblPartner.Name = "lblPartner"
        Me.lblPartner.Size = New System.Drawing.Size(56, 23)
        Me.lblPartner.TabIndex = 1
        Me.lblPartner.Text = "Partner:"
        '
        'txtPartner
        '
        Me.txtPartner.BackColor = System.Drawing.Color.White
        Me.txtPartner.Location = New System.Drawing.Point(64, 40)
        Me.txtPartner.Name = "txtPartner"
        Me.txtPartner.ReadOnly = True
        Me.txtPartner.Size = New System.Drawing.Size(376, 20)
        Me.txtPartner.TabIndex = 2
        Me.txtPartner.Text = ""
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.cbblerklaerung, Me.dtblerklaerung})
        Me.GroupBox1.Location = New System.Drawing.Point(8, 256)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(432, 64)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Banklagernd-Erklärung"
        Me.GroupBox1.Visible = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(224, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Vertragsdatum"
        '
        'cbblerklaerung
        '
        Me.cbblerklaerung.Location = New System.Drawing.Point(16, 22)
        Me.cbblerklaerung.Name = "cbblerklaerung"
        Me.cbblerklaerung.Size = New System.Drawing.Size(192, 24)
        Me.cbblerklaerung.TabIndex = 2
        Me.cbblerklaerung.Text = "Der Kunde hat eine BL-Erklärung"
        '
        'dtblerklaerung
        '
        Me.dtblerklaerung.Enabled = False
        Me.dtblerklaerung.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtblerklaerung.Location = New System.Drawing.Point(320, 24)
        Me.dtblerklaerung.Name = "dtblerklaerung"
        Me.dtblerklaerung.Size = New System.Drawing.Size(96, 20)
        Me.dtblerklaerung.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(243, 30)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 16)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Auftragsdatum"
        '
        'dtperiodischeAuslieferung
        '
        Me.dtperiodischeAuslieferung.Enabled = False
        Me.dtperiodischeAuslieferung.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtperiodischeAuslieferung.Location = New System.Drawing.Point(328, 28)
        Me.dtperiodischeAuslieferung.Name = "dtperiodischeAuslieferung"
        Me.dtperiodischeAuslieferung.Size = New System.Drawing.Size(96, 20)
        Me.dtperiodischeAuslieferung.TabIndex = 5
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblNaechteAusfuehrung, Me.Label6, Me.dterstmalsam, Me.Label4, Me.cbPeridiozitaetDetail, Me.cbPeriodizitaet, Me.Label3, Me.dtgueltigbis, Me.Label2})
        Me.GroupBox3.Enabled = False
        Me.GroupBox3.Location = New System.Drawing.Point(8, 144)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(432, 104)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Regelungen"
        '
        'lblNaechteAusfuehrung
        '
        Me.lblNaechteAusfuehrung.Location = New System.Drawing.Point(328, 24)
        Me.lblNaechteAusfuehrung.Name = "lblNaechteAusfuehrung"
        Me.lblNaechteAusfuehrung.Size = New System.Drawing.Size(88, 16)
        Me.lblNaechteAusfuehrung.TabIndex = 21
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(216, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 16)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "Nächste Ausführung:"
        '
        'dterstmalsam
        '
        Me.dterstmalsam.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dterstmalsam.Location = New System.Drawing.Point(128, 24)
        Me.dterstmalsam.Name = "dterstmalsam"
        Me.dterstmalsam.Size = New System.Drawing.Size(80, 20)
        Me.dterstmalsam.TabIndex = 19
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 24)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "erstmals am:"
        '
        'cbPeridiozitaetDetail
        '
        Me.cbPeridiozitaetDetail.Enabled = False
        Me.cbPeridiozitaetDetail.Items.AddRange(New Object() {"Immer am gewählten Datum", "Immer am letzten Tag des Zeitraumes"})
        Me.cbPeridiozitaetDetail.Location = New System.Drawing.Point(216, 48)
        Me.cbPeridiozitaetDetail.Name = "cbPeridiozitaetDetail"
        Me.cbPeridiozitaetDetail.Size = New System.Drawing.Size(192, 21)
        Me.cbPeridiozitaetDetail.TabIndex = 17
        '
        'cbPeriodizitaet
        '
        Me.cbPeriodizitaet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbPeriodizitaet.Location = New System.Drawing.Point(128, 48)
        Me.cbPeriodizitaet.Name = "cbPeriodizitaet"
        Me.cbPeriodizitaet.Size = New System.Drawing.Size(80, 21)
        Me.cbPeriodizitaet.TabIndex = 16
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 24)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Periodizität"
        '
        'dtgueltigbis
        '
        Me.dtgueltigbis.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtgueltigbis.Location = New System.Drawing.Point(128, 72)
        Me.dtgueltigbis.Name = "dtgueltigbis"
        Me.dtgueltigbis.Size = New System.Drawing.Size(80, 20)
        Me.dtgueltigbis.TabIndex = 14
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 24)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Regelung gültig bis"
        '
        'cbhatPeriodischeAuslieferung
        '
        Me.cbhatPeriodischeAuslieferung.Location = New System.Drawing.Point(8, 24)
        Me.cbhatPeriodischeAuslieferung.Name = "cbhatPeriodischeAuslieferung"
        Me.cbhatPeriodischeAuslieferung.Size = New System.Drawing.Size(240, 24)
        Me.cbhatPeriodischeAuslieferung.TabIndex = 3
        Me.cbhatPeriodischeAuslieferung.Text = "Kunde hat eine periodische Aushändigung"
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MnuAdd, Me.MnuDel, Me.MnuUpd})
        '
        'MnuAdd
        '
        Me.MnuAdd.Index = 0
        Me.MnuAdd.Text = "&Periodische Auslieferung hinzufügen"
        '
        'MnuDel
        '
        Me.MnuDel.Index = 1
        Me.MnuDel.Text = "Periodische Auslieferung &löschen"
        '
        'MnuUpd
        '
        Me.MnuUpd.Index = 2
        Me.MnuUpd.Text = "&Periodische Auslieferung ändern"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label5, Me.cbhatPeriodischeAuslieferung, Me.dtperiodischeAuslieferung})
        Me.GroupBox4.Location = New System.Drawing.Point(8, 72)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(432, 64)
        Me.GroupBox4.TabIndex = 5
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Auftrag"
        '
        'BtnHelp
        '
        Me.BtnHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnHelp.Image = CType(resources.GetObject("BtnHelp.Image"), System.Drawing.Image)
        Me.BtnHelp.Location = New System.Drawing.Point(424, 3)
        Me.BtnHelp.Name = "BtnHelp"
        Me.BtnHelp.Size = New System.Drawing.Size(24, 23)
        Me.BtnHelp.TabIndex = 70
        '
        'frmblkundenparameter
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(448, 253)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.BtnHelp, Me.GroupBox4, Me.GroupBox1, Me.txtPartner, Me.lblPartner, Me.ToolBar1, Me.GroupBox3})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmblkundenparameter"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Periodische Aushändigung"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
