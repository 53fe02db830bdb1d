Namespace EDOKA

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class frmRelEditor
        Inherits System.Windows.Forms.Form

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

        Private components As System.ComponentModel.IContainer
        Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
        Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
        Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
        Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
        Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
        Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
        Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
        Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
        Friend WithEvents Panel1 As System.Windows.Forms.Panel
        Friend WithEvents GrpLeft As System.Windows.Forms.GroupBox
        Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
        Friend WithEvents GrpRight As System.Windows.Forms.GroupBox
        Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
        Friend WithEvents Panel2 As System.Windows.Forms.Panel
        Friend WithEvents GrpFocus As System.Windows.Forms.GroupBox
        Friend WithEvents FokusLeft As System.Windows.Forms.RadioButton
        Friend WithEvents FokusRight As System.Windows.Forms.RadioButton
        Friend WithEvents BtnConnect As System.Windows.Forms.Button
        Friend WithEvents GrpBottom As System.Windows.Forms.GroupBox
        Friend WithEvents TBLeft As C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Friend WithEvents TBRight As C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Friend WithEvents TBBottom As C1.Win.C1TrueDBGrid.C1TrueDBGrid

        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.components = New System.ComponentModel.Container
            Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
            Me.MenuItem1 = New System.Windows.Forms.MenuItem
            Me.MenuItem2 = New System.Windows.Forms.MenuItem
            Me.MenuItem3 = New System.Windows.Forms.MenuItem
            Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
            Me.ToolBar1 = New System.Windows.Forms.ToolBar
            Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
            Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
            Me.Panel1 = New System.Windows.Forms.Panel
            Me.GrpLeft = New System.Windows.Forms.GroupBox
            Me.Splitter1 = New System.Windows.Forms.Splitter
            Me.GrpRight = New System.Windows.Forms.GroupBox
            Me.Splitter2 = New System.Windows.Forms.Splitter
            Me.Panel2 = New System.Windows.Forms.Panel
            Me.GrpFocus = New System.Windows.Forms.GroupBox
            Me.FokusLeft = New System.Windows.Forms.RadioButton
            Me.FokusRight = New System.Windows.Forms.RadioButton
            Me.BtnConnect = New System.Windows.Forms.Button
            Me.GrpBottom = New System.Windows.Forms.GroupBox
            Me.TBLeft = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
            Me.TBRight = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
            Me.TBBottom = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
            CType(Me.TBLeft, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.TBRight, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.TBBottom, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.Panel1.SuspendLayout()
            Me.GrpLeft.SuspendLayout()
            Me.GrpRight.SuspendLayout()
            Me.Panel2.SuspendLayout()
            Me.GrpFocus.SuspendLayout()
            Me.GrpBottom.SuspendLayout()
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
            'ImageList1
            '
            Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
            Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
            Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
            '
            'ToolBar1
            '
            Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
            Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton2})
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
            'ToolBarButton2
            '
            Me.ToolBarButton2.Text = "Speichern"
            Me.ToolBarButton2.ToolTipText = "Änderungen speichern"
            '
            'Panel1
            '
            Me.Panel1.Controls.Add(Me.GrpRight)
            Me.Panel1.Controls.Add(Me.Splitter1)
            Me.Panel1.Controls.Add(Me.GrpLeft)
            Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
            Me.Panel1.Location = New System.Drawing.Point(0, 28)
            Me.Panel1.Name = "Panel1"
            Me.Panel1.Size = New System.Drawing.Size(800, 260)
            Me.Panel1.TabIndex = 1
            '
            'GrpLeft
            '
            Me.GrpLeft.Controls.Add(Me.TBLeft)
            Me.GrpLeft.Dock = System.Windows.Forms.DockStyle.Left
            Me.GrpLeft.Location = New System.Drawing.Point(0, 0)
            Me.GrpLeft.Name = "GrpLeft"
            Me.GrpLeft.Size = New System.Drawing.Size(400, 260)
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
            Me.Splitter1.Size = New System.Drawing.Size(4, 260)
            Me.Splitter1.TabIndex = 1
            Me.Splitter1.TabStop = False
            '
            'GrpRight
            '
            Me.GrpRight.Controls.Add(Me.TBRight)
            Me.GrpRight.Dock = System.Windows.Forms.DockStyle.Fill
            Me.GrpRight.Location = New System.Drawing.Point(404, 0)
            Me.GrpRight.Name = "GrpRight"
            Me.GrpRight.Size = New System.Drawing.Size(396, 260)
            Me.GrpRight.TabIndex = 2
            Me.GrpRight.TabStop = False
            '
            'TBRight
            '
            Me.TBRight.AllowAddNew = False
            Me.TBRight.AllowDelete = False
            Me.TBRight.AllowUpdate = False
            Me.TBRight.Dock = System.Windows.Forms.DockStyle.Fill
            Me.TBRight.MultiSelect = C1.Win.C1TrueDBGrid.MultiSelectEnum.Extended
            Me.TBRight.Name = "TBRight"
            Me.TBRight.TabIndex = 0
            '
            'Splitter2
            '
            Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Top
            Me.Splitter2.Location = New System.Drawing.Point(0, 288)
            Me.Splitter2.Name = "Splitter2"
            Me.Splitter2.Size = New System.Drawing.Size(800, 4)
            Me.Splitter2.TabIndex = 2
            Me.Splitter2.TabStop = False
            '
            'Panel2
            '
            Me.Panel2.Controls.Add(Me.BtnConnect)
            Me.Panel2.Controls.Add(Me.GrpFocus)
            Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
            Me.Panel2.Location = New System.Drawing.Point(0, 292)
            Me.Panel2.Name = "Panel2"
            Me.Panel2.Size = New System.Drawing.Size(800, 72)
            Me.Panel2.TabIndex = 3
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
            Me.FokusLeft.Text = "Links"
            '
            'FokusRight
            '
            Me.FokusRight.Location = New System.Drawing.Point(112, 14)
            Me.FokusRight.Name = "FokusRight"
            Me.FokusRight.Size = New System.Drawing.Size(80, 20)
            Me.FokusRight.TabIndex = 1
            Me.FokusRight.Text = "Rechts"
            '
            'BtnConnect
            '
            Me.BtnConnect.Location = New System.Drawing.Point(355, 44)
            Me.BtnConnect.Name = "BtnConnect"
            Me.BtnConnect.Size = New System.Drawing.Size(90, 24)
            Me.BtnConnect.TabIndex = 1
            Me.BtnConnect.Text = "Verbinden"
            '
            'GrpBottom
            '
            Me.GrpBottom.Controls.Add(Me.TBBottom)
            Me.GrpBottom.Dock = System.Windows.Forms.DockStyle.Fill
            Me.GrpBottom.Location = New System.Drawing.Point(0, 364)
            Me.GrpBottom.Name = "GrpBottom"
            Me.GrpBottom.Size = New System.Drawing.Size(800, 196)
            Me.GrpBottom.TabIndex = 4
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
            'frmRelEditor
            '
            Me.ClientSize = New System.Drawing.Size(800, 560)
            Me.Controls.Add(Me.GrpBottom)
            Me.Controls.Add(Me.Panel2)
            Me.Controls.Add(Me.Splitter2)
            Me.Controls.Add(Me.Panel1)
            Me.Controls.Add(Me.ToolBar1)
            Me.Menu = Me.MainMenu1
            Me.Name = "frmRelEditor"
            Me.Text = "frmRelEditor"
            CType(Me.TBLeft, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.TBRight, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.TBBottom, System.ComponentModel.ISupportInitialize).EndInit()
            Me.Panel1.ResumeLayout(False)
            Me.GrpLeft.ResumeLayout(False)
            Me.GrpRight.ResumeLayout(False)
            Me.Panel2.ResumeLayout(False)
            Me.GrpFocus.ResumeLayout(False)
            Me.GrpBottom.ResumeLayout(False)
            Me.ResumeLayout(False)
        End Sub

    End Class

End Namespace
