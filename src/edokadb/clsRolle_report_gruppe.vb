' Maps one row of the rolle_report_gruppe table onto fields and moves it to and from SQL Server
' through five stored procedures, one per operation. Callers set the fields through the properties
' and then call Insert, Update or Delete, which send those fields as parameters. SelectOne reads a
' row back into the same fields, while SelectAll only returns the SelectAll procedure's result as
' a DataTable. Every method follows one sequence: build a command, add the inputs plus an
' @iErrorCode output, open the inherited main connection or enlist in the provider's pending
' transaction, execute, then turn a nonzero error code into an exception. The inherited
' connection, connection provider, local-creation flag and error-code field are shared by all
' calls on an instance.
Imports EDOKA.EDOKADatabaseInteraction
Imports EDOKABackbone.EDOKABackbone

Namespace edokadb
''' <summary>
''' Each override here only chooses which procedure runs and which fields travel as parameters; the
''' connection handling and the error-code field come from the base class.
''' </summary>
Public Class clsRolle_report_gruppe
    Inherits clsDBInteractionBase

    '--- class scoped variables ---
    Private m_bAktiv              As System.Data.SqlTypes.SqlBoolean
    ''' <summary>
    ''' The fields are SqlTypes values so that a database NULL can be held as Null instead of a
    ''' default such as 0, False or a fixed date; SelectOne writes them and the properties expose
    ''' them.
    ''' </summary>
    Private m_daErstellt_am       As System.Data.SqlTypes.SqlDateTime
    Private m_daMutiert_am        As System.Data.SqlTypes.SqlDateTime
    
    Private m_iMutierer           As System.Data.SqlTypes.SqlInt32
    Private m_iRollenr            As System.Data.SqlTypes.SqlInt32
    
    ''' <summary>
    ''' Key of the row: it is the only input Delete and SelectOne send, and both its parameter
    ''' (nullable flag False) and its property setter treat it as never Null.
    ''' </summary>
    Private m_iRolle_report_gruppe_nr As System.Data.SqlTypes.SqlInt32
    Private m_iMandantnr          As System.Data.SqlTypes.SqlInt32
    Private m_iReport_gruppenr    As System.Data.SqlTypes.SqlInt32

    ''' <summary>
    ''' Sets nothing, so every field starts as its SqlTypes default, which reports IsNull True until
    ''' a property or SelectOne assigns it.
    ''' </summary>
    Public Sub New()
    End Sub

    Public Overrides Function Insert() As Boolean
        ' The command is created before Try so that the Finally block can dispose it even when
        ' adding parameters or opening the connection throws.
        Dim lcmdInsert As New SqlClient.SqlCommand
        
        lcmdInsert.CommandText = "dbo.[pr_rolle_report_gruppe_Insert]"
        lcmdInsert.CommandType = CommandType.StoredProcedure
        lcmdInsert.Connection = Me.m_scoMainConnection

        Try

            ' Arguments read as name, type, size, direction, nullable flag, precision 10 and scale
            ' 0 for an int, no source column, row version, then the value; the field's value is
            ' boxed here, so changing the property after this line does not change what is sent.
            lcmdInsert.Parameters.Add(New SqlClient.SqlParameter("@irolle_report_gruppe_nr",SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iRolle_report_gruppe_nr ))
            lcmdInsert.Parameters.Add(New SqlClient.SqlParameter("@irollenr",               SqlDbType.Int, 4, ParameterDirection.Input, True,  CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iRollenr ))
            lcmdInsert.Parameters.Add(New SqlClient.SqlParameter("@ireport_gruppenr",       SqlDbType.Int, 4, ParameterDirection.Input, True,  CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iReport_gruppenr ))
            lcmdInsert.Parameters.Add(New SqlClient.SqlParameter("@imandantnr",             SqlDbType.Int, 4, ParameterDirection.Input, True,  CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMandantnr))
            ' A bit takes size 1; the two DateTime parameters below use precision 23 and scale 3,
            ' which match SQL Server's datetime type.
            lcmdInsert.Parameters.Add(New SqlClient.SqlParameter("@baktiv",                 SqlDbType.Bit, 1, ParameterDirection.Input, True,  CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_bAktiv ))
            lcmdInsert.Parameters.Add(New SqlClient.SqlParameter("@daerstellt_am",          SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daErstellt_am ))
            lcmdInsert.Parameters.Add(New SqlClient.SqlParameter("@damutiert_am",           SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daMutiert_am ))
            
            lcmdInsert.Parameters.Add(New SqlClient.SqlParameter("@imutierer",              SqlDbType.Int, 4, ParameterDirection.Input, True,  CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMutierer ))
            ' The output parameter starts out holding the current m_iErrorCode; the procedure
            ' overwrites it and it is read back after execution.
            lcmdInsert.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))

            ' Only a connection this object created itself is opened here and closed in Finally; a
            ' connection handed in from outside must already be open and is never opened or closed
            ' by this method.
            If m_bMainConnectionIsCreatedLocal = True Then
                ' if the MainConnection is created locally
                ' then we can open it without problems...
                m_scoMainConnection.Open()
            Else
                ' otherwise it is possible that we are running
                ' within a transaction (which is encapsulated within
                ' the MainConnection).
                ' So we don't need to open the MainConnection as it
                ' is passed in to this object within an OPEN state and
                ' we only need to set the created command to execute its
                ' DB interaction within the ongoing transaction
                ' ( = Enlistment )

                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    ' SqlClient refuses to run a command on a connection with a pending
                    ' transaction unless the command carries that transaction, so this assignment
                    ' has to happen before ExecuteNonQuery.
                    lcmdInsert.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' Server errors surface here as exceptions; a procedure that completes but reports a
            ' problem does so only through @iErrorCode, which is checked next.
            lcmdInsert.ExecuteNonQuery()

            ' The code is kept in the inherited field, so after the call it still holds the last
            ' code reported, even when the exception below follows.
            m_iErrorCode = CType(lcmdInsert.Parameters.Item("@iErrorCode").Value, SqlTypes.SqlInt32)

            ' Any code other than 0 counts as failure; for example a returned 5 produces
            ' "...reported the ErrorCode: 5", which the Catch below wraps again, so callers find
            ' that message in InnerException.
            If m_iErrorCode.Equals(new SqlTypes.SqlInt32(0)) = False Then
                Throw New Exception( _
                "Stored Procedure 'pr_rolle_report_gruppe_Insert' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If

            ' Returning from inside Try still runs Finally before the caller sees True; a failure
            ' never yields False, it always throws.
            Return True

        Catch ex As Exception
            ' Every failure, including the nonzero-code exception above, is rewrapped with the
            ' class and method name, with the original kept as InnerException.
            Throw New Exception("clsRolle_report_gruppe::Insert::Error occured.", ex)
        Finally
            ' Tied to the same flag as the open, so a shared connection carrying a transaction
            ' stays open for the caller's further work.
            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Close()
            End If

            lcmdInsert.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Same sequence as Insert, but it runs the Update procedure with the same nine parameters: the
    ''' key as the only non-nullable input, followed by every column value, so fields left Null are
    ''' sent as database NULL.
    ''' </summary>
    Public Overrides Function Update() As Boolean
        Dim lcmdUpdate As New SqlClient.SqlCommand

        lcmdUpdate.CommandText = "dbo.[pr_rolle_report_gruppe_Update]"
        lcmdUpdate.CommandType = CommandType.StoredProcedure
        lcmdUpdate.Connection = Me.m_scoMainConnection

        Try

            lcmdUpdate.Parameters.Add(New SqlClient.SqlParameter("@irolle_report_gruppe_nr",SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iRolle_report_gruppe_nr ))
            lcmdUpdate.Parameters.Add(New SqlClient.SqlParameter("@irollenr",               SqlDbType.Int, 4, ParameterDirection.Input, True,  CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iRollenr ))
            lcmdUpdate.Parameters.Add(New SqlClient.SqlParameter("@ireport_gruppenr",       SqlDbType.Int, 4, ParameterDirection.Input, True,  CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iReport_gruppenr ))
            lcmdUpdate.Parameters.Add(New SqlClient.SqlParameter("@imandantnr",             SqlDbType.Int, 4, ParameterDirection.Input, True,  CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMandantnr))
            lcmdUpdate.Parameters.Add(New SqlClient.SqlParameter("@baktiv",                 SqlDbType.Bit, 1, ParameterDirection.Input, True,  CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_bAktiv ))
            lcmdUpdate.Parameters.Add(New SqlClient.SqlParameter("@daerstellt_am",          SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daErstellt_am ))
            lcmdUpdate.Parameters.Add(New SqlClient.SqlParameter("@damutiert_am",           SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daMutiert_am ))
            
            lcmdUpdate.Parameters.Add(New SqlClient.SqlParameter("@imutierer",              SqlDbType.Int, 4, ParameterDirection.Input, True,  CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMutierer ))
            lcmdUpdate.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal = True Then
                ' if the MainConnection is created locally
                ' then we can open it without problems...
                m_scoMainConnection.Open()
            Else
                ' otherwise it is possible that we are running
                ' within a transaction (which is encapsulated within
                ' the MainConnection).
                ' So we don't need to open the MainConnection as it
                ' is passed in to this object within an OPEN state and
                ' we only need to set the created command to execute its
                ' DB interaction within the ongoing transaction
                ' ( = Enlistment )

                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    ' Enlistment is needed here for the same reason as in Insert: without it the
                    ' command could not run on a connection that has a pending transaction.
                    lcmdUpdate.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            lcmdUpdate.ExecuteNonQuery()

            m_iErrorCode = CType(lcmdUpdate.Parameters.Item("@iErrorCode").Value, SqlTypes.SqlInt32)

            ' A nonzero code from the Update procedure becomes an exception that the Catch below
            ' wraps with "Update" in its message.
            If m_iErrorCode.Equals(new SqlTypes.SqlInt32(0)) = False Then
                Throw New Exception( _
                "Stored Procedure 'pr_rolle_report_gruppe_Update' reported the ErrorCode: " & m_iErrorCode.ToString() _
                )
            End If

            Return True

        Catch ex As Exception
            Throw New Exception("clsRolle_report_gruppe::Update::Error occured.", ex)
        Finally
            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Close()
            End If

            lcmdUpdate.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Needs only the key to be set; the other fields are neither sent nor cleared, so the object
    ''' still holds the deleted row's values afterwards.
    ''' </summary>
    Public Overrides Function Delete() As Boolean
        Dim lcmdDelete As New SqlClient.SqlCommand

        lcmdDelete.CommandText = "dbo.[pr_rolle_report_gruppe_Delete]"
        lcmdDelete.CommandType = CommandType.StoredProcedure
        lcmdDelete.Connection = Me.m_scoMainConnection

        Try
            lcmdDelete.Parameters.Add(New SqlClient.SqlParameter("@irolle_report_gruppe_nr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iRolle_report_gruppe_nr))
            lcmdDelete.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal = True Then
                ' if the MainConnection is created locally
                ' then we can open it without problems...
                m_scoMainConnection.Open()
            Else
                ' otherwise it is possible that we are running
                ' within a transaction (which is encapsulated within
                ' the MainConnection).
                ' So we don't need to open the MainConnection as it
                ' is passed in to this object within an OPEN state and
                ' we only need to set the created command to execute its
                ' DB interaction within the ongoing transaction
                ' ( = Enlistment )

                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    lcmdDelete.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            lcmdDelete.ExecuteNonQuery()

            m_iErrorCode = CType(lcmdDelete.Parameters.Item("@iErrorCode").Value, SqlTypes.SqlInt32)

            ' A nonzero code is handled as in Insert: it is thrown here and then wrapped by the
            ' Catch below.
            If m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) = False Then
                Throw New Exception( _
                "Stored Procedure 'pr_rolle_report_gruppe_Delete' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If

            Return True

        Catch ex As Exception
            Throw New Exception("clsRolle_report_gruppe::Delete::Error occured.", ex)
        Finally
            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Close()
            End If

            lcmdDelete.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Looks up the row for m_iRolle_report_gruppe_nr, copies the first result row into the fields
    ''' and returns the whole filled table.
    ''' </summary>
    Public Overrides Function SelectOne() As System.Data.DataTable
        Dim lcmdSelectOne As New SqlClient.SqlCommand

        lcmdSelectOne.CommandText = "dbo.[pr_rolle_report_gruppe_SelectOne]"
        lcmdSelectOne.CommandType = CommandType.StoredProcedure

        Dim ldt As New DataTable("rolle_report_gruppe")
        ' The adapter holds a reference to the command, so Fill runs it with whatever connection
        ' and transaction are set on the command by the time Fill is called.
        Dim ldad As New SqlClient.SqlDataAdapter(lcmdSelectOne)

        lcmdSelectOne.Connection = m_scoMainConnection

        Try
            lcmdSelectOne.Parameters.Add(New SqlClient.SqlParameter("@irolle_report_gruppe_nr",SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iRolle_report_gruppe_nr))
            lcmdSelectOne.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal = True Then
                ' if the MainConnection is created locally
                ' then we can open it without problems...
                m_scoMainConnection.Open()
            Else
                ' otherwise it is possible that we are running
                ' within a transaction (which is encapsulated within
                ' the MainConnection).
                ' So we don't need to open the MainConnection as it
                ' is passed in to this object within an OPEN state and
                ' we only need to set the created command to execute its
                ' DB interaction within the ongoing transaction
                ' ( = Enlistment )

                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    lcmdSelectOne.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' Fill runs the procedure and closes its reader before returning, and only then are
            ' output parameters populated, so @iErrorCode can be read on the next line.
            ldad.Fill(ldt)

            m_iErrorCode = CType(lcmdSelectOne.Parameters.Item("@iErrorCode").Value, SqlTypes.SqlInt32)

            If m_iErrorCode.Equals(new SqlTypes.SqlInt32(0)) = False Then
                Throw New Exception( _
                "Stored Procedure 'pr_rolle_report_gruppe_SelectOne' reported the ErrorCode: " & m_iErrorCode.ToString() _
                )
            End If

            ' With zero rows the fields keep their previous values and an empty table is returned,
            ' so callers must test the row count, not the fields, to learn whether the key exists;
            ' only row 0 is copied if more come back.
            If ldt.Rows.Count > 0 Then

                ' The key column is cast straight through Int32 and converted implicitly to
                ' SqlInt32, in line with the setter's rule that the key is never Null.
                m_iRolle_report_gruppe_nr = CType(ldt.Rows(0)("rolle_report_gruppe_nr"), Int32)

                ' Each remaining column follows one pattern: DBNull becomes the SqlTypes Null
                ' value, and anything else is cast to its .NET type and converted implicitly; for
                ' example, a NULL rollenr leaves iRollenr.IsNull True instead of 0.
                If ldt.Rows(0)("rollenr") Is System.DBNull.Value Then
                    m_iRollenr = System.Data.SqlTypes.SqlInt32.Null
                Else
                    m_iRollenr = CType(ldt.Rows(0)("rollenr"), Int32)
                End If
            
                If ldt.Rows(0)("report_gruppenr") Is System.DBNull.Value Then
                    m_iReport_gruppenr = System.Data.SqlTypes.SqlInt32.Null
                Else
                    m_iReport_gruppenr = CType(ldt.Rows(0)("report_gruppenr"), Int32)
                End If
            
                If ldt.Rows(0)("mandantnr") Is System.DBNull.Value Then
                    m_iMandantnr = System.Data.SqlTypes.SqlInt32.Null
                Else
                    m_iMandantnr = CType(ldt.Rows(0)("mandantnr"), Int32)
                End If
            
                If ldt.Rows(0)("aktiv") Is System.DBNull.Value Then
                    m_bAktiv = System.Data.SqlTypes.SqlBoolean.Null
                Else
                    ' The bit column arrives as Boolean and widens to SqlBoolean, so True, False
                    ' and Null all stay distinct.
                    m_bAktiv = CType(ldt.Rows(0)("aktiv"), Boolean)
                End If
            
                If ldt.Rows(0)("erstellt_am") Is System.DBNull.Value Then
                    m_daErstellt_am = System.Data.SqlTypes.SqlDateTime.Null
                Else
                    ' DateTime values widen to SqlDateTime; a value outside SqlDateTime's range
                    ' would throw here, but one read from a datetime column fits.
                    m_daErstellt_am = CType(ldt.Rows(0)("erstellt_am"), DateTime)
                End If
            
                If ldt.Rows(0)("mutiert_am") Is System.DBNull.Value Then
                    m_daMutiert_am = System.Data.SqlTypes.SqlDateTime.Null
                Else
                    m_daMutiert_am = CType(ldt.Rows(0)("mutiert_am"), DateTime)
                End If
            
                If ldt.Rows(0)("mutierer") Is System.DBNull.Value Then
                    m_iMutierer = System.Data.SqlTypes.SqlInt32.Null
                Else
                    m_iMutierer = CType(ldt.Rows(0)("mutierer"), Int32)
                End If
            
            End If

            ' Returned whether or not a row was found, so the table and the fields agree only when
            ' there is at least one row.
            Return ldt

        Catch ex As Exception
            Throw New Exception("clsRolle_report_gruppe::SelectOne::Error occured.", ex)
        Finally
            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Close()
            End If

            lcmdSelectOne.Dispose()
            ' The command and the adapter are both disposed here, while the returned DataTable
            ' stays usable because it holds its own copy of the rows.
            ldad.Dispose()

        End Try

    End Function

    ''' <summary>
    ''' Sends only the output error-code parameter and changes no field, so the object's current row
    ''' is left as it was.
    ''' </summary>
    Public Overrides Function SelectAll() As System.Data.DataTable
        Dim lcmdSelectAll As New SqlClient.SqlCommand

        lcmdSelectAll.CommandText = "dbo.[pr_rolle_report_gruppe_SelectAll]"
        lcmdSelectAll.CommandType = CommandType.StoredProcedure

        Dim ldt As New DataTable("rolle_report_gruppe")
        Dim ldad As New SqlClient.SqlDataAdapter(lcmdSelectAll)

        lcmdSelectAll.Connection = m_scoMainConnection

        Try
            lcmdSelectAll.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal = True Then
                ' if the MainConnection is created locally
                ' then we can open it without problems...
                m_scoMainConnection.Open()
            Else
                ' otherwise it is possible that we are running
                ' within a transaction (which is encapsulated within
                ' the MainConnection).
                ' So we don't need to open the MainConnection as it
                ' is passed in to this object within an OPEN state and
                ' we only need to set the created command to execute its
                ' DB interaction within the ongoing transaction
                ' ( = Enlistment )

                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    lcmdSelectAll.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' Fill runs the procedure and loads its rows, after which @iErrorCode can be read just
            ' as in SelectOne.
            ldad.Fill(ldt)

            m_iErrorCode = CType(lcmdSelectAll.Parameters.Item("@iErrorCode").Value, SqlTypes.SqlInt32)

            If m_iErrorCode.Equals(new SqlTypes.SqlInt32(0)) = False Then
                Throw New Exception( _
                "Stored Procedure 'pr_rolle_report_gruppe_SelectAll' reported the ErrorCode: " & m_iErrorCode.ToString() _
                )
            End If

            ' The table is returned as filled, and an empty result yields an empty table rather
            ' than an exception.
            Return ldt

        Catch ex As Exception
            Throw New Exception("clsRolle_report_gruppe::SelectAll::Error occured.", ex)
        Finally
            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Close()
            End If

            lcmdSelectAll.Dispose()
            ldad.Dispose()

        End Try

    End Function

    ''' <summary>
    ''' This is the only property that rejects Null, and it does so by throwing
    ''' ArgumentOutOfRangeException; a field left at its default is not caught by this check.
    ''' </summary>
    Public Property iRolle_report_gruppe_nr() As SqlTypes.SqlInt32
        Get
            Return m_iRolle_report_gruppe_nr
        End Get
        Set(ByVal Value As SqlTypes.SqlInt32)
            If Value.IsNull = True Then
                Throw New ArgumentOutOfRangeException("iRolle_report_gruppe_nr", "iRolle_report_gruppe_nr can't be NULL")
            End If
            m_iRolle_report_gruppe_nr = Value
        End Set
    End Property

    ''' <summary>
    ''' Accepts Null, which Insert and Update then send as a database NULL for rollenr.
    ''' </summary>
    Public Property iRollenr() As SqlTypes.SqlInt32
        Get
            Return m_iRollenr
        End Get
        Set(ByVal Value As SqlTypes.SqlInt32)
            m_iRollenr = Value
        End Set
    End Property

    Public Property iReport_gruppenr() As SqlTypes.SqlInt32
        Get
            Return m_iReport_gruppenr
        End Get
        Set(ByVal Value As SqlTypes.SqlInt32)
            m_iReport_gruppenr = Value
        End Set
    End Property

    ''' <summary>
    ''' Like the other non-key properties, it stores any value including Null; nothing is sent until
    ''' Insert or Update runs.
    ''' </summary>
    Public Property iMandantnr() As SqlTypes.SqlInt32
        Get
            Return m_iMandantnr
        End Get
        Set(ByVal Value As SqlTypes.SqlInt32)
            m_iMandantnr = Value
        End Set
    End Property

    ''' <summary>
    ''' A Null here reaches the procedures as a NULL bit, distinct from False.
    ''' </summary>
    Public Property bAktiv() As SqlTypes.SqlBoolean
        Get
            Return m_bAktiv
        End Get
        Set(ByVal Value As SqlTypes.SqlBoolean)
            m_bAktiv = Value
        End Set
    End Property

    ''' <summary>
    ''' Nothing fills this timestamp automatically: Insert and Update send whatever value is stored
    ''' here, Null included.
    ''' </summary>
    Public Property daErstellt_am() As SqlTypes.SqlDateTime
        Get
            Return m_daErstellt_am
        End Get
        Set(ByVal Value As SqlTypes.SqlDateTime)
            m_daErstellt_am = Value
        End Set
    End Property

    Public Property daMutiert_am() As SqlTypes.SqlDateTime
        Get
            Return m_daMutiert_am
        End Get
        Set(ByVal Value As SqlTypes.SqlDateTime)
            m_daMutiert_am = Value
        End Set
    End Property

    Public Property iMutierer() As SqlTypes.SqlInt32
        Get
            Return m_iMutierer
        End Get
        Set(ByVal Value As SqlTypes.SqlInt32)
            m_iMutierer = Value
        End Set
    End Property

End Class
End Namespace
