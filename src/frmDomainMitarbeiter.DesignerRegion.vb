Imports System.Data.SqlClient

Partial Public Class frmDomainMitarbeiter
    Inherits System.Windows.Forms.Form

#Region "Designer Code"

#End Region

End Class
