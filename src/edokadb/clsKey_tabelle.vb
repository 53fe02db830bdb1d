Namespace edokadb
    ''' <summary>
    ''' Table key_tabelle: key table (next free keys per table); get_dbkey lives in clsMyKey_Tabelle.
    ''' </summary>
    Public Class clsKey_tabelle
        Inherits clsDBInteractionBase
    End Class
End Namespace
