Imports System.Data.SqlClient

Namespace edokadb
    ''' <summary>
    ''' The shared connection (and the transaction pending on it) that DAL objects borrow through
    ''' cpMainConnectionProvider.
    ''' </summary>
    Public Class clsConnectionProvider
        Implements IDisposable

        ''' <summary>
        ''' The connection is created empty; sConnectionString writes straight through to it, so it
        ''' must be set before OpenConnection.
        ''' </summary>
        Private m_scoDBConnection As New SqlConnection
        Private m_stCurrentTransaction As SqlTransaction
        ''' <summary>
        ''' ExecProc reads this through bIsTransactionPending to decide whether a command joins
        ''' stCurrentTransaction.
        ''' </summary>
        Private m_bIsTransactionPending As Boolean

        Public Property sConnectionString() As String
            Get
                Return m_scoDBConnection.ConnectionString
            End Get
            Set(ByVal Value As String)
                m_scoDBConnection.ConnectionString = Value
            End Set
        End Property

        ''' <summary>
        ''' DAL objects take this connection through cpMainConnectionProvider and leave its opening,
        ''' closing and disposal to the provider.
        ''' </summary>
        Public ReadOnly Property scoDBConnection() As SqlConnection
            Get
                Return m_scoDBConnection
            End Get
        End Property

        Public ReadOnly Property bIsTransactionPending() As Boolean
            Get
                Return m_bIsTransactionPending
            End Get
        End Property

        Public ReadOnly Property stCurrentTransaction() As SqlTransaction
            Get
                Return m_stCurrentTransaction
            End Get
        End Property

        Public Sub OpenConnection()
            ' Open runs only when the state is not Open, so calling this twice does no harm.
            If m_scoDBConnection.State <> ConnectionState.Open Then
                m_scoDBConnection.Open()
            End If
        End Sub

        ''' <summary>
        ''' Ends a pending transaction (commit or rollback) and closes the connection.
        ''' </summary>
        Public Sub CloseConnection(ByVal bCommitPendingTransaction As Boolean)
            ' With no pending transaction only the close runs; otherwise the reference and flag
            ' are cleared, so a later call cannot commit or roll back the same transaction again.
            If m_bIsTransactionPending Then
                If bCommitPendingTransaction Then
                    m_stCurrentTransaction.Commit()
                Else
                    m_stCurrentTransaction.Rollback()
                End If
                m_stCurrentTransaction.Dispose()
                m_stCurrentTransaction = Nothing
                m_bIsTransactionPending = False
            End If
            m_scoDBConnection.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Dispose discards pending work: a transaction still pending is rolled back, never
            ' committed.
            CloseConnection(False)
            m_scoDBConnection.Dispose()
        End Sub
    End Class
End Namespace
