<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMessageWeiterleitung
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents cbMitarbeiter As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents txtBez As System.Windows.Forms.Label
    Friend WithEvents txtDokID As System.Windows.Forms.Label
    Friend WithEvents txtPartnerID As System.Windows.Forms.Label
    Friend WithEvents txtBezText As System.Windows.Forms.Label
    Friend WithEvents txtdokIDText As System.Windows.Forms.Label
    Friend WithEvents txtPartnerIDText As System.Windows.Forms.Label

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMessageWeiterleitung))
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.cbMitarbeiter = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.txtBez = New System.Windows.Forms.Label
        Me.txtDokID = New System.Windows.Forms.Label
        Me.txtPartnerID = New System.Windows.Forms.Label
        Me.txtBezText = New System.Windows.Forms.Label
        Me.txtdokIDText = New System.Windows.Forms.Label
        Me.txtPartnerIDText = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(8, 176)
        Me.Button1.Name = "Button1"
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "&Abbruch"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(296, 176)
        Me.Button2.Name = "Button2"
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "&OK"
        '
        'cbMitarbeiter
        '
        Me.cbMitarbeiter.Location = New System.Drawing.Point(96, 16)
        Me.cbMitarbeiter.Name = "cbMitarbeiter"
        Me.cbMitarbeiter.Size = New System.Drawing.Size(264, 21)
        Me.cbMitarbeiter.TabIndex = 0
        Me.cbMitarbeiter.Text = "ComboBox1"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 23)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Empfänger"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(96, 64)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(264, 104)
        Me.TextBox1.TabIndex = 2
        Me.TextBox1.Text = "TextBox1"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 23)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Meldung"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 23)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Betreff"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(96, 40)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(264, 20)
        Me.TextBox2.TabIndex = 1
        Me.TextBox2.Text = ""
        '
        'txtBez
        '
        Me.txtBez.Location = New System.Drawing.Point(8, 216)
        Me.txtBez.Name = "txtBez"
        Me.txtBez.Size = New System.Drawing.Size(80, 16)
        Me.txtBez.TabIndex = 9
        '
        'txtDokID
        '
        Me.txtDokID.Location = New System.Drawing.Point(8, 264)
        Me.txtDokID.Name = "txtDokID"
        Me.txtDokID.Size = New System.Drawing.Size(96, 16)
        Me.txtDokID.TabIndex = 10
        '
        'txtPartnerID
        '
        Me.txtPartnerID.Location = New System.Drawing.Point(8, 240)
        Me.txtPartnerID.Name = "txtPartnerID"
        Me.txtPartnerID.Size = New System.Drawing.Size(80, 16)
        Me.txtPartnerID.TabIndex = 11
        '
        'txtBezText
        '
        Me.txtBezText.Location = New System.Drawing.Point(96, 216)
        Me.txtBezText.Name = "txtBezText"
        Me.txtBezText.Size = New System.Drawing.Size(272, 16)
        Me.txtBezText.TabIndex = 12
        '
        'txtdokIDText
        '
        Me.txtdokIDText.Location = New System.Drawing.Point(96, 264)
        Me.txtdokIDText.Name = "txtdokIDText"
        Me.txtdokIDText.Size = New System.Drawing.Size(272, 16)
        Me.txtdokIDText.TabIndex = 13
        '
        'txtPartnerIDText
        '
        Me.txtPartnerIDText.Location = New System.Drawing.Point(96, 240)
        Me.txtPartnerIDText.Name = "txtPartnerIDText"
        Me.txtPartnerIDText.Size = New System.Drawing.Size(272, 16)
        Me.txtPartnerIDText.TabIndex = 14
        '
        'frmMessageWeiterleitung
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(384, 286)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtPartnerIDText, Me.txtdokIDText, Me.txtBezText, Me.txtPartnerID, Me.txtDokID, Me.txtBez, Me.TextBox2, Me.Label3, Me.Label1, Me.TextBox1, Me.Label2, Me.cbMitarbeiter, Me.Button2, Me.Button1})
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMessageWeiterleitung"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Meldung "
        Me.ResumeLayout(False)

    End Sub

End Class
