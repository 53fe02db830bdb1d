<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDokMail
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
    Friend WithEvents txtDokumentid As System.Windows.Forms.TextBox
    Friend WithEvents btnLaden As System.Windows.Forms.Button
    Friend WithEvents lblDokument As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtAn As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbMailtext As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtBetreff As System.Windows.Forms.TextBox
    Friend WithEvents txtText As System.Windows.Forms.TextBox
    Friend WithEvents btnSenden As System.Windows.Forms.Button
    Friend WithEvents btnSchliessen As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtDokumentid = New System.Windows.Forms.TextBox
        Me.btnLaden = New System.Windows.Forms.Button
        Me.lblDokument = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtAn = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cbMailtext = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtBetreff = New System.Windows.Forms.TextBox
        Me.txtText = New System.Windows.Forms.TextBox
        Me.btnSenden = New System.Windows.Forms.Button
        Me.btnSchliessen = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 16)
        Me.Label1.Text = "Dokument-ID"
        '
        'txtDokumentid
        '
        Me.txtDokumentid.Location = New System.Drawing.Point(96, 8)
        Me.txtDokumentid.MaxLength = 22
        Me.txtDokumentid.Name = "txtDokumentid"
        Me.txtDokumentid.Size = New System.Drawing.Size(180, 20)
        Me.txtDokumentid.TabIndex = 0
        '
        'btnLaden
        '
        Me.btnLaden.Location = New System.Drawing.Point(284, 6)
        Me.btnLaden.Name = "btnLaden"
        Me.btnLaden.Size = New System.Drawing.Size(72, 24)
        Me.btnLaden.TabIndex = 1
        Me.btnLaden.Text = "Laden"
        '
        'lblDokument
        '
        Me.lblDokument.Location = New System.Drawing.Point(96, 34)
        Me.lblDokument.Name = "lblDokument"
        Me.lblDokument.Size = New System.Drawing.Size(400, 16)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 16)
        Me.Label2.Text = "An"
        '
        'txtAn
        '
        Me.txtAn.Location = New System.Drawing.Point(96, 56)
        Me.txtAn.Name = "txtAn"
        Me.txtAn.Size = New System.Drawing.Size(400, 20)
        Me.txtAn.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 16)
        Me.Label3.Text = "Mailtext"
        '
        'cbMailtext
        '
        Me.cbMailtext.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbMailtext.Location = New System.Drawing.Point(96, 84)
        Me.cbMailtext.Name = "cbMailtext"
        Me.cbMailtext.Size = New System.Drawing.Size(400, 21)
        Me.cbMailtext.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 116)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 16)
        Me.Label4.Text = "Betreff"
        '
        'txtBetreff
        '
        Me.txtBetreff.Location = New System.Drawing.Point(96, 112)
        Me.txtBetreff.Name = "txtBetreff"
        Me.txtBetreff.Size = New System.Drawing.Size(400, 20)
        Me.txtBetreff.TabIndex = 4
        '
        'txtText
        '
        Me.txtText.Location = New System.Drawing.Point(96, 140)
        Me.txtText.Multiline = True
        Me.txtText.Name = "txtText"
        Me.txtText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtText.Size = New System.Drawing.Size(400, 140)
        Me.txtText.TabIndex = 5
        '
        'btnSenden
        '
        Me.btnSenden.Location = New System.Drawing.Point(300, 290)
        Me.btnSenden.Name = "btnSenden"
        Me.btnSenden.Size = New System.Drawing.Size(96, 24)
        Me.btnSenden.TabIndex = 6
        Me.btnSenden.Text = "Mail erstellen"
        '
        'btnSchliessen
        '
        Me.btnSchliessen.Location = New System.Drawing.Point(400, 290)
        Me.btnSchliessen.Name = "btnSchliessen"
        Me.btnSchliessen.Size = New System.Drawing.Size(96, 24)
        Me.btnSchliessen.TabIndex = 7
        Me.btnSchliessen.Text = "Schliessen"
        '
        'FrmDokMail
        '
        Me.ClientSize = New System.Drawing.Size(506, 324)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtDokumentid)
        Me.Controls.Add(Me.btnLaden)
        Me.Controls.Add(Me.lblDokument)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtAn)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cbMailtext)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtBetreff)
        Me.Controls.Add(Me.txtText)
        Me.Controls.Add(Me.btnSenden)
        Me.Controls.Add(Me.btnSchliessen)
        Me.Name = "FrmDokMail"
        Me.Text = "Dokument-Mail"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
