''' <summary>
''' The journals of the EDOKA import (one line per imported file of an external application); they
''' are read, not edited.
''' </summary>
Public Class frmEDOKA_Import

    Private Sub frmEDOKA_Import_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TableName = "fa_journal"
        DomainList.AllowAddNew = False
        DomainList.AllowDelete = False
        DomainList.AllowUpdate = False
    End Sub

End Class
