<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDruckabschluss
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbkeineaktion As System.Windows.Forms.RadioButton
    Friend WithEvents rbweiteregenerieren As System.Windows.Forms.RadioButton
    Friend WithEvents rbgeneriertedokumentebestätigen As System.Windows.Forms.RadioButton
    Friend WithEvents rbabschliessen As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Abbruch As System.Windows.Forms.Button
    Friend WithEvents txtbemerkung As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rbabschliessen = New System.Windows.Forms.RadioButton
        Me.rbgeneriertedokumentebestätigen = New System.Windows.Forms.RadioButton
        Me.rbweiteregenerieren = New System.Windows.Forms.RadioButton
        Me.rbkeineaktion = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtbemerkung = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Abbruch = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.rbabschliessen, Me.rbgeneriertedokumentebestätigen, Me.rbweiteregenerieren, Me.rbkeineaktion})
        Me.GroupBox1.Location = New System.Drawing.Point(8, 40)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(320, 128)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Optionen"
        '
        'rbabschliessen
        '
        Me.rbabschliessen.Location = New System.Drawing.Point(16, 96)
        Me.rbabschliessen.Name = "rbabschliessen"
        Me.rbabschliessen.Size = New System.Drawing.Size(200, 24)
        Me.rbabschliessen.TabIndex = 3
        Me.rbabschliessen.Text = "Serienbrief abschliessen"
        '
        'rbgeneriertedokumentebestätigen
        '
        Me.rbgeneriertedokumentebestätigen.Location = New System.Drawing.Point(16, 72)
        Me.rbgeneriertedokumentebestätigen.Name = "rbgeneriertedokumentebestätigen"
        Me.rbgeneriertedokumentebestätigen.Size = New System.Drawing.Size(200, 24)
        Me.rbgeneriertedokumentebestätigen.TabIndex = 2
        Me.rbgeneriertedokumentebestätigen.Text = "Erstellte Dokumente bestätigen"
        '
        'rbweiteregenerieren
        '
        Me.rbweiteregenerieren.Location = New System.Drawing.Point(16, 48)
        Me.rbweiteregenerieren.Name = "rbweiteregenerieren"
        Me.rbweiteregenerieren.Size = New System.Drawing.Size(240, 24)
        Me.rbweiteregenerieren.TabIndex = 1
        Me.rbweiteregenerieren.Text = "Weitere pendente Dokumente generieren"
        '
        'rbkeineaktion
        '
        Me.rbkeineaktion.Location = New System.Drawing.Point(16, 24)
        Me.rbkeineaktion.Name = "rbkeineaktion"
        Me.rbkeineaktion.Size = New System.Drawing.Size(152, 24)
        Me.rbkeineaktion.TabIndex = 0
        Me.rbkeineaktion.Text = "keine Aktion durchführen"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtbemerkung})
        Me.GroupBox2.Location = New System.Drawing.Point(8, 176)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(320, 100)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Beschreibung"
        '
        'txtbemerkung
        '
        Me.txtbemerkung.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.txtbemerkung.Location = New System.Drawing.Point(8, 16)
        Me.txtbemerkung.Multiline = True
        Me.txtbemerkung.Name = "txtbemerkung"
        Me.txtbemerkung.Size = New System.Drawing.Size(304, 72)
        Me.txtbemerkung.TabIndex = 0
        Me.txtbemerkung.Text = ""
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(248, 288)
        Me.Button1.Name = "Button1"
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "OK"
        '
        'Abbruch
        '
        Me.Abbruch.Location = New System.Drawing.Point(8, 288)
        Me.Abbruch.Name = "Abbruch"
        Me.Abbruch.TabIndex = 3
        Me.Abbruch.Text = "Abbruch"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 23)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Serienbrief:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(80, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(248, 23)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Label2"
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 327)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Size = New System.Drawing.Size(336, 22)
        Me.StatusBar1.TabIndex = 6
        '
        'frmDruckabschluss
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(336, 349)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.StatusBar1, Me.Label2, Me.Label1, Me.Abbruch, Me.Button1, Me.GroupBox2, Me.GroupBox1})
        Me.Name = "frmDruckabschluss"
        Me.Text = "Serienbrief-Verarbeitung:"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
