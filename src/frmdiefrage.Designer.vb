Partial Class frmDieFrage
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmDieFrage))
        Me.Label2 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.btnNeueVersion = New System.Windows.Forms.Button
        Me.btnBestehendeVersion = New System.Windows.Forms.Button
        Me.btndel = New System.Windows.Forms.Button
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.BtnInfo = New System.Windows.Forms.Button
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(56, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(480, 192)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Durch EDOKA werden die notwendigen Statusmutation im COLD auf 'alt' oder 'ungülti" & _
            "g' durchgeführt."
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(184, 208)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(112, 24)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "&Abbruch"
        '
        'btnNeueVersion
        '
        Me.btnNeueVersion.Location = New System.Drawing.Point(424, 208)
        Me.btnNeueVersion.Name = "btnNeueVersion"
        Me.btnNeueVersion.Size = New System.Drawing.Size(112, 24)
        Me.btnNeueVersion.TabIndex = 9
        Me.btnNeueVersion.Text = "Ja"
        '
        'btnBestehendeVersion
        '
        Me.btnBestehendeVersion.Location = New System.Drawing.Point(304, 208)
        Me.btnBestehendeVersion.Name = "btnBestehendeVersion"
        Me.btnBestehendeVersion.Size = New System.Drawing.Size(112, 24)
        Me.btnBestehendeVersion.TabIndex = 10
        Me.btnBestehendeVersion.Text = "Nein"
        '
        'btndel
        '
        Me.btndel.Location = New System.Drawing.Point(424, 208)
        Me.btndel.Name = "btndel"
        Me.btndel.Size = New System.Drawing.Size(112, 24)
        Me.btndel.TabIndex = 11
        Me.btndel.Text = "Dokument löschen"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(40, 50)
        Me.PictureBox2.TabIndex = 14
        Me.PictureBox2.TabStop = False
        '
        'BtnInfo
        '
        Me.BtnInfo.Location = New System.Drawing.Point(424, 208)
        Me.BtnInfo.Name = "BtnInfo"
        Me.BtnInfo.Size = New System.Drawing.Size(112, 24)
        Me.BtnInfo.TabIndex = 15
        Me.BtnInfo.Text = "&OK"
        Me.BtnInfo.Visible = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(0, 8)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(48, 56)
        Me.PictureBox3.TabIndex = 16
        Me.PictureBox3.TabStop = False
        Me.PictureBox3.Visible = False
        '
        'frmDieFrage
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(546, 240)
        Me.ControlBox = False
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.PictureBox3, Me.BtnInfo, Me.PictureBox2, Me.btndel, Me.btnBestehendeVersion, Me.btnNeueVersion, Me.Button1, Me.Label2})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDieFrage"
        Me.Text = "Dokumentbearbeitung"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnNeueVersion As System.Windows.Forms.Button
    Friend WithEvents btnBestehendeVersion As System.Windows.Forms.Button
    Friend WithEvents btndel As System.Windows.Forms.Button
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents BtnInfo As System.Windows.Forms.Button
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox

End Class
