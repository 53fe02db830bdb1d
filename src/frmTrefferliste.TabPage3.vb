' Adds to the form a tab page field whose events handlers can bind through Handles clauses.
Partial Public Class frmTrefferliste
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code"

    Private WithEvents TabPage3 As System.Windows.Forms.TabPage

#End Region


End Class
