Namespace edokadb
    ''' <summary>
    ''' The rows of table spalten, read through the procedure pr_spalten_SelectAll.
    ''' </summary>
    Public Class clsSpalten
        Inherits clsDBInteractionBase

        Public Overrides Function SelectAll() As DataTable
            Return ExecProc("spalten", "SelectAll")
        End Function
    End Class
End Namespace
