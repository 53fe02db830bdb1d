<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLog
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
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtVon As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtBis As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnAnzeigen As System.Windows.Forms.Button
    Friend WithEvents LogList As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents txtMeldung As System.Windows.Forms.TextBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.dtVon = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtBis = New System.Windows.Forms.DateTimePicker
        Me.btnAnzeigen = New System.Windows.Forms.Button
        Me.LogList = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.txtMeldung = New System.Windows.Forms.TextBox
        CType(Me.LogList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.dtVon)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.dtBis)
        Me.Panel1.Controls.Add(Me.btnAnzeigen)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(640, 36)
        Me.Panel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 16)
        Me.Label1.Text = "Von"
        '
        'dtVon
        '
        Me.dtVon.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtVon.Location = New System.Drawing.Point(40, 8)
        Me.dtVon.Name = "dtVon"
        Me.dtVon.Size = New System.Drawing.Size(100, 20)
        Me.dtVon.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(152, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 16)
        Me.Label2.Text = "Bis"
        '
        'dtBis
        '
        Me.dtBis.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtBis.Location = New System.Drawing.Point(184, 8)
        Me.dtBis.Name = "dtBis"
        Me.dtBis.Size = New System.Drawing.Size(100, 20)
        Me.dtBis.TabIndex = 2
        '
        'btnAnzeigen
        '
        Me.btnAnzeigen.Location = New System.Drawing.Point(296, 6)
        Me.btnAnzeigen.Name = "btnAnzeigen"
        Me.btnAnzeigen.Size = New System.Drawing.Size(88, 24)
        Me.btnAnzeigen.TabIndex = 3
        Me.btnAnzeigen.Text = "Anzeigen"
        '
        'LogList
        '
        Me.LogList.AllowAddNew = False
        Me.LogList.AllowDelete = False
        Me.LogList.AllowUpdate = False
        Me.LogList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LogList.Location = New System.Drawing.Point(0, 36)
        Me.LogList.Name = "LogList"
        Me.LogList.Size = New System.Drawing.Size(640, 284)
        Me.LogList.TabIndex = 4
        '
        'txtMeldung
        '
        Me.txtMeldung.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtMeldung.Location = New System.Drawing.Point(0, 320)
        Me.txtMeldung.Multiline = True
        Me.txtMeldung.Name = "txtMeldung"
        Me.txtMeldung.ReadOnly = True
        Me.txtMeldung.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMeldung.Size = New System.Drawing.Size(640, 100)
        Me.txtMeldung.TabIndex = 5
        '
        'frmLog
        '
        Me.ClientSize = New System.Drawing.Size(640, 420)
        Me.Controls.Add(Me.LogList)
        Me.Controls.Add(Me.txtMeldung)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmLog"
        Me.Text = "Log-Datei"
        CType(Me.LogList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
