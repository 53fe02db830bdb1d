Partial Public Class frmMD

    ''' <summary>Prints an Office document of the list at once (Button2_Click), through clsDivFnkt.print_office.</summary>
    Private Sub print_office(ByVal dokumentid As String, ByVal formx As Form, ByVal ShowMsg As Boolean)
        Globals.DivFnkt.print_office(dokumentid, formx, ShowMsg)
    End Sub

End Class
