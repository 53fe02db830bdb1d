<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPartnersuche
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
    Friend WithEvents lblSuche As System.Windows.Forms.Label
    Friend WithEvents txtSuche As System.Windows.Forms.TextBox
    Friend WithEvents btnSuchen As System.Windows.Forms.Button
    Friend WithEvents grdPartner As System.Windows.Forms.DataGridView
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnAbbrechen As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblSuche = New System.Windows.Forms.Label
        Me.txtSuche = New System.Windows.Forms.TextBox
        Me.btnSuchen = New System.Windows.Forms.Button
        Me.grdPartner = New System.Windows.Forms.DataGridView
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnAbbrechen = New System.Windows.Forms.Button
        CType(Me.grdPartner, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblSuche
        '
        Me.lblSuche.Location = New System.Drawing.Point(12, 15)
        Me.lblSuche.Name = "lblSuche"
        Me.lblSuche.Size = New System.Drawing.Size(150, 20)
        Me.lblSuche.Text = "Partner-Nr. oder Name:"
        '
        'txtSuche
        '
        Me.txtSuche.Location = New System.Drawing.Point(165, 12)
        Me.txtSuche.Name = "txtSuche"
        Me.txtSuche.Size = New System.Drawing.Size(300, 20)
        Me.txtSuche.TabIndex = 0
        '
        'btnSuchen
        '
        Me.btnSuchen.Location = New System.Drawing.Point(475, 10)
        Me.btnSuchen.Name = "btnSuchen"
        Me.btnSuchen.Size = New System.Drawing.Size(100, 24)
        Me.btnSuchen.TabIndex = 1
        Me.btnSuchen.Text = "&Suchen"
        '
        'grdPartner
        '
        Me.grdPartner.AllowUserToAddRows = False
        Me.grdPartner.AllowUserToDeleteRows = False
        Me.grdPartner.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdPartner.Location = New System.Drawing.Point(12, 44)
        Me.grdPartner.MultiSelect = False
        Me.grdPartner.Name = "grdPartner"
        Me.grdPartner.ReadOnly = True
        Me.grdPartner.RowHeadersVisible = False
        Me.grdPartner.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdPartner.Size = New System.Drawing.Size(563, 300)
        Me.grdPartner.TabIndex = 2
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Enabled = False
        Me.btnOK.Location = New System.Drawing.Point(369, 355)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(100, 24)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "&Übernehmen"
        '
        'btnAbbrechen
        '
        Me.btnAbbrechen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAbbrechen.Location = New System.Drawing.Point(475, 355)
        Me.btnAbbrechen.Name = "btnAbbrechen"
        Me.btnAbbrechen.Size = New System.Drawing.Size(100, 24)
        Me.btnAbbrechen.TabIndex = 4
        Me.btnAbbrechen.Text = "Abbrechen"
        '
        'FrmPartnersuche
        '
        Me.CancelButton = Me.btnAbbrechen
        Me.ClientSize = New System.Drawing.Size(587, 391)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblSuche, Me.txtSuche, Me.btnSuchen, Me.grdPartner, Me.btnOK, Me.btnAbbrechen})
        Me.MinimizeBox = False
        Me.Name = "FrmPartnersuche"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Partnersuche"
        CType(Me.grdPartner, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
