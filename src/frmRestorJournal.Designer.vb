<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRestorJournal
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
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnAktualisieren As System.Windows.Forms.Button
    Friend WithEvents btnSchliessen As System.Windows.Forms.Button
    Friend WithEvents JournalList As C1.Win.C1TrueDBGrid.C1TrueDBGrid

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnAktualisieren = New System.Windows.Forms.Button
        Me.btnSchliessen = New System.Windows.Forms.Button
        Me.JournalList = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        CType(Me.JournalList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnAktualisieren)
        Me.Panel1.Controls.Add(Me.btnSchliessen)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(600, 36)
        Me.Panel1.TabIndex = 0
        '
        'btnAktualisieren
        '
        Me.btnAktualisieren.Location = New System.Drawing.Point(8, 6)
        Me.btnAktualisieren.Name = "btnAktualisieren"
        Me.btnAktualisieren.Size = New System.Drawing.Size(96, 24)
        Me.btnAktualisieren.TabIndex = 1
        Me.btnAktualisieren.Text = "Aktualisieren"
        '
        'btnSchliessen
        '
        Me.btnSchliessen.Location = New System.Drawing.Point(112, 6)
        Me.btnSchliessen.Name = "btnSchliessen"
        Me.btnSchliessen.Size = New System.Drawing.Size(96, 24)
        Me.btnSchliessen.TabIndex = 2
        Me.btnSchliessen.Text = "Schliessen"
        '
        'JournalList
        '
        Me.JournalList.AllowAddNew = False
        Me.JournalList.AllowDelete = False
        Me.JournalList.AllowUpdate = False
        Me.JournalList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JournalList.Location = New System.Drawing.Point(0, 36)
        Me.JournalList.Name = "JournalList"
        Me.JournalList.Size = New System.Drawing.Size(600, 364)
        Me.JournalList.TabIndex = 3
        '
        'frmRestorJournal
        '
        Me.ClientSize = New System.Drawing.Size(600, 400)
        Me.Controls.Add(Me.JournalList)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmRestorJournal"
        Me.Text = "Restore-Journal"
        CType(Me.JournalList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

End Class
