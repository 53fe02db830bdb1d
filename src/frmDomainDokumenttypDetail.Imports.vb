#Region " Imports "

Imports System
Imports EDOKADAL.UserTools

Imports System.Data.SqlClient

#End Region

Partial Public Class frmDomainDokumenttypDetail
    Inherits System.Windows.Forms.Form

End Class
