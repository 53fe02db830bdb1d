<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNotes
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
    Friend WithEvents grdNotizen As System.Windows.Forms.DataGridView
    Friend WithEvents txtNotiz As System.Windows.Forms.TextBox
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents lblAnzahl As System.Windows.Forms.Label
    Friend WithEvents btnSchliessen As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grdNotizen = New System.Windows.Forms.DataGridView
        Me.txtNotiz = New System.Windows.Forms.TextBox
        Me.pnlButtons = New System.Windows.Forms.Panel
        Me.lblAnzahl = New System.Windows.Forms.Label
        Me.btnSchliessen = New System.Windows.Forms.Button
        CType(Me.grdNotizen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'grdNotizen
        '
        Me.grdNotizen.AllowUserToAddRows = False
        Me.grdNotizen.AllowUserToDeleteRows = False
        Me.grdNotizen.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.grdNotizen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdNotizen.MultiSelect = False
        Me.grdNotizen.Name = "grdNotizen"
        Me.grdNotizen.ReadOnly = True
        Me.grdNotizen.RowHeadersVisible = False
        Me.grdNotizen.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'txtNotiz
        '
        Me.txtNotiz.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtNotiz.Height = 100
        Me.txtNotiz.Multiline = True
        Me.txtNotiz.Name = "txtNotiz"
        Me.txtNotiz.ReadOnly = True
        Me.txtNotiz.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.lblAnzahl)
        Me.pnlButtons.Controls.Add(Me.btnSchliessen)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Height = 40
        Me.pnlButtons.Name = "pnlButtons"
        '
        'lblAnzahl
        '
        Me.lblAnzahl.Location = New System.Drawing.Point(8, 12)
        Me.lblAnzahl.Name = "lblAnzahl"
        Me.lblAnzahl.Size = New System.Drawing.Size(200, 20)
        '
        'btnSchliessen
        '
        Me.btnSchliessen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnSchliessen.Location = New System.Drawing.Point(392, 8)
        Me.btnSchliessen.Name = "btnSchliessen"
        Me.btnSchliessen.Size = New System.Drawing.Size(100, 24)
        Me.btnSchliessen.Text = "Schliessen"
        '
        'frmNotes
        '
        Me.CancelButton = Me.btnSchliessen
        Me.ClientSize = New System.Drawing.Size(500, 360)
        Me.Controls.Add(Me.grdNotizen)
        Me.Controls.Add(Me.txtNotiz)
        Me.Controls.Add(Me.pnlButtons)
        Me.Name = "frmNotes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Notizen"
        CType(Me.grdNotizen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlButtons.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

End Class
