<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class _Form2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlbck = New System.Windows.Forms.Panel
        Me.rbkeineUebergabe = New System.Windows.Forms.RadioButton
        Me.rbbckversand = New System.Windows.Forms.RadioButton
        Me.rbbckbldossier = New System.Windows.Forms.RadioButton
        Me.pnleinzeldokument = New System.Windows.Forms.Panel
        Me.rbphysischisesDossier = New System.Windows.Forms.RadioButton
        Me.RBEinzelPersoenlich = New System.Windows.Forms.RadioButton
        Me.rbeinzelblversand = New System.Windows.Forms.RadioButton
        Me.rbeinzelbldossier = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.rbDossier = New System.Windows.Forms.RadioButton
        Me.rbVersand = New System.Windows.Forms.RadioButton
        Me.RBPersönlich = New System.Windows.Forms.RadioButton
        Me.RBPhysisch = New System.Windows.Forms.RadioButton
        Me.pnlbck.SuspendLayout()
        Me.pnleinzeldokument.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlbck
        '
        Me.pnlbck.Controls.Add(Me.rbkeineUebergabe)
        Me.pnlbck.Controls.Add(Me.rbbckversand)
        Me.pnlbck.Controls.Add(Me.rbbckbldossier)
        Me.pnlbck.Location = New System.Drawing.Point(33, 25)
        Me.pnlbck.Name = "pnlbck"
        Me.pnlbck.Size = New System.Drawing.Size(272, 80)
        Me.pnlbck.TabIndex = 7
        Me.pnlbck.Visible = False
        '
        'rbkeineUebergabe
        '
        Me.rbkeineUebergabe.Location = New System.Drawing.Point(8, 55)
        Me.rbkeineUebergabe.Name = "rbkeineUebergabe"
        Me.rbkeineUebergabe.Size = New System.Drawing.Size(256, 24)
        Me.rbkeineUebergabe.TabIndex = 2
        Me.rbkeineUebergabe.Text = "Keine Übergabe an den Kunden"
        '
        'rbbckversand
        '
        Me.rbbckversand.Location = New System.Drawing.Point(8, 30)
        Me.rbbckversand.Name = "rbbckversand"
        Me.rbbckversand.Size = New System.Drawing.Size(208, 24)
        Me.rbbckversand.TabIndex = 1
        Me.rbbckversand.Text = "Versand/persönliche Aushändigung"
        '
        'rbbckbldossier
        '
        Me.rbbckbldossier.Location = New System.Drawing.Point(8, 6)
        Me.rbbckbldossier.Name = "rbbckbldossier"
        Me.rbbckbldossier.Size = New System.Drawing.Size(264, 24)
        Me.rbbckbldossier.TabIndex = 0
        Me.rbbckbldossier.Text = "Ablage im elektronischen Banklagernd-Dossier"
        '
        'pnleinzeldokument
        '
        Me.pnleinzeldokument.Controls.Add(Me.rbphysischisesDossier)
        Me.pnleinzeldokument.Controls.Add(Me.RBEinzelPersoenlich)
        Me.pnleinzeldokument.Controls.Add(Me.rbeinzelblversand)
        Me.pnleinzeldokument.Controls.Add(Me.rbeinzelbldossier)
        Me.pnleinzeldokument.Location = New System.Drawing.Point(308, 87)
        Me.pnleinzeldokument.Name = "pnleinzeldokument"
        Me.pnleinzeldokument.Size = New System.Drawing.Size(272, 88)
        Me.pnleinzeldokument.TabIndex = 8
        Me.pnleinzeldokument.Visible = False
        '
        'rbphysischisesDossier
        '
        Me.rbphysischisesDossier.Location = New System.Drawing.Point(8, 66)
        Me.rbphysischisesDossier.Name = "rbphysischisesDossier"
        Me.rbphysischisesDossier.Size = New System.Drawing.Size(192, 24)
        Me.rbphysischisesDossier.TabIndex = 6
        Me.rbphysischisesDossier.Text = "Ablage im physischen Dossier"
        '
        'RBEinzelPersoenlich
        '
        Me.RBEinzelPersoenlich.Location = New System.Drawing.Point(8, 43)
        Me.RBEinzelPersoenlich.Name = "RBEinzelPersoenlich"
        Me.RBEinzelPersoenlich.Size = New System.Drawing.Size(192, 24)
        Me.RBEinzelPersoenlich.TabIndex = 5
        Me.RBEinzelPersoenlich.Text = "Persönliche Aushändigung"
        '
        'rbeinzelblversand
        '
        Me.rbeinzelblversand.Location = New System.Drawing.Point(8, 23)
        Me.rbeinzelblversand.Name = "rbeinzelblversand"
        Me.rbeinzelblversand.Size = New System.Drawing.Size(208, 24)
        Me.rbeinzelblversand.TabIndex = 1
        Me.rbeinzelblversand.Text = "Versand an eine Zustelladresse"
        '
        'rbeinzelbldossier
        '
        Me.rbeinzelbldossier.Location = New System.Drawing.Point(8, 3)
        Me.rbeinzelbldossier.Name = "rbeinzelbldossier"
        Me.rbeinzelbldossier.Size = New System.Drawing.Size(264, 24)
        Me.rbeinzelbldossier.TabIndex = 0
        Me.rbeinzelbldossier.Text = "Ablage im physischen Banklagernd-Dossier"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RBPhysisch)
        Me.GroupBox2.Controls.Add(Me.rbDossier)
        Me.GroupBox2.Controls.Add(Me.rbVersand)
        Me.GroupBox2.Controls.Add(Me.RBPersönlich)
        Me.GroupBox2.Location = New System.Drawing.Point(260, 79)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(368, 104)
        Me.GroupBox2.TabIndex = 9
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Weiterleitung"
        '
        'rbDossier
        '
        Me.rbDossier.Location = New System.Drawing.Point(8, 16)
        Me.rbDossier.Name = "rbDossier"
        Me.rbDossier.Size = New System.Drawing.Size(280, 24)
        Me.rbDossier.TabIndex = 1
        Me.rbDossier.Text = "Ablage im elektronischen Banklagernd-Dossier"
        '
        'rbVersand
        '
        Me.rbVersand.Location = New System.Drawing.Point(8, 35)
        Me.rbVersand.Name = "rbVersand"
        Me.rbVersand.Size = New System.Drawing.Size(192, 24)
        Me.rbVersand.TabIndex = 2
        Me.rbVersand.Text = "Versand an eine Zustelladresse"
        '
        'RBPersönlich
        '
        Me.RBPersönlich.Location = New System.Drawing.Point(8, 54)
        Me.RBPersönlich.Name = "RBPersönlich"
        Me.RBPersönlich.Size = New System.Drawing.Size(192, 24)
        Me.RBPersönlich.TabIndex = 3
        Me.RBPersönlich.Text = "Persönliche Aushändigung"
        '
        'RBPhysisch
        '
        Me.RBPhysisch.Location = New System.Drawing.Point(8, 74)
        Me.RBPhysisch.Name = "RBPhysisch"
        Me.RBPhysisch.Size = New System.Drawing.Size(192, 24)
        Me.RBPhysisch.TabIndex = 10
        Me.RBPhysisch.Text = "Ablage im physischen Dossier"
        '
        '_Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(889, 262)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.pnleinzeldokument)
        Me.Controls.Add(Me.pnlbck)
        Me.Name = "_Form2"
        Me.Text = "_Form2"
        Me.pnlbck.ResumeLayout(False)
        Me.pnleinzeldokument.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlbck As System.Windows.Forms.Panel
    Friend WithEvents rbkeineUebergabe As System.Windows.Forms.RadioButton
    Friend WithEvents rbbckversand As System.Windows.Forms.RadioButton
    Friend WithEvents rbbckbldossier As System.Windows.Forms.RadioButton
    Friend WithEvents pnleinzeldokument As System.Windows.Forms.Panel
    Friend WithEvents rbphysischisesDossier As System.Windows.Forms.RadioButton
    Friend WithEvents RBEinzelPersoenlich As System.Windows.Forms.RadioButton
    Friend WithEvents rbeinzelblversand As System.Windows.Forms.RadioButton
    Friend WithEvents rbeinzelbldossier As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rbDossier As System.Windows.Forms.RadioButton
    Friend WithEvents rbVersand As System.Windows.Forms.RadioButton
    Friend WithEvents RBPersönlich As System.Windows.Forms.RadioButton
    Friend WithEvents RBPhysisch As System.Windows.Forms.RadioButton
End Class
