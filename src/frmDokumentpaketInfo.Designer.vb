<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDokumentpaketInfo
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTitel As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents rtfBeschreibung As System.Windows.Forms.RichTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtWichtigeHinweise As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lstVorlagen As System.Windows.Forms.ListBox
    Friend WithEvents btnOK As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtTitel = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.rtfBeschreibung = New System.Windows.Forms.RichTextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtWichtigeHinweise = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.lstVorlagen = New System.Windows.Forms.ListBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Dokumentpaket"
        '
        'txtTitel
        '
        Me.txtTitel.Location = New System.Drawing.Point(112, 8)
        Me.txtTitel.Name = "txtTitel"
        Me.txtTitel.ReadOnly = True
        Me.txtTitel.Size = New System.Drawing.Size(360, 20)
        Me.txtTitel.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(464, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Beschreibung"
        '
        'rtfBeschreibung
        '
        Me.rtfBeschreibung.Location = New System.Drawing.Point(8, 54)
        Me.rtfBeschreibung.Name = "rtfBeschreibung"
        Me.rtfBeschreibung.ReadOnly = True
        Me.rtfBeschreibung.Size = New System.Drawing.Size(464, 140)
        Me.rtfBeschreibung.TabIndex = 3
        Me.rtfBeschreibung.Text = ""
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 202)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(464, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Wichtige Hinweise"
        '
        'txtWichtigeHinweise
        '
        Me.txtWichtigeHinweise.Location = New System.Drawing.Point(8, 220)
        Me.txtWichtigeHinweise.Multiline = True
        Me.txtWichtigeHinweise.Name = "txtWichtigeHinweise"
        Me.txtWichtigeHinweise.ReadOnly = True
        Me.txtWichtigeHinweise.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtWichtigeHinweise.Size = New System.Drawing.Size(464, 60)
        Me.txtWichtigeHinweise.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 288)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(464, 16)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Vorlagen"
        '
        'lstVorlagen
        '
        Me.lstVorlagen.Location = New System.Drawing.Point(8, 306)
        Me.lstVorlagen.Name = "lstVorlagen"
        Me.lstVorlagen.Size = New System.Drawing.Size(464, 108)
        Me.lstVorlagen.TabIndex = 7
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(368, 422)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(104, 23)
        Me.btnOK.TabIndex = 8
        Me.btnOK.Text = "&Schliessen"
        '
        'frmDokumentpaketInfo
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnOK
        Me.ClientSize = New System.Drawing.Size(480, 454)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lstVorlagen)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtWichtigeHinweise)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.rtfBeschreibung)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtTitel)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDokumentpaketInfo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Dokumentpaket-Info"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
