<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMehrfachdruck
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
    Friend WithEvents OnDemand As AxARSOLELib.AxArsOle
    Friend WithEvents lstProtokoll As System.Windows.Forms.ListBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.OnDemand = New AxARSOLELib.AxArsOle
        Me.lstProtokoll = New System.Windows.Forms.ListBox
        CType(Me.OnDemand, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OnDemand
        '
        Me.OnDemand.ContainingControl = Me
        Me.OnDemand.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OnDemand.Enabled = True
        Me.OnDemand.Name = "OnDemand"
        Me.OnDemand.TabIndex = 0
        '
        'lstProtokoll
        '
        Me.lstProtokoll.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lstProtokoll.IntegralHeight = False
        Me.lstProtokoll.Name = "lstProtokoll"
        Me.lstProtokoll.Size = New System.Drawing.Size(500, 120)
        Me.lstProtokoll.TabIndex = 1
        '
        'frmMehrfachdruck
        '
        Me.ClientSize = New System.Drawing.Size(500, 360)
        Me.Controls.Add(Me.OnDemand)
        Me.Controls.Add(Me.lstProtokoll)
        Me.Name = "frmMehrfachdruck"
        Me.ShowInTaskbar = False
        Me.Text = "Mehrfachdruck"
        CType(Me.OnDemand, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

End Class
