Imports System.Data.SqlClient
Imports C1.Win.C1TrueDBGrid

Partial Public Class frmRolleDokumentTyp
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code"

#End Region

End Class
