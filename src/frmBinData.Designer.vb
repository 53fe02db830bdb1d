Partial Class frmBinData
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtTable As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtKeyField As System.Windows.Forms.TextBox
    Friend WithEvents TxtKeyValue As System.Windows.Forms.TextBox
    Friend WithEvents KeyFeld As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents txtConnstring As System.Windows.Forms.TextBox
    Friend WithEvents txtFilename As System.Windows.Forms.TextBox
    Friend WithEvents txtBindDatafeld As System.Windows.Forms.TextBox
    Friend WithEvents cbstring As System.Windows.Forms.CheckBox
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cboDefaults As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBinData))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.txtConnstring = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtFilename = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtTable = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtKeyField = New System.Windows.Forms.TextBox()
        Me.TxtKeyValue = New System.Windows.Forms.TextBox()
        Me.KeyFeld = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtBindDatafeld = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.cbstring = New System.Windows.Forms.CheckBox()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog()
        Me.cboDefaults = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtConnstring
        '
        Me.txtConnstring.Location = New System.Drawing.Point(112, 8)
        Me.txtConnstring.Name = "txtConnstring"
        Me.txtConnstring.ReadOnly = True
        Me.txtConnstring.Size = New System.Drawing.Size(472, 20)
        Me.txtConnstring.TabIndex = 3
        Me.txtConnstring.Text = "data source=dbserver.example;initial catalog=edoka;persist security info=false;workstation " & _
            "id=;packet size=4096;user id=sa;password=<password>;"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 23)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Connestionstring"
        '
        'txtFilename
        '
        Me.txtFilename.Location = New System.Drawing.Point(112, 32)
        Me.txtFilename.Name = "txtFilename"
        Me.txtFilename.Size = New System.Drawing.Size(472, 20)
        Me.txtFilename.TabIndex = 5
        Me.txtFilename.Text = "c:\temp\testdata."
        '
        'Button2
        '
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(584, 32)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(24, 23)
        Me.Button2.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 23)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Dateiname"
        '
        'TxtTable
        '
        Me.TxtTable.Location = New System.Drawing.Point(112, 85)
        Me.TxtTable.Name = "TxtTable"
        Me.TxtTable.Size = New System.Drawing.Size(472, 20)
        Me.TxtTable.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 85)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 23)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Tabelle"
        '
        'TxtKeyField
        '
        Me.TxtKeyField.Location = New System.Drawing.Point(112, 109)
        Me.TxtKeyField.Name = "TxtKeyField"
        Me.TxtKeyField.Size = New System.Drawing.Size(472, 20)
        Me.TxtKeyField.TabIndex = 10
        '
        'TxtKeyValue
        '
        Me.TxtKeyValue.Location = New System.Drawing.Point(112, 133)
        Me.TxtKeyValue.Name = "TxtKeyValue"
        Me.TxtKeyValue.Size = New System.Drawing.Size(352, 20)
        Me.TxtKeyValue.TabIndex = 11
        '
        'KeyFeld
        '
        Me.KeyFeld.Location = New System.Drawing.Point(8, 109)
        Me.KeyFeld.Name = "KeyFeld"
        Me.KeyFeld.Size = New System.Drawing.Size(100, 23)
        Me.KeyFeld.TabIndex = 12
        Me.KeyFeld.Text = "Key-Feld"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 133)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 23)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Key-Value"
        '
        'txtBindDatafeld
        '
        Me.txtBindDatafeld.Location = New System.Drawing.Point(112, 157)
        Me.txtBindDatafeld.Name = "txtBindDatafeld"
        Me.txtBindDatafeld.Size = New System.Drawing.Size(472, 20)
        Me.txtBindDatafeld.TabIndex = 14
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 157)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 23)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Bin-Datafeld"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(112, 200)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(120, 40)
        Me.Button3.TabIndex = 16
        Me.Button3.Text = "DB -> Datei"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(464, 200)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(120, 40)
        Me.Button4.TabIndex = 17
        Me.Button4.Text = "Datei -> DB"
        '
        'cbstring
        '
        Me.cbstring.Location = New System.Drawing.Point(488, 133)
        Me.cbstring.Name = "cbstring"
        Me.cbstring.Size = New System.Drawing.Size(104, 24)
        Me.cbstring.TabIndex = 19
        Me.cbstring.Text = "String"
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem2, Me.MenuItem3})
        Me.MenuItem1.Text = "&Datei"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 0
        Me.MenuItem2.Text = "&Beenden"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 1
        Me.MenuItem3.Text = "&Öffnen"
        '
        'OpenFileDialog2
        '
        Me.OpenFileDialog2.FileName = "OpenFileDialog2"
        '
        'cboDefaults
        '
        Me.cboDefaults.FormattingEnabled = True
        Me.cboDefaults.Items.AddRange(New Object() {"Doks", "Office_2010_Params", "Office_Vorlage_Datei"})
        Me.cboDefaults.Location = New System.Drawing.Point(111, 58)
        Me.cboDefaults.Name = "cboDefaults"
        Me.cboDefaults.Size = New System.Drawing.Size(121, 21)
        Me.cboDefaults.TabIndex = 20
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 59)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 23)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Defaults"
        '
        'frmBinData
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(624, 249)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cboDefaults)
        Me.Controls.Add(Me.cbstring)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtBindDatafeld)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.KeyFeld)
        Me.Controls.Add(Me.TxtKeyValue)
        Me.Controls.Add(Me.TxtKeyField)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtTable)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.txtFilename)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtConnstring)
        Me.Menu = Me.MainMenu1
        Me.Name = "frmBinData"
        Me.Text = "SQL-BinData"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
