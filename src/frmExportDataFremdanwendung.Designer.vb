<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExportDataFremdanwendung
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents tbbEnde As System.Windows.Forms.ToolBarButton
    Friend WithEvents txtPfad As System.Windows.Forms.TextBox
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents cbxDocktypen As System.Windows.Forms.CheckBox
    Friend WithEvents cbxDokStruktur As System.Windows.Forms.CheckBox
    Friend WithEvents btnFolderOpen As System.Windows.Forms.Button
    Friend WithEvents cbxVorlage As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExportDataFremdanwendung))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolBar1 = New System.Windows.Forms.ToolBar()
        Me.tbbEnde = New System.Windows.Forms.ToolBarButton()
        Me.txtPfad = New System.Windows.Forms.TextBox()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.cbxDocktypen = New System.Windows.Forms.CheckBox()
        Me.cbxDokStruktur = New System.Windows.Forms.CheckBox()
        Me.btnFolderOpen = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbxVorlage = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        '
        'ToolBar1
        '
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tbbEnde})
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(328, 28)
        Me.ToolBar1.TabIndex = 0
        '
        'tbbEnde
        '
        Me.tbbEnde.ImageIndex = 0
        Me.tbbEnde.Name = "tbbEnde"
        Me.tbbEnde.ToolTipText = "Beenden"
        '
        'txtPfad
        '
        Me.txtPfad.Location = New System.Drawing.Point(24, 144)
        Me.txtPfad.Name = "txtPfad"
        Me.txtPfad.Size = New System.Drawing.Size(248, 20)
        Me.txtPfad.TabIndex = 1
        '
        'btnExport
        '
        Me.btnExport.Location = New System.Drawing.Point(24, 184)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(75, 23)
        Me.btnExport.TabIndex = 2
        Me.btnExport.Text = "Export"
        '
        'cbxDocktypen
        '
        Me.cbxDocktypen.Checked = True
        Me.cbxDocktypen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbxDocktypen.Location = New System.Drawing.Point(24, 64)
        Me.cbxDocktypen.Name = "cbxDocktypen"
        Me.cbxDocktypen.Size = New System.Drawing.Size(128, 24)
        Me.cbxDocktypen.TabIndex = 3
        Me.cbxDocktypen.Text = "Dokumenttypen"
        '
        'cbxDokStruktur
        '
        Me.cbxDokStruktur.Checked = True
        Me.cbxDokStruktur.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbxDokStruktur.Location = New System.Drawing.Point(24, 88)
        Me.cbxDokStruktur.Name = "cbxDokStruktur"
        Me.cbxDokStruktur.Size = New System.Drawing.Size(136, 24)
        Me.cbxDokStruktur.TabIndex = 4
        Me.cbxDokStruktur.Text = "Dokumentstruktur"
        '
        'btnFolderOpen
        '
        Me.btnFolderOpen.Location = New System.Drawing.Point(272, 144)
        Me.btnFolderOpen.Name = "btnFolderOpen"
        Me.btnFolderOpen.Size = New System.Drawing.Size(20, 20)
        Me.btnFolderOpen.TabIndex = 5
        Me.btnFolderOpen.Text = "..."
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 16)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Export-Typ"
        '
        'cbxVorlage
        '
        Me.cbxVorlage.Checked = True
        Me.cbxVorlage.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbxVorlage.Location = New System.Drawing.Point(24, 114)
        Me.cbxVorlage.Name = "cbxVorlage"
        Me.cbxVorlage.Size = New System.Drawing.Size(136, 24)
        Me.cbxVorlage.TabIndex = 7
        Me.cbxVorlage.Text = "Vorlagenexport"
        '
        'frmExportDataFremdanwendung
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(328, 229)
        Me.Controls.Add(Me.cbxVorlage)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnFolderOpen)
        Me.Controls.Add(Me.cbxDokStruktur)
        Me.Controls.Add(Me.cbxDocktypen)
        Me.Controls.Add(Me.btnExport)
        Me.Controls.Add(Me.txtPfad)
        Me.Controls.Add(Me.ToolBar1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmExportDataFremdanwendung"
        Me.Text = "Datenexport Fremdanwendung"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
