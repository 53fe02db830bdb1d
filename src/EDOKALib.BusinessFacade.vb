' EDOKALib.BusinessFacade: parameters from table "parameter", message texts from "meldungstexte" and
' the logged-in user, as far as ElneVex calls them.
Namespace Global.EDOKALib.BusinessFacade

    Public Class Parameter
        Private m_Wert As String
        Public Property Wert() As String
            Get
                Return m_Wert
            End Get
            Set(ByVal Value As String)
                m_Wert = Value
            End Set
        End Property
    End Class

    Public NotInheritable Class Config
        ''' <summary>The active row of table parameter with this bezeichnung; Nothing if there is none.</summary>
        Public Shared Function GetParameter(ByVal name As String) As Parameter
            Using cn As New SqlClient.SqlConnection(Global.ElneVex.Globals.sConnectionString)
                Using cmd As New SqlClient.SqlCommand("SELECT wert FROM parameter WHERE bezeichnung = @bezeichnung AND aktiv = 1", cn)
                    cmd.Parameters.Add(New SqlClient.SqlParameter("@bezeichnung", SqlDbType.VarChar, 255)).Value = name
                    cn.Open()
                    Dim o As Object = cmd.ExecuteScalar()
                    If o Is Nothing Then Return Nothing
                    Dim p As New Parameter
                    If o Is DBNull.Value Then p.Wert = "" Else p.Wert = CStr(o)
                    Return p
                End Using
            End Using
        End Function
    End Class

    Public NotInheritable Class Meldungstext
        Public Enum Enum_MeldungId
            Ausndigungsdruck_unbekannter_Fehler_t0304 = 304
        End Enum

        ''' <summary>Text (inhalt) of message meldungstextnr = id in the user's language; "" if there is none.</summary>
        Public Shared Function GetInhaltById(ByVal id As Integer) As String
            Using cn As New SqlClient.SqlConnection(Global.ElneVex.Globals.sConnectionString)
                Using cmd As New SqlClient.SqlCommand("SELECT inhalt FROM meldungstexte WHERE meldungstextnr = @id ORDER BY CASE WHEN sprache = @sprache THEN 0 ELSE 1 END", cn)
                    cmd.Parameters.Add(New SqlClient.SqlParameter("@id", SqlDbType.Int)).Value = id
                    cmd.Parameters.Add(New SqlClient.SqlParameter("@sprache", SqlDbType.Int)).Value = Global.ElneVex.Globals.Sprache
                    cn.Open()
                    Dim o As Object = cmd.ExecuteScalar()
                    If o Is Nothing OrElse o Is DBNull.Value Then Return ""
                    Return CStr(o)
                End Using
            End Using
        End Function
    End Class

    ''' <summary>
    ''' The logged-in employee. Journalisierung (separate log level and text-file log) is on for the
    ''' employees listed in parameter "Journalisierung" (Mitarbeiternr separated by ";" or ",").
    ''' </summary>
    Public Class AktuellerBenutzer
        Private Shared m_MitarbeiterNr As Integer
        Private Shared m_Journalisierung As Boolean

        Public Sub New(ByVal mitarbeiterNr As Integer)
            m_MitarbeiterNr = mitarbeiterNr
            m_Journalisierung = False
            Dim p As Parameter = Config.GetParameter("Journalisierung")
            If Not p Is Nothing Then
                For Each s As String In p.Wert.Split(New Char() {";"c, ","c})
                    If s.Trim = mitarbeiterNr.ToString Then m_Journalisierung = True
                Next
            End If
        End Sub

        Public Shared ReadOnly Property MitarbeiterNr() As Integer
            Get
                Return m_MitarbeiterNr
            End Get
        End Property

        Public Shared ReadOnly Property Journalisierung() As Boolean
            Get
                Return m_Journalisierung
            End Get
        End Property
    End Class

End Namespace
