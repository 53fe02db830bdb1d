<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSearchDoc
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
    Friend WithEvents lblbcknr As System.Windows.Forms.Label
    Friend WithEvents txtbcknr As System.Windows.Forms.TextBox
    Friend WithEvents btnSuchen As System.Windows.Forms.Button
    Friend WithEvents lblSuchprofil As System.Windows.Forms.Label
    Friend WithEvents cbSuchprofil As System.Windows.Forms.ComboBox
    Friend WithEvents btnSpeichern As System.Windows.Forms.Button
    Friend WithEvents btnLoeschen As System.Windows.Forms.Button
    Friend WithEvents grdKriterien As System.Windows.Forms.DataGridView
    Friend WithEvents colFeld As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAndor As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colOp1 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colDaten1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOp2 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colDaten2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnAusfuehren As System.Windows.Forms.Button
    Friend WithEvents grdTreffer As System.Windows.Forms.DataGridView

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblbcknr = New System.Windows.Forms.Label
        Me.txtbcknr = New System.Windows.Forms.TextBox
        Me.btnSuchen = New System.Windows.Forms.Button
        Me.lblSuchprofil = New System.Windows.Forms.Label
        Me.cbSuchprofil = New System.Windows.Forms.ComboBox
        Me.btnSpeichern = New System.Windows.Forms.Button
        Me.btnLoeschen = New System.Windows.Forms.Button
        Me.grdKriterien = New System.Windows.Forms.DataGridView
        Me.colFeld = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colAndor = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.colOp1 = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.colDaten1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colOp2 = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.colDaten2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.btnAusfuehren = New System.Windows.Forms.Button
        Me.grdTreffer = New System.Windows.Forms.DataGridView
        CType(Me.grdKriterien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdTreffer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblbcknr
        '
        Me.lblbcknr.Location = New System.Drawing.Point(12, 15)
        Me.lblbcknr.Name = "lblbcknr"
        Me.lblbcknr.Size = New System.Drawing.Size(140, 18)
        Me.lblbcknr.TabIndex = 0
        Me.lblbcknr.Text = "Dokument-ID / BCK-Nr.:"
        '
        'txtbcknr
        '
        Me.txtbcknr.Location = New System.Drawing.Point(155, 12)
        Me.txtbcknr.Name = "txtbcknr"
        Me.txtbcknr.Size = New System.Drawing.Size(250, 20)
        Me.txtbcknr.TabIndex = 1
        '
        'btnSuchen
        '
        Me.btnSuchen.Location = New System.Drawing.Point(295, 42)
        Me.btnSuchen.Name = "btnSuchen"
        Me.btnSuchen.Size = New System.Drawing.Size(110, 24)
        Me.btnSuchen.TabIndex = 2
        Me.btnSuchen.Text = "Dokument &öffnen"
        '
        'lblSuchprofil
        '
        Me.lblSuchprofil.Location = New System.Drawing.Point(12, 79)
        Me.lblSuchprofil.Name = "lblSuchprofil"
        Me.lblSuchprofil.Size = New System.Drawing.Size(140, 18)
        Me.lblSuchprofil.TabIndex = 3
        Me.lblSuchprofil.Text = "Gespeicherte Suche:"
        '
        'cbSuchprofil
        '
        Me.cbSuchprofil.Location = New System.Drawing.Point(155, 76)
        Me.cbSuchprofil.MaxLength = 50
        Me.cbSuchprofil.Name = "cbSuchprofil"
        Me.cbSuchprofil.Size = New System.Drawing.Size(250, 21)
        Me.cbSuchprofil.TabIndex = 4
        '
        'btnSpeichern
        '
        Me.btnSpeichern.Location = New System.Drawing.Point(415, 74)
        Me.btnSpeichern.Name = "btnSpeichern"
        Me.btnSpeichern.Size = New System.Drawing.Size(110, 24)
        Me.btnSpeichern.TabIndex = 5
        Me.btnSpeichern.Text = "Suche s&peichern"
        '
        'btnLoeschen
        '
        Me.btnLoeschen.Location = New System.Drawing.Point(530, 74)
        Me.btnLoeschen.Name = "btnLoeschen"
        Me.btnLoeschen.Size = New System.Drawing.Size(110, 24)
        Me.btnLoeschen.TabIndex = 6
        Me.btnLoeschen.Text = "Suche &löschen"
        '
        'grdKriterien
        '
        Me.grdKriterien.AllowUserToAddRows = False
        Me.grdKriterien.AllowUserToDeleteRows = False
        Me.grdKriterien.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdKriterien.AutoGenerateColumns = False
        Me.grdKriterien.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.grdKriterien.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colFeld, Me.colAndor, Me.colOp1, Me.colDaten1, Me.colOp2, Me.colDaten2})
        Me.grdKriterien.Location = New System.Drawing.Point(12, 106)
        Me.grdKriterien.Name = "grdKriterien"
        Me.grdKriterien.RowHeadersVisible = False
        Me.grdKriterien.Size = New System.Drawing.Size(628, 196)
        Me.grdKriterien.TabIndex = 7
        '
        'colFeld
        '
        Me.colFeld.DataPropertyName = "bezeichnung"
        Me.colFeld.HeaderText = "Feld"
        Me.colFeld.Name = "colFeld"
        Me.colFeld.ReadOnly = True
        '
        'colAndor
        '
        Me.colAndor.DataPropertyName = "andor"
        Me.colAndor.HeaderText = "und/oder"
        Me.colAndor.Items.AddRange(New Object() {"und", "oder"})
        Me.colAndor.Name = "colAndor"
        '
        'colOp1
        '
        Me.colOp1.DataPropertyName = "op1"
        Me.colOp1.HeaderText = "Operator"
        Me.colOp1.Items.AddRange(New Object() {"=", "<>", "<", "<=", ">", ">=", "wie"})
        Me.colOp1.Name = "colOp1"
        '
        'colDaten1
        '
        Me.colDaten1.DataPropertyName = "daten1"
        Me.colDaten1.HeaderText = "Wert"
        Me.colDaten1.MaxInputLength = 50
        Me.colDaten1.Name = "colDaten1"
        '
        'colOp2
        '
        Me.colOp2.DataPropertyName = "op2"
        Me.colOp2.HeaderText = "und Operator"
        Me.colOp2.Items.AddRange(New Object() {"=", "<>", "<", "<=", ">", ">=", "wie"})
        Me.colOp2.Name = "colOp2"
        '
        'colDaten2
        '
        Me.colDaten2.DataPropertyName = "daten2"
        Me.colDaten2.HeaderText = "Wert"
        Me.colDaten2.MaxInputLength = 50
        Me.colDaten2.Name = "colDaten2"
        '
        'btnAusfuehren
        '
        Me.btnAusfuehren.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAusfuehren.Location = New System.Drawing.Point(530, 308)
        Me.btnAusfuehren.Name = "btnAusfuehren"
        Me.btnAusfuehren.Size = New System.Drawing.Size(110, 24)
        Me.btnAusfuehren.TabIndex = 8
        Me.btnAusfuehren.Text = "S&uchen"
        '
        'grdTreffer
        '
        Me.grdTreffer.AllowUserToAddRows = False
        Me.grdTreffer.AllowUserToDeleteRows = False
        Me.grdTreffer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdTreffer.Location = New System.Drawing.Point(12, 338)
        Me.grdTreffer.Name = "grdTreffer"
        Me.grdTreffer.ReadOnly = True
        Me.grdTreffer.RowHeadersVisible = False
        Me.grdTreffer.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdTreffer.Size = New System.Drawing.Size(628, 210)
        Me.grdTreffer.TabIndex = 9
        '
        'frmSearchDoc
        '
        Me.AcceptButton = Me.btnSuchen
        Me.ClientSize = New System.Drawing.Size(652, 560)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblbcknr, Me.txtbcknr, Me.btnSuchen, Me.lblSuchprofil, Me.cbSuchprofil, Me.btnSpeichern, Me.btnLoeschen, Me.grdKriterien, Me.btnAusfuehren, Me.grdTreffer})
        Me.Name = "frmSearchDoc"
        Me.Text = "Dokument suchen"
        CType(Me.grdKriterien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdTreffer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
