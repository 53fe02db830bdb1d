<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDomainVorlagenfeldregel
    Inherits _frmDomainEditor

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
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.SuspendLayout()
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.Text = "Übernehmen"
        Me.ToolBarButton3.ToolTipText = "Ausgewählte Regeln übernehmen"
        Me.ToolBar1.Buttons.Add(Me.ToolBarButton3)
        '
        'frmDomainVorlagenfeldregel
        '
        Me.Name = "frmDomainVorlagenfeldregel"
        Me.Text = "Vorlagenfeldregeln"
        Me.ResumeLayout(False)
    End Sub

End Class
