Partial Class frmWordViewer
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents webOCWrapper As WebOCHostCtrl
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents contextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents addressBar As System.Windows.Forms.ComboBox
    Friend WithEvents addressBarLbl As System.Windows.Forms.Label
    Friend WithEvents ToolBar2 As System.Windows.Forms.ToolBar
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmWordViewer))
        Me.webOCWrapper = New WebOCHostCtrl
        Me.contextMenu = New System.Windows.Forms.ContextMenu
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.addressBar = New System.Windows.Forms.ComboBox
        Me.addressBarLbl = New System.Windows.Forms.Label
        Me.ToolBar2 = New System.Windows.Forms.ToolBar
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'webOCWrapper
        '
        Me.webOCWrapper.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.webOCWrapper.BrowserContextMenu = False
        Me.webOCWrapper.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.webOCWrapper.Location = New System.Drawing.Point(0, 24)
        Me.webOCWrapper.Name = "webOCWrapper"
        Me.webOCWrapper.Size = New System.Drawing.Size(864, 520)
        Me.webOCWrapper.TabIndex = 0
        Me.webOCWrapper.TabStop = False
        '
        'contextMenu
        '
        Me.contextMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem13})
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 0
        Me.MenuItem13.Text = "Print..."
        '
        'StatusBar1
        '
        Me.StatusBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StatusBar1.Dock = System.Windows.Forms.DockStyle.None
        Me.StatusBar1.Location = New System.Drawing.Point(0, 549)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Size = New System.Drawing.Size(864, 24)
        Me.StatusBar1.TabIndex = 1
        '
        'addressBar
        '
        Me.addressBar.Location = New System.Drawing.Point(16, 56)
        Me.addressBar.Name = "addressBar"
        Me.addressBar.Size = New System.Drawing.Size(352, 21)
        Me.addressBar.Sorted = True
        Me.addressBar.TabIndex = 3
        Me.addressBar.Visible = False
        '
        'addressBarLbl
        '
        Me.addressBarLbl.Location = New System.Drawing.Point(16, 12)
        Me.addressBarLbl.Name = "addressBarLbl"
        Me.addressBarLbl.Size = New System.Drawing.Size(100, 16)
        Me.addressBarLbl.TabIndex = 8
        Me.addressBarLbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolBar2
        '
        Me.ToolBar2.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton2})
        Me.ToolBar2.DropDownArrows = True
        Me.ToolBar2.ImageList = Me.ImageList1
        Me.ToolBar2.Name = "ToolBar2"
        Me.ToolBar2.ShowToolTips = True
        Me.ToolBar2.Size = New System.Drawing.Size(864, 25)
        Me.ToolBar2.TabIndex = 9
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.ImageIndex = 0
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.ImageIndex = 1
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'frmWordViewer
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(864, 573)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.ToolBar2, Me.addressBarLbl, Me.StatusBar1, Me.addressBar, Me.webOCWrapper})
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmWordViewer"
        Me.Text = "Office-Dokumentanzeige"
        Me.ResumeLayout(False)

    End Sub

End Class
