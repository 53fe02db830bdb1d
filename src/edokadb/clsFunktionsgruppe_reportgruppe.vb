' Maps one row of a funktionsgruppe_reportgruppe table onto private SqlTypes fields and moves it
' to and from the database through five stored procedures. Each persistence method follows the
' same steps. It builds a SqlCommand on the inherited main connection, binds fields as parameters,
' and runs the procedure. It then reads the @iErrorCode output, and any non-zero code becomes an
' exception. Connection handling is shared: when the inherited flag
' m_bMainConnectionIsCreatedLocal is set, each method opens and closes the connection itself;
' otherwise it leaves the connection alone and joins the provider's pending transaction. Callers
' set the properties before Insert or Update, and set the key before Delete or SelectOne;
' SelectOne writes the first returned row back into the fields.
Option Explicit On 

Namespace edokadb
    ''' <summary>
    ''' One instance holds one row; the persistence overrides read and write the fields declared in
    ''' the Properties region, so the same object can be loaded, edited and saved again.
    ''' </summary>
    Public Class clsFunktionsgruppe_reportgruppe
        Inherits clsDBInteractionBase

#Region "   Constructor"
        Public Sub New()
            MyBase.New()
        End Sub
#End Region

#Region "   Functions: Persistence/interaction with database "
        ''' <summary>
        ''' Sends all eight column values, the key included, to the insert procedure. It returns
        ''' True on success and never returns False: every failure, including a non-zero procedure
        ''' error code, ends in an exception.
        ''' </summary>
        Public Overrides Function Insert() As Boolean

            Dim cmdInsert As SqlClient.SqlCommand = New SqlClient.SqlCommand
            cmdInsert.CommandText = "dbo.[pr_funktionsgruppe_reportgruppe_Insert]"
            cmdInsert.CommandType = CommandType.StoredProcedure
            cmdInsert.Connection = m_scoMainConnection

            Try
                ' The constructor arguments are size 4, IsNullable, precision 10, scale 0, an
                ' empty source column, Proposed row version and the value. IsNullable is False for
                ' the key and reportgruppeNr, matching the setters that reject Null. A Null
                ' SqlInt32 in any other field is sent as database NULL.
                cmdInsert.Parameters.Add(New SqlClient.SqlParameter("@iFunktionsgruppeReportgruppeNr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iFunktionsgruppeReportgruppeNr))
                cmdInsert.Parameters.Add(New SqlClient.SqlParameter("@ifunktionsgruppeNr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iFunktionsgruppeNr))
                cmdInsert.Parameters.Add(New SqlClient.SqlParameter("@ireportgruppeNr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iReportgruppeNr))
                cmdInsert.Parameters.Add(New SqlClient.SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_bAktiv))
                cmdInsert.Parameters.Add(New SqlClient.SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMandantnr))
                cmdInsert.Parameters.Add(New SqlClient.SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daMutiert_am))
                cmdInsert.Parameters.Add(New SqlClient.SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daErstellt_am))
                cmdInsert.Parameters.Add(New SqlClient.SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMutierer))
                ' Output-only parameter: the value passed here is not sent, and the procedure
                ' fills it in during execution.
                cmdInsert.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))

                ' A locally created connection is opened just for this call and closed again in
                ' Finally, so the object holds no open connection between calls.
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Open()
                Else
                    ' A shared connection is used as it stands. If the provider has a transaction
                    ' open, the command must be given that transaction, because SqlClient refuses
                    ' to execute a command without it on a connection with a pending local
                    ' transaction.
                    If m_cpMainConnectionProvider.bIsTransactionPending Then
                        cmdInsert.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                cmdInsert.ExecuteNonQuery()
                ' The output value is only meaningful after ExecuteNonQuery has returned. It is
                ' stored in the inherited error-code field before the check, so the field keeps
                ' the last code even when the call throws.
                m_iErrorCode = New SqlTypes.SqlInt32(CType(cmdInsert.Parameters.Item("@iErrorCode").Value, SqlTypes.SqlInt32))

                ' Any code other than zero is treated as failure; for example, a returned 5 throws
                ' with "reported the ErrorCode: 5" in the message.
                If Not (m_iErrorCode.Equals(New SqlTypes.SqlInt32(0))) Then
                    Throw New Exception("Stored Procedure 'pr_funktionsgruppe_reportgruppe_Insert' reported the ErrorCode: " & m_iErrorCode.ToString)
                End If

                Return True

            Catch ex As Exception
                ' Every exception from the Try block, including the error-code exception just
                ' above, is wrapped here. Callers therefore see the method-level message and find
                ' the real cause in InnerException.
                Throw New Exception("clsFunktionsgruppe_reportgruppe::Insert::Error occured.", ex)
            Finally
                ' Closes the connection only when this class opened it; a provider-owned
                ' connection stays open so later commands in the same transaction can use it.
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Close()
                End If
                cmdInsert.Dispose()
            End Try

        End Function

        ''' <summary>
        ''' Sends the same eight values as Insert, key included; the procedure receives the key
        ''' along with the new column values. Return and error behaviour match Insert.
        ''' </summary>
        Public Overrides Function Update() As Boolean

            Dim cmdUpdate As SqlClient.SqlCommand = New SqlClient.SqlCommand
            cmdUpdate.CommandText = "dbo.[pr_funktionsgruppe_reportgruppe_Update]"
            cmdUpdate.CommandType = CommandType.StoredProcedure
            cmdUpdate.Connection = m_scoMainConnection

            Try
                cmdUpdate.Parameters.Add(New SqlClient.SqlParameter("@iFunktionsgruppeReportgruppeNr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iFunktionsgruppeReportgruppeNr))
                cmdUpdate.Parameters.Add(New SqlClient.SqlParameter("@ifunktionsgruppeNr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iFunktionsgruppeNr))
                cmdUpdate.Parameters.Add(New SqlClient.SqlParameter("@ireportgruppeNr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iReportgruppeNr))
                cmdUpdate.Parameters.Add(New SqlClient.SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_bAktiv))
                cmdUpdate.Parameters.Add(New SqlClient.SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMandantnr))
                cmdUpdate.Parameters.Add(New SqlClient.SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daMutiert_am))
                cmdUpdate.Parameters.Add(New SqlClient.SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daErstellt_am))
                cmdUpdate.Parameters.Add(New SqlClient.SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMutierer))
                cmdUpdate.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))

                ' Same connection rule as Insert: open a local connection, or enlist in the
                ' provider's pending transaction.
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Open()
                Else
                    If m_cpMainConnectionProvider.bIsTransactionPending Then
                        cmdUpdate.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                cmdUpdate.ExecuteNonQuery()
                m_iErrorCode = New SqlTypes.SqlInt32(CType(cmdUpdate.Parameters.Item("@iErrorCode").Value, SqlTypes.SqlInt32))

                ' A non-zero code from the update procedure throws and is wrapped by the Catch
                ' below.
                If Not (m_iErrorCode.Equals(New SqlTypes.SqlInt32(0))) Then
                    Throw New Exception("Stored Procedure 'pr_funktionsgruppe_reportgruppe_Update' reported the ErrorCode: " & m_iErrorCode.ToString)
                End If

                Return True

            Catch ex As Exception
                Throw New Exception("clsFunktionsgruppe_reportgruppe::Update::Error occured.", ex)
            Finally
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Close()
                End If
                cmdUpdate.Dispose()
            End Try

        End Function

        ''' <summary>
        ''' Only the key is sent. The other fields are left untouched, so the object still holds the
        ''' deleted row's values afterwards and could be passed to Insert again.
        ''' </summary>
        Public Overrides Function Delete() As Boolean

            Dim cmdDelete As SqlClient.SqlCommand = New SqlClient.SqlCommand
            cmdDelete.CommandText = "dbo.[pr_funktionsgruppe_reportgruppe_Delete]"
            cmdDelete.CommandType = CommandType.StoredProcedure
            cmdDelete.Connection = m_scoMainConnection

            Try
                cmdDelete.Parameters.Add(New SqlClient.SqlParameter("@iFunktionsgruppeReportgruppeNr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iFunktionsgruppeReportgruppeNr))
                cmdDelete.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))

                ' Same connection and transaction handling as the other persistence methods.
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Open()
                Else
                    If m_cpMainConnectionProvider.bIsTransactionPending Then
                        cmdDelete.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                cmdDelete.ExecuteNonQuery()
                m_iErrorCode = New SqlTypes.SqlInt32(CType(cmdDelete.Parameters.Item("@iErrorCode").Value, SqlTypes.SqlInt32))

                If Not (m_iErrorCode.Equals(New SqlTypes.SqlInt32(0))) Then
                    Throw New Exception("Stored Procedure 'pr_funktionsgruppe_reportgruppe_Delete' reported the ErrorCode: " & m_iErrorCode.ToString)
                End If

                Return True

            Catch ex As Exception
                Throw New Exception("clsFunktionsgruppe_reportgruppe::Delete::Error occured.", ex)
            Finally
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Close()
                End If
                cmdDelete.Dispose()
            End Try
        End Function

        ''' <summary>
        ''' Loads the row identified by the key field. It returns the filled DataTable and also
        ''' copies the first row into the fields, so later Update calls send the loaded values back.
        ''' </summary>
        Public Overrides Function SelectOne() As DataTable

            Dim cmdSelectOne As SqlClient.SqlCommand = New SqlClient.SqlCommand
            cmdSelectOne.CommandText = "dbo.[pr_funktionsgruppe_reportgruppe_SelectOne]"
            cmdSelectOne.CommandType = CommandType.StoredProcedure
            ' The table name given here is the name of the returned DataTable; the columns come
            ' from the procedure's result set.
            Dim tblResult As DataTable = New DataTable("funktionsgruppe_reportgruppe")
            ' The adapter wraps the command, so the parameters and transaction set on cmdSelectOne
            ' below apply to Fill.
            Dim adpt As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdSelectOne)
            cmdSelectOne.Connection = m_scoMainConnection

            Try
                cmdSelectOne.Parameters.Add(New SqlClient.SqlParameter("@iFunktionsgruppeReportgruppeNr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iFunktionsgruppeReportgruppeNr))
                cmdSelectOne.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))

                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Open()
                Else
                    If m_cpMainConnectionProvider.bIsTransactionPending Then
                        cmdSelectOne.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                ' Fill reads the whole result set and closes its reader. SqlClient fills output
                ' parameters only after that, which is why @iErrorCode is read after Fill and not
                ' before.
                adpt.Fill(tblResult)
                m_iErrorCode = New SqlTypes.SqlInt32(CType(cmdSelectOne.Parameters.Item("@iErrorCode").Value, SqlTypes.SqlInt32))

                If Not (m_iErrorCode.Equals(New SqlTypes.SqlInt32(0))) Then
                    Throw New Exception("Stored Procedure 'pr_funktionsgruppe_reportgruppe_SelectOne' reported the ErrorCode: " & m_iErrorCode.ToString)
                End If

                ' With zero rows, no field is changed and an empty table is returned without an
                ' exception; callers must check Rows.Count to tell "not found" from success.
                If tblResult.Rows.Count > 0 Then
                    ' The key and reportgruppeNr are cast without a DBNull check, matching their
                    ' non-nullable setters. A NULL in either column would make the cast fail and
                    ' surface as the wrapped SelectOne exception.
                    m_iFunktionsgruppeReportgruppeNr = New SqlTypes.SqlInt32(CType(tblResult.Rows(0)("FunktionsgruppeReportgruppeNr"), Int32))

                    ' Nullable columns map DBNull to the type's Null value, so the field
                    ' round-trips as database NULL on the next Insert or Update.
                    If (tblResult.Rows(0)("funktionsgruppeNr") Is DBNull.Value) Then
                        m_iFunktionsgruppeNr = SqlTypes.SqlInt32.Null
                    Else
                        m_iFunktionsgruppeNr = New SqlTypes.SqlInt32(CType(tblResult.Rows(0)("funktionsgruppeNr"), Int32))
                    End If
                    m_iReportgruppeNr = New SqlTypes.SqlInt32(CType(tblResult.Rows(0)("reportgruppeNr"), Int32))

                    ' The bit column is converted to SqlBoolean; DBNull becomes SqlBoolean.Null
                    ' rather than False.
                    If (tblResult.Rows(0)("aktiv") Is DBNull.Value) Then
                        m_bAktiv = SqlTypes.SqlBoolean.Null
                    Else
                        m_bAktiv = New SqlTypes.SqlBoolean(CType(tblResult.Rows(0)("aktiv"), Boolean))
                    End If

                    If (tblResult.Rows(0)("mandantnr") Is DBNull.Value) Then
                        m_iMandantnr = SqlTypes.SqlInt32.Null
                    Else
                        m_iMandantnr = New SqlTypes.SqlInt32(CType(tblResult.Rows(0)("mandantnr"), Int32))
                    End If

                    ' Date columns pass through Date into SqlDateTime, keeping a NULL column as
                    ' SqlDateTime.Null instead of a default date.
                    If (tblResult.Rows(0)("mutiert_am") Is DBNull.Value) Then
                        m_daMutiert_am = SqlTypes.SqlDateTime.Null
                    Else
                        m_daMutiert_am = New SqlTypes.SqlDateTime(CType(tblResult.Rows(0)("mutiert_am"), Date))
                    End If

                    If (tblResult.Rows(0)("erstellt_am") Is DBNull.Value) Then
                        m_daErstellt_am = SqlTypes.SqlDateTime.Null
                    Else
                        m_daErstellt_am = New SqlTypes.SqlDateTime(CType(tblResult.Rows(0)("erstellt_am"), Date))
                    End If

                    If (tblResult.Rows(0)("mutierer") Is DBNull.Value) Then
                        m_iMutierer = SqlTypes.SqlInt32.Null
                    Else
                        m_iMutierer = New SqlTypes.SqlInt32(CType(tblResult.Rows(0)("mutierer"), Int32))
                    End If

                End If

                ' The full table is returned even if it has several rows, but only row 0 was
                ' copied into the fields.
                Return tblResult

            Catch ex As Exception
                Throw New Exception("clsFunktionsgruppe_reportgruppe::SelectOne::Error occured.", ex)
            Finally
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Close()
                End If
                cmdSelectOne.Dispose()
                adpt.Dispose()
            End Try

        End Function

        ''' <summary>
        ''' Returns every row the procedure yields. None of the row fields are read or changed, so
        ''' this can be called on any instance without disturbing loaded values.
        ''' </summary>
        Public Overrides Function SelectAll() As DataTable

            Dim cmdSelectAll As SqlClient.SqlCommand = New SqlClient.SqlCommand
            cmdSelectAll.CommandText = "dbo.[pr_funktionsgruppe_reportgruppe_SelectAll]"
            cmdSelectAll.CommandType = CommandType.StoredProcedure
            Dim tblResult As DataTable = New DataTable("funktionsgruppe_reportgruppe")
            Dim adpt As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdSelectAll)
            cmdSelectAll.Connection = m_scoMainConnection

            Try
                ' The error code is the only parameter; the procedure takes no filter from this
                ' object.
                cmdSelectAll.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))

                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Open()
                Else
                    If m_cpMainConnectionProvider.bIsTransactionPending Then
                        cmdSelectAll.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                ' As in SelectOne, the output code is only available once Fill has consumed the
                ' result set.
                adpt.Fill(tblResult)
                m_iErrorCode = New SqlTypes.SqlInt32(CType(cmdSelectAll.Parameters.Item("@iErrorCode").Value, SqlTypes.SqlInt32))

                If Not (m_iErrorCode.Equals(New SqlTypes.SqlInt32(0))) Then
                    Throw New Exception("Stored Procedure 'pr_funktionsgruppe_reportgruppe_SelectAll' reported the ErrorCode: " & m_iErrorCode.ToString)
                End If

                ' An empty table is a valid result and raises no exception.
                Return tblResult

            Catch ex As Exception
                Throw New Exception("clsFunktionsgruppe_reportgruppe::SelectAll::Error occured.", ex)
            Finally
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Close()
                End If
                cmdSelectAll.Dispose()
                ' The adapter is disposed along with the command; the returned DataTable stays
                ' usable because it holds its own copy of the rows.
                adpt.Dispose()
            End Try
        End Function

#End Region

#Region "   Properties "
        ''' <summary>
        ''' SqlTypes fields can hold Null, which the parameters pass on as database NULL. New
        ''' instances start with the SqlTypes default values until set or loaded.
        ''' </summary>
        Private m_bAktiv As SqlTypes.SqlBoolean
        Private m_daMutiert_am As SqlTypes.SqlDateTime
        Private m_daErstellt_am As SqlTypes.SqlDateTime
        Private m_iMutierer As SqlTypes.SqlInt32
        Private m_iMandantnr As SqlTypes.SqlInt32
        Private m_iFunktionsgruppeNr As SqlTypes.SqlInt32
        Private m_iReportgruppeNr As SqlTypes.SqlInt32
        Private m_iFunktionsgruppeReportgruppeNr As SqlTypes.SqlInt32

        Public Property  iFunktionsgruppeReportgruppeNr() As SqlTypes.SqlInt32
	        Get
		        Return m_iFunktionsgruppeReportgruppeNr
	        End Get
	        Set
                ' The key may not be Null because every procedure uses it to identify the row.
                ' SelectOne assigns the field directly and does not go through this check.
                If value.IsNull Then
                    Throw New ArgumentOutOfRangeException("iFunktionsgruppeReportgruppeNr", "iFunktionsgruppeReportgruppeNr can't be NULL")
                End If
                m_iFunktionsgruppeReportgruppeNr = value
	        End Set
        End Property

        Public Property  iFunktionsgruppeNr() As SqlTypes.SqlInt32
	        Get
		        Return m_iFunktionsgruppeNr
	        End Get
	        Set
		        ' Accepts Null without a check; SelectOne also stores Null here when the column is
		        ' DBNull.
		        m_iFunktionsgruppeNr = value
	        End Set
        End Property

        Public Property  iReportgruppeNr() As SqlTypes.SqlInt32
	        Get
		        Return m_iReportgruppeNr
	        End Get
	        Set
                ' Rejects Null for the same reason as the key: it is bound as non-nullable and
                ' SelectOne casts its column without a DBNull check.
                If value.IsNull Then
                    Throw New ArgumentOutOfRangeException("iReportgruppeNr", "iReportgruppeNr can't be NULL")
                End If
                m_iReportgruppeNr = value
	        End Set
        End Property

        Public Property  bAktiv() As SqlTypes.SqlBoolean
	        Get
		        Return m_bAktiv
	        End Get
	        Set
		        ' Null, True and False are three distinct states here, and each is sent to the
		        ' procedures as NULL, 1 or 0.
		        m_bAktiv = value
	        End Set
        End Property

        Public Property  iMandantnr() As SqlTypes.SqlInt32
	        Get
		        Return m_iMandantnr
	        End Get
	        Set
		        m_iMandantnr = value
	        End Set
        End Property

        Public Property  daMutiert_am() As SqlTypes.SqlDateTime
	        Get
		        Return m_daMutiert_am
	        End Get
	        Set
		        ' No range check is made here; a SqlDateTime already cannot hold dates outside the
		        ' range SQL Server datetime accepts.
		        m_daMutiert_am = value
	        End Set
        End Property

        Public Property  daErstellt_am() As SqlTypes.SqlDateTime
	        Get
		        Return m_daErstellt_am
	        End Get
	        Set
		        m_daErstellt_am = value
	        End Set
        End Property

        Public Property  iMutierer() As SqlTypes.SqlInt32
	        Get
		        Return m_iMutierer
	        End Get
	        Set
		        m_iMutierer = value
	        End Set
        End Property

#End Region
    End Class
End Namespace
