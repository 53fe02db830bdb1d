''' <summary>
''' Status workflow of a document: its first status, the status history (table statushistory), cancelling
''' ("aufgehoben") and the messages to the responsible person. Every call runs on its own connection, so it may be
''' used from the document watcher's timer thread as well.
''' </summary>
Public Class Statushandling
    Implements IDisposable

    ''' <summary>Remark sent along by Meldung_Verantwortlicher.</summary>
    Public Property BemerkungVerantwortlicher As String = ""

    ''' <summary>Runs a procedure with the given name/value pairs and returns its first result set.</summary>
    Friend Shared Function Prozedur(ByVal name As String, ByVal ParamArray werte() As Object) As DataTable
        Dim t As New DataTable
        Using cn As New SqlClient.SqlConnection(Globals.sConnectionString), cmd As New SqlClient.SqlCommand(name, cn)
            cmd.CommandType = CommandType.StoredProcedure
            For i As Integer = 0 To werte.Length - 2 Step 2
                cmd.Parameters.AddWithValue(CStr(werte(i)), If(werte(i + 1), DBNull.Value))
            Next
            Using da As New SqlClient.SqlDataAdapter(cmd)
                da.Fill(t)
            End Using
        End Using
        Return t
    End Function

    ''' <summary>Gives a new document the first status of its document type's status type and records it.</summary>
    Public Sub Status_Erstellen(ByVal dokumentid As String, ByVal useBLStatus As Boolean)
        Prozedur("sp_status_erstellen", "@dokumentid", dokumentid, "@blstatus", useBLStatus, "@mitarbeiternr", CInt(Globals.MitarbeiterNr))
    End Sub

    ''' <summary>Records status statusnr of the document with mitarbeiternr as the person responsible and makes it current.</summary>
    Public Sub insert_history_status(ByVal statusnr As Integer, ByVal dokumentid As String, ByVal mitarbeiternr As Integer)
        Prozedur("sp_status_history_insert", "@dokumentid", dokumentid, "@statusnr", statusnr, "@verantwortlich", mitarbeiternr, "@mutierer", CInt(Globals.MitarbeiterNr))
    End Sub

    ''' <summary>Sets the document to the status "aufgehoben" of its status type.</summary>
    Public Sub set_aufgehoben(ByVal dokumentid As String)
        Prozedur("sp_status_aufgehoben", "@dokumentid", dokumentid, "@mitarbeiternr", CInt(Globals.MitarbeiterNr))
    End Sub

    ''' <summary>
    ''' The COLD index rows of the document (dokumentcoldindexwert) with its status number, optionally with those of its
    ''' conditional-return document and only the active ones.
    ''' </summary>
    Public Function get_coldindex_and_statusnr(ByVal dokumentid As String, ByVal inkl_bedr As Boolean, ByVal nur_aktive As Boolean) As DataTable
        Return Prozedur("sp_status_coldindex", "@dokumentid", dokumentid, "@inkl_bedr", inkl_bedr, "@nur_aktive", nur_aktive)
    End Function

    ''' <summary>Tells mitarbeiternr that the document now lies with him or her, with BemerkungVerantwortlicher.</summary>
    Public Sub Meldung_Verantwortlicher(ByVal dokumentid As String, ByVal mitarbeiternr As Integer)
        Dim info As DataTable = Prozedur("sp_status_dokumentinfo", "@dokumentid", dokumentid, "@statusnr", 0)
        If info.Rows.Count = 0 Then Exit Sub
        Senden(mitarbeiternr, "Dokument zur Bearbeitung: " & info.Rows(0)("bezeichnung").ToString, BemerkungVerantwortlicher, dokumentid)
    End Sub

    ''' <summary>Tells the document's responsible person that the document got status statusnr.</summary>
    Public Sub Meldung_Status(ByVal dokumentid As String, ByVal statusnr As Integer)
        Dim info As DataTable = Prozedur("sp_status_dokumentinfo", "@dokumentid", dokumentid, "@statusnr", statusnr)
        If info.Rows.Count = 0 OrElse IsDBNull(info.Rows(0)("verantwortlich")) Then Exit Sub
        Senden(CInt(info.Rows(0)("verantwortlich")), "Statusänderung: " & info.Rows(0)("bezeichnung").ToString, "Neuer Status: " & info.Rows(0)("status").ToString, dokumentid)
    End Sub

    Private Sub Senden(ByVal empfaenger As Integer, ByVal betreff As String, ByVal meldung As String, ByVal dokumentid As String)
        Prozedur("SP_message_insert", "@absender", CInt(Globals.MitarbeiterNr), "@empfaenger", empfaenger, "@betreff", betreff,
                 "@meldung", meldung, "@dokumentid", dokumentid, "@status", 0, "@weiterleiten", 1, "@typ", 0)
    End Sub

    ''' <summary>Nothing is held between calls.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub
End Class
