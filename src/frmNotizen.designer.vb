<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNotizen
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
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtnAbbruch As System.Windows.Forms.Button
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button

    Friend WithEvents lblMutierer As System.Windows.Forms.Label
    Friend WithEvents txtMutierer As System.Windows.Forms.TextBox
    Friend WithEvents lblMutiertAm As System.Windows.Forms.Label
    Friend WithEvents txtMutiertAm As System.Windows.Forms.TextBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmNotizen))
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.BtnAbbruch = New System.Windows.Forms.Button
        Me.BtnOK = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.lblMutierer = New System.Windows.Forms.Label
        Me.txtMutierer = New System.Windows.Forms.TextBox
        Me.lblMutiertAm = New System.Windows.Forms.Label
        Me.txtMutiertAm = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(56, 16)
        Me.TextBox1.MaxLength = 255
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(384, 20)
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.Text = "TextBox1"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(56, 40)
        Me.TextBox2.MaxLength = 1024
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(384, 216)
        Me.TextBox2.TabIndex = 1
        Me.TextBox2.Text = "TextBox2"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 23)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Betreff"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 23)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Notiz"
        '
        'BtnAbbruch
        '
        Me.BtnAbbruch.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnAbbruch.Location = New System.Drawing.Point(56, 307)
        Me.BtnAbbruch.Name = "BtnAbbruch"
        Me.BtnAbbruch.TabIndex = 4
        Me.BtnAbbruch.Text = "&Abbruch"
        '
        'BtnOK
        '
        Me.BtnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BtnOK.Location = New System.Drawing.Point(368, 307)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.TabIndex = 5
        Me.BtnOK.Text = "&OK"
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(216, 307)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.TabIndex = 6
        Me.btnClose.Text = "&Schliessen"
        '
        'lblMutierer
        '
        Me.lblMutierer.Location = New System.Drawing.Point(8, 267)
        Me.lblMutierer.Name = "lblMutierer"
        Me.lblMutierer.Size = New System.Drawing.Size(48, 16)
        Me.lblMutierer.TabIndex = 8
        Me.lblMutierer.Text = "Mutierer"
        '
        'txtMutierer
        '
        Me.txtMutierer.BackColor = System.Drawing.SystemColors.Control
        Me.txtMutierer.Location = New System.Drawing.Point(56, 264)
        Me.txtMutierer.MaxLength = 255
        Me.txtMutierer.Name = "txtMutierer"
        Me.txtMutierer.ReadOnly = True
        Me.txtMutierer.Size = New System.Drawing.Size(208, 20)
        Me.txtMutierer.TabIndex = 7
        Me.txtMutierer.TabStop = False
        Me.txtMutierer.Text = ""
        '
        'lblMutiertAm
        '
        Me.lblMutiertAm.Location = New System.Drawing.Point(275, 268)
        Me.lblMutiertAm.Name = "lblMutiertAm"
        Me.lblMutiertAm.Size = New System.Drawing.Size(64, 16)
        Me.lblMutiertAm.TabIndex = 10
        Me.lblMutiertAm.Text = "Mutiert am"
        '
        'txtMutiertAm
        '
        Me.txtMutiertAm.BackColor = System.Drawing.SystemColors.Control
        Me.txtMutiertAm.Location = New System.Drawing.Point(332, 264)
        Me.txtMutiertAm.MaxLength = 255
        Me.txtMutiertAm.Name = "txtMutiertAm"
        Me.txtMutiertAm.ReadOnly = True
        Me.txtMutiertAm.Size = New System.Drawing.Size(108, 20)
        Me.txtMutiertAm.TabIndex = 9
        Me.txtMutiertAm.TabStop = False
        Me.txtMutiertAm.Text = ""
        '
        'frmNotizen
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(448, 333)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtMutiertAm, Me.lblMutierer, Me.txtMutierer, Me.btnClose, Me.BtnOK, Me.BtnAbbruch, Me.Label2, Me.Label1, Me.TextBox2, Me.TextBox1, Me.lblMutiertAm})
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmNotizen"
        Me.Text = "Notizen"
        Me.ResumeLayout(False)

    End Sub

End Class
