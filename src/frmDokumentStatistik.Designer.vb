<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDokumentStatistik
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
    Friend WithEvents StatistikList As C1.Win.C1TrueDBGrid.C1TrueDBGrid

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.dtVon = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtBis = New System.Windows.Forms.DateTimePicker
        Me.btnAnzeigen = New System.Windows.Forms.Button
        Me.StatistikList = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        CType(Me.StatistikList, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'StatistikList
        '
        Me.StatistikList.AllowAddNew = False
        Me.StatistikList.AllowDelete = False
        Me.StatistikList.AllowUpdate = False
        Me.StatistikList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.StatistikList.Location = New System.Drawing.Point(0, 36)
        Me.StatistikList.Name = "StatistikList"
        Me.StatistikList.Size = New System.Drawing.Size(640, 384)
        Me.StatistikList.TabIndex = 4
        '
        'frmDokumentStatistik
        '
        Me.ClientSize = New System.Drawing.Size(640, 420)
        Me.Controls.Add(Me.StatistikList)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmDokumentStatistik"
        Me.Text = "Statistik auf Dokumentebene"
        CType(Me.StatistikList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
