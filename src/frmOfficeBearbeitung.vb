''' <summary>
''' Editing form whose Load handler does nothing.
''' </summary>
Public Class frmOfficeBearbeitung

    Private Sub frmOfficeBearbeitung_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
