<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNotfallimport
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
    Friend WithEvents txtPartnernr As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbDokumenttyp As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDatei As System.Windows.Forms.TextBox
    Friend WithEvents btnDatei As System.Windows.Forms.Button
    Friend WithEvents btnImportieren As System.Windows.Forms.Button
    Friend WithEvents btnSchliessen As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtPartnernr = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cbDokumenttyp = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtDatei = New System.Windows.Forms.TextBox
        Me.btnDatei = New System.Windows.Forms.Button
        Me.btnImportieren = New System.Windows.Forms.Button
        Me.btnSchliessen = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 16)
        Me.Label1.Text = "Partner-Nr."
        '
        'txtPartnernr
        '
        Me.txtPartnernr.Location = New System.Drawing.Point(112, 8)
        Me.txtPartnernr.Name = "txtPartnernr"
        Me.txtPartnernr.Size = New System.Drawing.Size(120, 20)
        Me.txtPartnernr.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 16)
        Me.Label2.Text = "Dokumenttyp"
        '
        'cbDokumenttyp
        '
        Me.cbDokumenttyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDokumenttyp.Location = New System.Drawing.Point(112, 40)
        Me.cbDokumenttyp.Name = "cbDokumenttyp"
        Me.cbDokumenttyp.Size = New System.Drawing.Size(320, 21)
        Me.cbDokumenttyp.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 16)
        Me.Label3.Text = "Dokumentdatei"
        '
        'txtDatei
        '
        Me.txtDatei.Location = New System.Drawing.Point(112, 72)
        Me.txtDatei.Name = "txtDatei"
        Me.txtDatei.Size = New System.Drawing.Size(288, 20)
        Me.txtDatei.TabIndex = 2
        '
        'btnDatei
        '
        Me.btnDatei.Location = New System.Drawing.Point(404, 71)
        Me.btnDatei.Name = "btnDatei"
        Me.btnDatei.Size = New System.Drawing.Size(28, 22)
        Me.btnDatei.TabIndex = 3
        Me.btnDatei.Text = "..."
        '
        'btnImportieren
        '
        Me.btnImportieren.Location = New System.Drawing.Point(236, 108)
        Me.btnImportieren.Name = "btnImportieren"
        Me.btnImportieren.Size = New System.Drawing.Size(96, 24)
        Me.btnImportieren.TabIndex = 4
        Me.btnImportieren.Text = "Importieren"
        '
        'btnSchliessen
        '
        Me.btnSchliessen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnSchliessen.Location = New System.Drawing.Point(336, 108)
        Me.btnSchliessen.Name = "btnSchliessen"
        Me.btnSchliessen.Size = New System.Drawing.Size(96, 24)
        Me.btnSchliessen.TabIndex = 5
        Me.btnSchliessen.Text = "Schliessen"
        '
        'frmNotfallimport
        '
        Me.CancelButton = Me.btnSchliessen
        Me.ClientSize = New System.Drawing.Size(442, 142)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtPartnernr)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cbDokumenttyp)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtDatei)
        Me.Controls.Add(Me.btnDatei)
        Me.Controls.Add(Me.btnImportieren)
        Me.Controls.Add(Me.btnSchliessen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNotfallimport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Notfallimport"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
