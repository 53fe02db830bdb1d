Namespace edokadb
    ''' <summary>
    ''' Table dokumentstatus: allowed statuses per document type; the calls live in clsMyDokumentstatus.
    ''' </summary>
    Public Class clsDokumentstatus
        Inherits clsDBInteractionBase
    End Class
End Namespace
