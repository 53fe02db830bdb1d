''' <summary>
''' Relays a document-drop notification by raising Dokument_Dropend with the given parent id.
''' </summary>
Public Class Generic_Event_Handler
    Public Event Dokument_Dropend(ByVal parentid As Integer)
    Public Function Fire_Dokument_Dropend(ByVal parentid As Integer)
        RaiseEvent Dokument_Dropend(parentid)
    End Function

End Class
