<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmedokaUpdate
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
    Friend WithEvents txtDatei1 As System.Windows.Forms.TextBox
    Friend WithEvents btnDatei1 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDatei2 As System.Windows.Forms.TextBox
    Friend WithEvents btnDatei2 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtFileToRun As System.Windows.Forms.TextBox
    Friend WithEvents btnSpeichern As System.Windows.Forms.Button
    Friend WithEvents btnSchliessen As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtDatei1 = New System.Windows.Forms.TextBox
        Me.btnDatei1 = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtDatei2 = New System.Windows.Forms.TextBox
        Me.btnDatei2 = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtFileToRun = New System.Windows.Forms.TextBox
        Me.btnSpeichern = New System.Windows.Forms.Button
        Me.btnSchliessen = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(140, 16)
        Me.Label1.Text = "Update-Paket"
        '
        'txtDatei1
        '
        Me.txtDatei1.Location = New System.Drawing.Point(152, 8)
        Me.txtDatei1.Name = "txtDatei1"
        Me.txtDatei1.Size = New System.Drawing.Size(280, 20)
        Me.txtDatei1.TabIndex = 0
        '
        'btnDatei1
        '
        Me.btnDatei1.Location = New System.Drawing.Point(440, 7)
        Me.btnDatei1.Name = "btnDatei1"
        Me.btnDatei1.Size = New System.Drawing.Size(28, 22)
        Me.btnDatei1.TabIndex = 1
        Me.btnDatei1.Text = "..."
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(140, 16)
        Me.Label2.Text = "Update-Skript"
        '
        'txtDatei2
        '
        Me.txtDatei2.Location = New System.Drawing.Point(152, 40)
        Me.txtDatei2.Name = "txtDatei2"
        Me.txtDatei2.Size = New System.Drawing.Size(280, 20)
        Me.txtDatei2.TabIndex = 2
        '
        'btnDatei2
        '
        Me.btnDatei2.Location = New System.Drawing.Point(440, 39)
        Me.btnDatei2.Name = "btnDatei2"
        Me.btnDatei2.Size = New System.Drawing.Size(28, 22)
        Me.btnDatei2.TabIndex = 3
        Me.btnDatei2.Text = "..."
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(140, 16)
        Me.Label3.Text = "Auszuführende Datei"
        '
        'txtFileToRun
        '
        Me.txtFileToRun.Location = New System.Drawing.Point(152, 72)
        Me.txtFileToRun.Name = "txtFileToRun"
        Me.txtFileToRun.Size = New System.Drawing.Size(280, 20)
        Me.txtFileToRun.TabIndex = 4
        Me.txtFileToRun.Text = "UpdateEdoka.cmd"
        '
        'btnSpeichern
        '
        Me.btnSpeichern.Location = New System.Drawing.Point(272, 108)
        Me.btnSpeichern.Name = "btnSpeichern"
        Me.btnSpeichern.Size = New System.Drawing.Size(96, 24)
        Me.btnSpeichern.TabIndex = 5
        Me.btnSpeichern.Text = "Speichern"
        '
        'btnSchliessen
        '
        Me.btnSchliessen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnSchliessen.Location = New System.Drawing.Point(372, 108)
        Me.btnSchliessen.Name = "btnSchliessen"
        Me.btnSchliessen.Size = New System.Drawing.Size(96, 24)
        Me.btnSchliessen.TabIndex = 6
        Me.btnSchliessen.Text = "Schliessen"
        '
        'frmedokaUpdate
        '
        Me.AcceptButton = Me.btnSpeichern
        Me.CancelButton = Me.btnSchliessen
        Me.ClientSize = New System.Drawing.Size(478, 142)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtDatei1)
        Me.Controls.Add(Me.btnDatei1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtDatei2)
        Me.Controls.Add(Me.btnDatei2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtFileToRun)
        Me.Controls.Add(Me.btnSpeichern)
        Me.Controls.Add(Me.btnSchliessen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmedokaUpdate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "EDOKA Update"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
