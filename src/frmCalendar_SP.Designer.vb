<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCalendar_SP
   Inherits System.Windows.Forms.Form

   'Form overrides dispose to clean up the component list.
   Protected Overrides Sub Dispose(ByVal disposing As Boolean)
      If disposing Then
         If Not (components Is Nothing) Then
            components.Dispose()
         End If
      End If
      MyBase.Dispose(disposing)
   End Sub
   Friend WithEvents MonthCalendar1 As System.Windows.Forms.MonthCalendar

   Friend WithEvents btnAbbruch As System.Windows.Forms.Button
   Friend WithEvents Button1 As System.Windows.Forms.Button
   Friend WithEvents Panel1 As System.Windows.Forms.Panel

   'Required by the Windows Form Designer
   Private components As System.ComponentModel.IContainer

   'NOTE: The following procedure is required by the Windows Form Designer
   'It can be modified using the Windows Form Designer.  
   'Do not modify it using the code editor.
   <System.Diagnostics.DebuggerStepThrough()> _
   Private Sub InitializeComponent()
      Me.MonthCalendar1 = New System.Windows.Forms.MonthCalendar
      Me.btnAbbruch = New System.Windows.Forms.Button
      Me.Button1 = New System.Windows.Forms.Button
      Me.Panel1 = New System.Windows.Forms.Panel
      Me.Panel1.SuspendLayout()
      Me.SuspendLayout()
      '
      'MonthCalendar1
      '
      Me.MonthCalendar1.Location = New System.Drawing.Point(3, 0)
      Me.MonthCalendar1.Name = "MonthCalendar1"
      Me.MonthCalendar1.ShowTodayCircle = False
      Me.MonthCalendar1.TabIndex = 0
      '
      'btnAbbruch
      '
      Me.btnAbbruch.DialogResult = System.Windows.Forms.DialogResult.Cancel
      Me.btnAbbruch.Location = New System.Drawing.Point(3, 160)
      Me.btnAbbruch.Name = "btnAbbruch"
      Me.btnAbbruch.TabIndex = 1
      Me.btnAbbruch.Text = "&Abbruch"
      '
      'Button1
      '
      Me.Button1.DialogResult = System.Windows.Forms.DialogResult.OK
      Me.Button1.Location = New System.Drawing.Point(119, 160)
      Me.Button1.Name = "Button1"
      Me.Button1.TabIndex = 2
      Me.Button1.Text = "&OK"
      '
      'Panel1
      '
      Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.MonthCalendar1, Me.btnAbbruch, Me.Button1})
      Me.Panel1.Name = "Panel1"
      Me.Panel1.Size = New System.Drawing.Size(200, 192)
      Me.Panel1.TabIndex = 3
      '
      'frmCalendar_SP
      '
      Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
      Me.ClientSize = New System.Drawing.Size(200, 192)
      Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Panel1})
      Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
      Me.Name = "frmCalendar_SP"
      Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
      Me.Text = "Datum auswählen"
      Me.Panel1.ResumeLayout(False)
      Me.ResumeLayout(False)

   End Sub

End Class
