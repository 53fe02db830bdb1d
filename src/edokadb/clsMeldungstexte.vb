Namespace edokadb
    ''' <summary>
    ''' The rows of table meldungstexte, read through the procedure pr_meldungstexte_SelectAll.
    ''' </summary>
    Public Class clsMeldungstexte
        Inherits clsDBInteractionBase

        Public Overrides Function SelectAll() As DataTable
            Return ExecProc("meldungstexte", "SelectAll")
        End Function
    End Class
End Namespace
