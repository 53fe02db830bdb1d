Partial Class frmBerechtigungen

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

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents berechtigunglist As C1.Win.C1TrueDBGrid.C1TrueDBGrid

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBerechtigungen))
        Me.berechtigunglist = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.Button1 = New System.Windows.Forms.Button
        CType(Me.berechtigunglist, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'berechtigunglist
        '
        Me.berechtigunglist.AllowSort = False
        Me.berechtigunglist.AlternatingRows = True
        Me.berechtigunglist.Dock = System.Windows.Forms.DockStyle.Top
        Me.berechtigunglist.FilterBar = True
        Me.berechtigunglist.GroupByCaption = "Drag a column header here to group by that column"
        Me.berechtigunglist.Images.Add(CType(resources.GetObject("berechtigunglist.Images"), System.Drawing.Image))
        Me.berechtigunglist.Location = New System.Drawing.Point(0, 0)
        Me.berechtigunglist.Name = "berechtigunglist"
        Me.berechtigunglist.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.berechtigunglist.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.berechtigunglist.PreviewInfo.ZoomFactor = 75
        Me.berechtigunglist.PrintInfo.PageSettings = CType(resources.GetObject("berechtigunglist.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.berechtigunglist.ScrollTips = True
        Me.berechtigunglist.Size = New System.Drawing.Size(520, 400)
        Me.berechtigunglist.TabIndex = 15
        Me.berechtigunglist.Text = "berechtigunglist"
        Me.berechtigunglist.PropBag = resources.GetString("berechtigunglist.PropBag")
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(208, 408)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 16
        Me.Button1.Text = "&Schliessen"
        '
        'frmBerechtigungen
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(520, 437)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.berechtigunglist)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmBerechtigungen"
        Me.Text = "Berechtigungen"
        CType(Me.berechtigunglist, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
