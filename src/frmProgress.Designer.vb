Partial Class frmProgress
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents Info As System.Windows.Forms.Label
    Friend WithEvents lblproz As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Bar1a As MyProgressbar
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Info = New System.Windows.Forms.Label
        Me.Bar1a = New MyProgressbar
        Me.lblproz = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Info
        '
        Me.Info.Location = New System.Drawing.Point(8, 16)
        Me.Info.Name = "Info"
        Me.Info.Size = New System.Drawing.Size(392, 23)
        Me.Info.TabIndex = 1
        Me.Info.Text = "Label1"
        '
        'Bar1a
        '
        Me.Bar1a.Location = New System.Drawing.Point(8, 32)
        Me.Bar1a.Name = "Bar1a"
        Me.Bar1a.Size = New System.Drawing.Size(392, 21)
        Me.Bar1a.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.Bar1a.TabIndex = 3
        '
        'lblproz
        '
        Me.lblproz.AutoSize = True
        Me.lblproz.Location = New System.Drawing.Point(189, 0)
        Me.lblproz.Name = "lblproz"
        Me.lblproz.Size = New System.Drawing.Size(24, 13)
        Me.lblproz.TabIndex = 5
        Me.lblproz.Text = "0 %"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblproz)
        Me.Panel1.Location = New System.Drawing.Point(8, 58)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(392, 13)
        Me.Panel1.TabIndex = 5
        '
        'frmProgress
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(408, 83)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Bar1a)
        Me.Controls.Add(Me.Info)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmProgress"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fortschrittsanzeige"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
