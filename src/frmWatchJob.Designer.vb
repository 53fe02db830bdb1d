Partial Class frmWatchJob
    Inherits System.Windows.Forms.Form

    'Überschreibungen bereinigen die Komponentenliste.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Erforderlich für den Windows Form-Designer.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Methode ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Timers.Timer
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblpartner As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbverarbeitung As System.Windows.Forms.ComboBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWatchJob))
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Timers.Timer
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblpartner = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cbverarbeitung = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        CType(Me.Timer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(136, 120)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "OK"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(376, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Die COLD-Druckaufbereitung ist abgeschlossen."
        '
        'Timer1
        '
        Me.Timer1.Interval = 30000
        Me.Timer1.SynchronizingObject = Me
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 23)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Partner:"
        '
        'lblpartner
        '
        Me.lblpartner.Location = New System.Drawing.Point(56, 8)
        Me.lblpartner.Name = "lblpartner"
        Me.lblpartner.Size = New System.Drawing.Size(336, 23)
        Me.lblpartner.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 23)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Weitere Verarbeitung:"
        '
        'cbverarbeitung
        '
        Me.cbverarbeitung.Items.AddRange(New Object() {"Meldungsfenster schliessen", "Aushändigungs-Qu. und Dokumente drucken"})
        Me.cbverarbeitung.Location = New System.Drawing.Point(136, 72)
        Me.cbverarbeitung.Name = "cbverarbeitung"
        Me.cbverarbeitung.Size = New System.Drawing.Size(216, 21)
        Me.cbverarbeitung.TabIndex = 5
        Me.cbverarbeitung.Text = "ComboBox1"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 50)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(376, 18)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Bitte nehmen Sie mit dem Dokumenten-Management QUAVAREL Kontakt auf."
        Me.Label4.Visible = False
        '
        'frmWatchJob
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(360, 149)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cbverarbeitung)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblpartner)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmWatchJob"
        Me.ShowInTaskbar = False
        Me.Text = "Druckaufbereitung abgeschlossen"
        Me.TopMost = True
        CType(Me.Timer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
