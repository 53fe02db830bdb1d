' Status workflow of a document: initial status, status history, cancelling, messages to the responsible person.
Public Class Statushandling
    Implements IDisposable

    Public Property BemerkungVerantwortlicher As String = ""

    Public Sub Status_Erstellen(ByVal dokumentid As String, ByVal useBLStatus As Boolean)
    End Sub

    Public Sub insert_history_status(ByVal statusnr As Integer, ByVal dokumentid As String, ByVal mitarbeiternr As Integer)
    End Sub

    Public Sub set_aufgehoben(ByVal dokumentid As String)
    End Sub

    Public Function get_coldindex_and_statusnr(ByVal dokumentid As String, ByVal bedingteRetournierung As Boolean, ByVal nurStatus As Boolean) As DataTable
        Return New DataTable
    End Function

    Public Sub Meldung_Verantwortlicher(ByVal dokumentid As String, ByVal mitarbeiternr As Integer)
    End Sub

    Public Sub Meldung_Status(ByVal dokumentid As String, ByVal statusnr As Integer)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub
End Class
