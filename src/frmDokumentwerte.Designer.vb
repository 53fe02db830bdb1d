<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDokumentwerte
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
    Friend WithEvents DokWertList As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnZurueck As System.Windows.Forms.Button
    Friend WithEvents btnVerwerfen As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.DokWertList = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnZurueck = New System.Windows.Forms.Button
        Me.btnVerwerfen = New System.Windows.Forms.Button
        CType(Me.DokWertList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(560, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Diese Werte werden in das Dokument übernommen:"
        '
        'DokWertList
        '
        Me.DokWertList.AllowAddNew = False
        Me.DokWertList.AllowDelete = False
        Me.DokWertList.Location = New System.Drawing.Point(8, 28)
        Me.DokWertList.Name = "DokWertList"
        Me.DokWertList.Size = New System.Drawing.Size(560, 300)
        Me.DokWertList.TabIndex = 1
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(232, 338)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(104, 23)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "&Weiter>>"
        '
        'btnZurueck
        '
        Me.btnZurueck.Location = New System.Drawing.Point(348, 338)
        Me.btnZurueck.Name = "btnZurueck"
        Me.btnZurueck.Size = New System.Drawing.Size(104, 23)
        Me.btnZurueck.TabIndex = 3
        Me.btnZurueck.Text = "<<&Zurück"
        '
        'btnVerwerfen
        '
        Me.btnVerwerfen.Location = New System.Drawing.Point(464, 338)
        Me.btnVerwerfen.Name = "btnVerwerfen"
        Me.btnVerwerfen.Size = New System.Drawing.Size(104, 23)
        Me.btnVerwerfen.TabIndex = 4
        Me.btnVerwerfen.Text = "&Verwerfen"
        '
        'frmDokumentwerte
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(576, 370)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnVerwerfen)
        Me.Controls.Add(Me.btnZurueck)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.DokWertList)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDokumentwerte"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dokumentwerte"
        CType(Me.DokWertList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
