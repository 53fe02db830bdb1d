<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNotfallDataGenerate
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents btnClose As System.Windows.Forms.ToolBarButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents btnNotfallExpVorlagen As System.Windows.Forms.Button
    Friend WithEvents btnNotfallData As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmNotfallDataGenerate))
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.btnClose = New System.Windows.Forms.ToolBarButton
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.btnNotfallExpVorlagen = New System.Windows.Forms.Button
        Me.btnNotfallData = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'ToolBar1
        '
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.btnClose})
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(328, 25)
        Me.ToolBar1.TabIndex = 4
        '
        'btnClose
        '
        Me.btnClose.ImageIndex = 0
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'btnNotfallExpVorlagen
        '
        Me.btnNotfallExpVorlagen.Location = New System.Drawing.Point(16, 88)
        Me.btnNotfallExpVorlagen.Name = "btnNotfallExpVorlagen"
        Me.btnNotfallExpVorlagen.Size = New System.Drawing.Size(112, 32)
        Me.btnNotfallExpVorlagen.TabIndex = 6
        Me.btnNotfallExpVorlagen.Text = "Dokumentvorlagen Export"
        '
        'btnNotfallData
        '
        Me.btnNotfallData.Location = New System.Drawing.Point(16, 48)
        Me.btnNotfallData.Name = "btnNotfallData"
        Me.btnNotfallData.Size = New System.Drawing.Size(112, 32)
        Me.btnNotfallData.TabIndex = 5
        Me.btnNotfallData.Text = "Daten Export"
        '
        'frmNotfallDataGenerate
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(328, 173)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnNotfallExpVorlagen, Me.btnNotfallData, Me.ToolBar1})
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmNotfallDataGenerate"
        Me.Text = "Datenexport Notfall-Lösung"
        Me.ResumeLayout(False)

    End Sub

End Class
