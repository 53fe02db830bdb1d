<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBLDossierzuweisen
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
    Friend WithEvents cbNiederlassung As System.Windows.Forms.ComboBox
    Friend WithEvents lblNiederlassung As System.Windows.Forms.Label
    Friend WithEvents lblBLV As System.Windows.Forms.Label
    Friend WithEvents btnAbbruch As System.Windows.Forms.Button
    Friend WithEvents btnzuweisen As System.Windows.Forms.Button
    Friend WithEvents cbblv As System.Windows.Forms.ComboBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cbNiederlassung = New System.Windows.Forms.ComboBox()
        Me.lblNiederlassung = New System.Windows.Forms.Label()
        Me.lblBLV = New System.Windows.Forms.Label()
        Me.cbblv = New System.Windows.Forms.ComboBox()
        Me.btnAbbruch = New System.Windows.Forms.Button()
        Me.btnzuweisen = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'cbNiederlassung
        '
        Me.cbNiederlassung.Location = New System.Drawing.Point(112, 32)
        Me.cbNiederlassung.Name = "cbNiederlassung"
        Me.cbNiederlassung.Size = New System.Drawing.Size(184, 21)
        Me.cbNiederlassung.TabIndex = 0
        Me.cbNiederlassung.Text = "ComboBox1"
        '
        'lblNiederlassung
        '
        Me.lblNiederlassung.Location = New System.Drawing.Point(8, 32)
        Me.lblNiederlassung.Name = "lblNiederlassung"
        Me.lblNiederlassung.TabIndex = 1
        Me.lblNiederlassung.Text = "Niederlassung"
        '
        'lblBLV
        '
        Me.lblBLV.Location = New System.Drawing.Point(8, 64)
        Me.lblBLV.Name = "lblBLV"
        Me.lblBLV.Size = New System.Drawing.Size(100, 32)
        Me.lblBLV.TabIndex = 3
        Me.lblBLV.Text = "Banklagernd-Verantwortlicher"
        '
        'cbblv
        '
        Me.cbblv.Location = New System.Drawing.Point(112, 64)
        Me.cbblv.Name = "cbblv"
        Me.cbblv.Size = New System.Drawing.Size(184, 21)
        Me.cbblv.TabIndex = 2
        '
        'btnAbbruch
        '
        Me.btnAbbruch.Location = New System.Drawing.Point(8, 112)
        Me.btnAbbruch.Name = "btnAbbruch"
        Me.btnAbbruch.TabIndex = 4
        Me.btnAbbruch.Text = "Abbruch"
        '
        'btnzuweisen
        '
        Me.btnzuweisen.Location = New System.Drawing.Point(224, 112)
        Me.btnzuweisen.Name = "btnzuweisen"
        Me.btnzuweisen.TabIndex = 5
        Me.btnzuweisen.Text = "&Zuweisen"
        '
        'frmBLDossierzuweisen
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(312, 149)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnzuweisen, Me.btnAbbruch, Me.lblBLV, Me.cbblv, Me.lblNiederlassung, Me.cbNiederlassung})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmBLDossierzuweisen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dossier einem Banklagernd-Verantwortlichen zuweisen"
        Me.ResumeLayout(False)

    End Sub
End Class
