' QUAVARELLib.Errorhandling: tracing of ElneVex into a text file and into table "errorlog".
Namespace Global.QUAVARELLib.Errorhandling

    ''' <summary>Switches tracing on (True) or off (False) for the whole program.</summary>
    Public Class Config
        ''' <summary>
        ''' Read by TraceHelper.Msg on every call; being Shared, each new Config sets it for the
        ''' whole program.
        ''' </summary>
        Friend Shared Aktiv As Boolean = True

        Public Sub New(ByVal aktiv As Boolean)
            Config.Aktiv = aktiv
        End Sub
    End Class

    ''' <summary>The trace targets: a text file and the table errorlog of a database.</summary>
    Public Class Tracer
        ''' <summary>
        ''' All fields are Shared, so every Tracer instance and call writes to the same targets.
        ''' </summary>
        Private Shared m_Datei As IO.StreamWriter
        Private Shared m_ConnectionString As String
        Private Shared m_Benutzer As String
        ''' <summary>
        ''' Guards the file writer so StartLoggingToTextFile cannot close it while Write is writing
        ''' a line.
        ''' </summary>
        Private Shared ReadOnly m_Lock As New Object

        Public Sub New()
        End Sub

        Public Shared Sub StartLoggingToTextFile(ByVal filename As String, ByVal append As Boolean)
            SyncLock m_Lock
                ' An open file is closed first, so a second call switches files instead of leaving
                ' the old one open.
                If Not m_Datei Is Nothing Then m_Datei.Close()
                m_Datei = New IO.StreamWriter(filename, append)
                ' AutoFlush writes each line out at once instead of holding it in the buffer.
                m_Datei.AutoFlush = True
            End SyncLock
        End Sub

        Public Shared Sub StartLoggingToDatabase(ByVal connectionString As String, ByVal benutzer As String)
            ' Not locked; an empty or never-set string turns the database target off in Write.
            m_ConnectionString = connectionString
            m_Benutzer = benutzer
        End Sub

        Friend Shared Sub Write(ByVal quelle As String, ByVal meldung As String, ByVal level As TraceLevel)
            ' The time is taken once, so the file line and the table row carry the same moment.
            Dim jetzt As DateTime = Now
            SyncLock m_Lock
                If Not m_Datei Is Nothing Then
                    m_Datei.WriteLine(jetzt.ToString("yyyy-MM-dd HH:mm:ss") & vbTab & level.ToString & vbTab & m_Benutzer & vbTab & quelle & vbTab & meldung)
                End If
            End SyncLock
            ' In VB an unset (Nothing) string also equals "", so tracing to the table starts only
            ' after StartLoggingToDatabase.
            If m_ConnectionString = "" Then Exit Sub
            Try
                Using cn As New SqlClient.SqlConnection(m_ConnectionString)
                    Using cmd As New SqlClient.SqlCommand("INSERT INTO errorlog (datum, mitarbeiternr, level, quelle, meldung) VALUES (@datum, @mitarbeiternr, @level, @quelle, @meldung)", cn)
                        cmd.Parameters.Add(New SqlClient.SqlParameter("@datum", SqlDbType.DateTime)).Value = jetzt
                        ' The user text given to StartLoggingToDatabase goes in as VarChar(50).
                        cmd.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.VarChar, 50)).Value = m_Benutzer
                        cmd.Parameters.Add(New SqlClient.SqlParameter("@level", SqlDbType.Int)).Value = CInt(level)
                        cmd.Parameters.Add(New SqlClient.SqlParameter("@quelle", SqlDbType.VarChar, 255)).Value = quelle
                        cmd.Parameters.Add(New SqlClient.SqlParameter("@meldung", SqlDbType.Text)).Value = meldung
                        cn.Open()
                        cmd.ExecuteNonQuery()
                    End Using
                End Using
            Catch ex As Exception
                ' A failed insert is only written to the error console, so tracing does not throw
                ' into the caller.
                Console.Error.WriteLine("errorlog: " & ex.Message)
            End Try
        End Sub
    End Class

    ''' <summary>Writes messages up to the trace level set by New(level) to the started targets.</summary>
    Public Class TraceHelper
        ''' <summary>
        ''' Shared like Config.Aktiv: each new TraceHelper sets the level for all callers; Error
        ''' until then.
        ''' </summary>
        Private Shared m_Level As TraceLevel = TraceLevel.Error

        Public Sub New(ByVal level As TraceLevel)
            m_Level = level
        End Sub

        Public Shared Sub Msg(ByVal quelle As String, ByVal meldung As String, ByVal level As TraceLevel)
            ' TraceLevel runs Off 0, Error 1, Warning 2, Info 3, Verbose 4, so with level Warning
            ' set, Error and Warning messages pass while Info and Verbose are dropped.
            If Not Config.Aktiv OrElse level = TraceLevel.Off OrElse level > m_Level Then Exit Sub
            Tracer.Write(quelle, meldung, level)
        End Sub
    End Class

End Namespace
