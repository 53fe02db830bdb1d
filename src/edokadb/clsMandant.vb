' Maps one mandant record onto typed SqlTypes fields and moves it to and from SQL Server through
' five stored procedures: insert, update, delete, select-one and select-all. Callers set the
' properties and then call Insert, Update or Delete, or set iMandantnr and call SelectOne to load
' the other fields from the first returned row. Every method follows the same sequence. It builds
' a SqlCommand on the inherited connection, opens and closes that connection itself only when the
' base class marks it as locally created, and otherwise joins the provider's pending transaction.
' It then reads the @iErrorCode output and throws when that code is non-zero. Any failure is
' rethrown wrapped in an exception that names the class and method, so callers always get an
' exception and never a False or Nothing result.
Option Strict On

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports EDOKALib.Common
Namespace edokadb
    ''' <summary>
    ''' Connection, connection provider and m_iErrorCode come from clsDBInteractionBase; this class
    ''' only adds the record's columns and the five procedure calls.
    ''' </summary>
    Public Class clsMandant
        Inherits clsDBInteractionBase

#Region "Member Fields"
        '** member columns
        Private m_bAktiv As SqlBoolean
        ''' <summary>
        ''' Sent as a DateTime parameter with precision 23 and scale 3, and filled back from the
        ''' erstellt_am column by SelectOne.
        ''' </summary>
        Private m_daErstellt_am As SqlDateTime
        Private m_daMutiert_am As SqlDateTime
        Private m_iMutierer As SqlInt32
        ''' <summary>
        ''' Record key and the only parameter declared non-nullable. Delete and SelectOne send
        ''' nothing else, so it must be set before those calls.
        ''' </summary>
        Private m_iMandantnr As SqlInt32
        ''' <summary>
        ''' Passed as a nullable Int parameter; SelectOne stores SqlInt32.Null when the mandantnr1
        ''' column is DBNull.
        ''' </summary>
        Private m_iMandantnr1 As SqlInt32
        ''' <summary>
        ''' Passed as VarChar(255); SqlClient truncates longer input values to the declared Size
        ''' before sending them.
        ''' </summary>
        Private m_sBezeichnung As SqlString
        Private m_sBeschreibung As SqlString

#End Region

#Region "Constructors/Destructor"

        '**********************************
        ' default constructor
        ' 
        '***********************************
        Sub New()
            ' No fields are assigned here, so each keeps its structure default until it is set
            ' through a property or loaded by SelectOne.
            MyBase.New()
            'empty
        End Sub

#End Region

#Region "Public Methods"

        '
        'Insert method
        '
        Public Overrides Function Insert() As Boolean
            ' prepare command object
            Dim cmdToExecute As SqlCommand = New SqlCommand
            ' Because CommandType is StoredProcedure, the parameters below are bound to the
            ' procedure by their @ names, not by position.
            cmdToExecute.CommandText = "dbo.[pr_mandant_Insert]"
            cmdToExecute.CommandType = System.Data.CommandType.StoredProcedure
            ' use base class' connection object
            cmdToExecute.Connection = Me.m_scoMainConnection

            Try
                ' 
                ' build command object' parameters
                ' 
                cmdToExecute.Parameters.Add(New SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMandantnr))
                ' The nullable flag is True for every column except the key, so a Null SqlString
                ' reaches the procedure as a database NULL.
                cmdToExecute.Parameters.Add(New SqlParameter("@sbezeichnung", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sBezeichnung))
                cmdToExecute.Parameters.Add(New SqlParameter("@sbeschreibung", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sBeschreibung))
                cmdToExecute.Parameters.Add(New SqlParameter("@imandantnr1", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMandantnr1))
                cmdToExecute.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_bAktiv))
                ' Precision 23 and scale 3 describe the SQL datetime type. The same shape is used
                ' for both timestamp parameters in Insert and Update.
                cmdToExecute.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daErstellt_am))
                cmdToExecute.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daMutiert_am))
                cmdToExecute.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMutierer))
                ' add errCode parameter
                cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iErrorCode))

                ' execute the command
                If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                    ' Opened here only when this instance owns the connection. A shared connection
                    ' is expected to be open already and is not touched here.
                    Me.m_scoMainConnection.Open()
                Else
                    ' Transaction-Handling
                    If Me.m_cpMainConnectionProvider.bIsTransactionPending = True Then
                        ' SqlClient rejects a command on a connection with a pending local
                        ' transaction unless the command is given that transaction, so the
                        ' provider's current transaction is attached whenever one is active.
                        cmdToExecute.Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                ' The affected-row count is discarded. Success is judged only by the @iErrorCode
                ' output, so an insert that writes nothing still returns True if the procedure
                ' reports 0.
                cmdToExecute.ExecuteNonQuery()

                ' The output arrives as SqlInt32 because the parameter was created with a SqlInt32
                ' value. If the procedure leaves it NULL, .Value throws, and the Catch below wraps
                ' that exception like any other failure.
                Me.m_iErrorCode = New SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlInt32).Value)

                'throw an exception if the SP failed
                If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                    ' For a reported code of 1, the message ends in "ErrorCode: 1". This exception
                    ' is caught by the Catch of this same Try, so callers see it as the
                    ' InnerException of the clsMandant::Insert wrapper.
                    Throw New Exception("Stored Procedure 'pr_mandant_Insert' reported the ErrorCode: " & m_iErrorCode.ToString)
                End If

                ' The only return path. Every failure leaves through an exception, so False is
                ' never returned.
                Return True

            Catch ex As Exception
                ' Every error, whether from SqlClient, parameter building or the status check, is
                ' rethrown with a fixed message and the original kept as InnerException.
                Throw New Exception("clsMandant::Insert::Error occured.", ex)
            Finally
                ' Closing follows the same ownership rule as opening. A shared connection stays
                ' open for the provider and its transaction even after an error.
                If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                    Me.m_scoMainConnection.Close()
                End If
                cmdToExecute.Dispose()
            End Try

        End Function

        '
        'Update method
        '
        Public Overrides Function Update() As Boolean
            ' prepare command object
            Dim cmdToExecute As SqlCommand = New SqlCommand
            ' Sends the same nine parameters as Insert. @imandantnr selects the row and the other
            ' eight carry the new column values, so any field left Null overwrites the stored
            ' value with NULL.
            cmdToExecute.CommandText = "dbo.[pr_mandant_Update]"
            cmdToExecute.CommandType = System.Data.CommandType.StoredProcedure
            ' use base class' connection object
            cmdToExecute.Connection = Me.m_scoMainConnection

            Try
                ' 
                ' build command object' parameters
                ' 
                cmdToExecute.Parameters.Add(New SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMandantnr))
                cmdToExecute.Parameters.Add(New SqlParameter("@sbezeichnung", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sBezeichnung))
                cmdToExecute.Parameters.Add(New SqlParameter("@sbeschreibung", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sBeschreibung))
                cmdToExecute.Parameters.Add(New SqlParameter("@imandantnr1", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMandantnr1))
                cmdToExecute.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_bAktiv))
                cmdToExecute.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daErstellt_am))
                cmdToExecute.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daMutiert_am))
                cmdToExecute.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMutierer))
                ' add errCode parameter
                cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iErrorCode))

                ' execute the command
                If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                    Me.m_scoMainConnection.Open()
                Else
                    ' Transaction-Handling
                    If Me.m_cpMainConnectionProvider.bIsTransactionPending = True Then
                        ' The same transaction enlistment as in Insert. Without it, an Update
                        ' inside a pending provider transaction would fail before reaching the
                        ' database.
                        cmdToExecute.Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                cmdToExecute.ExecuteNonQuery()

                ' As in Insert, a non-zero or NULL status becomes an exception, so the Boolean
                ' result is always True when the call returns.
                Me.m_iErrorCode = New SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlInt32).Value)

                'throw an exception if the SP failed
                If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                    Throw New Exception("Stored Procedure 'pr_mandant_Update' reported the ErrorCode: " & m_iErrorCode.ToString)
                End If

                Return True

            Catch ex As Exception
                Throw New Exception("clsMandant::Update::Error occured.", ex)
            Finally
                If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                    Me.m_scoMainConnection.Close()
                End If
                cmdToExecute.Dispose()
            End Try

        End Function

        '
        'Delete method
        '
        Public Overrides Function Delete() As Boolean
            ' prepare command object
            Dim cmdToExecute As SqlCommand = New SqlCommand
            ' Only the key is sent, so the other fields may hold anything when Delete is called.
            cmdToExecute.CommandText = "dbo.[pr_mandant_Delete]"
            cmdToExecute.CommandType = System.Data.CommandType.StoredProcedure
            ' use base class' connection object
            cmdToExecute.Connection = Me.m_scoMainConnection

            Try
                ' 
                ' build command object' parameters
                ' 
                cmdToExecute.Parameters.Add(New SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMandantnr))
                ' add errCode parameter
                cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iErrorCode))

                ' execute the command
                If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                    Me.m_scoMainConnection.Open()
                Else
                    ' Transaction-Handling
                    If Me.m_cpMainConnectionProvider.bIsTransactionPending = True Then
                        cmdToExecute.Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                cmdToExecute.ExecuteNonQuery()

                Me.m_iErrorCode = New SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlInt32).Value)

                'throw an exception if the SP failed
                If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                    ' A non-zero status raised here reaches the caller wrapped under
                    ' clsMandant::Delete.
                    Throw New Exception("Stored Procedure 'pr_mandant_Delete' reported the ErrorCode: " & m_iErrorCode.ToString)
                End If

                Return True

            Catch ex As Exception
                Throw New Exception("clsMandant::Delete::Error occured.", ex)
            Finally
                If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                    Me.m_scoMainConnection.Close()
                End If
                cmdToExecute.Dispose()
            End Try

        End Function

        '
        'SelectOne method
        '
        Public Overrides Function SelectOne() As DataTable
            ' prepare command object
            Dim cmdToExecute As SqlCommand = New SqlCommand
            ' Reads by key. On success it returns the whole result table and also copies the first
            ' row into the fields, so the properties reflect the loaded record.
            cmdToExecute.CommandText = "dbo.[pr_mandant_SelectOne]"
            cmdToExecute.CommandType = System.Data.CommandType.StoredProcedure

            ' The table is named "mandant" whatever the procedure returns, and the adapter adds
            ' columns from the result set's schema during Fill.
            Dim toReturn As DataTable = New DataTable("mandant")
            Dim adapter As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)
            ' use base class' connection object
            cmdToExecute.Connection = Me.m_scoMainConnection

            Try
                ' 
                ' build command object' parameters
                ' 
                cmdToExecute.Parameters.Add(New SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMandantnr))
                ' add errCode parameter
                cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iErrorCode))

                ' execute the command
                If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                    Me.m_scoMainConnection.Open()
                Else
                    ' Transaction-Handling
                    If Me.m_cpMainConnectionProvider.bIsTransactionPending = True Then
                        cmdToExecute.Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If
                ' SqlDataAdapter.Fill opens a closed connection itself and restores its state
                ' afterwards. Opening it above keeps one explicit open and close for locally owned
                ' connections.
                adapter.Fill(toReturn)

                ' Output parameters are only populated once the result reader is closed, so the
                ' status can be read here after Fill and not before it.
                Me.m_iErrorCode = New SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlInt32).Value)

                'throw an exception if the SP failed
                If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                    Throw New Exception("Stored Procedure 'pr_mandant_SelectOne' reported the ErrorCode: " & m_iErrorCode.ToString)
                End If

                ' fill local data members
                If toReturn.Rows.Count > 0 Then
                    ' Read without a DBNull check, unlike the columns below. A NULL mandantnr
                    ' would make the cast throw, and the error would surface as a
                    ' clsMandant::SelectOne exception.
                    m_iMandantnr = CType(toReturn.Rows(0)("mandantnr"), Integer)
                    ' DBNull cannot be cast to String, so each nullable column is tested first and
                    ' mapped to the Sql type's Null value, which later calls send back as a
                    ' database NULL.
                    If (toReturn.Rows(0)("bezeichnung") Is DBNull.Value) Then
                        m_sBezeichnung = SqlString.Null
                    Else
                        ' The column value is cast to String and then widened implicitly to
                        ' SqlString, which Option Strict allows because SqlString defines that
                        ' conversion.
                        m_sBezeichnung = CType(toReturn.Rows(0)("bezeichnung"), String)
                    End If
                    If (toReturn.Rows(0)("beschreibung") Is DBNull.Value) Then
                        m_sBeschreibung = SqlString.Null
                    Else
                        m_sBeschreibung = CType(toReturn.Rows(0)("beschreibung"), String)
                    End If
                    If (toReturn.Rows(0)("mandantnr1") Is DBNull.Value) Then
                        m_iMandantnr1 = SqlInt32.Null
                    Else
                        m_iMandantnr1 = CType(toReturn.Rows(0)("mandantnr1"), Integer)
                    End If
                    If (toReturn.Rows(0)("aktiv") Is DBNull.Value) Then
                        m_bAktiv = SqlBoolean.Null
                    Else
                        ' A bit column arrives as Boolean and is widened to SqlBoolean; for
                        ' example, 1 in the database loads as SqlBoolean.True.
                        m_bAktiv = CType(toReturn.Rows(0)("aktiv"), Boolean)
                    End If
                    If (toReturn.Rows(0)("erstellt_am") Is DBNull.Value) Then
                        m_daErstellt_am = SqlDateTime.Null
                    Else
                        ' The DateTime value becomes a SqlDateTime, so a later Update sends back
                        ' the loaded value unless the property is changed.
                        m_daErstellt_am = CType(toReturn.Rows(0)("erstellt_am"), DateTime)
                    End If
                    If (toReturn.Rows(0)("mutiert_am") Is DBNull.Value) Then
                        m_daMutiert_am = SqlDateTime.Null
                    Else
                        m_daMutiert_am = CType(toReturn.Rows(0)("mutiert_am"), DateTime)
                    End If
                    If (toReturn.Rows(0)("mutierer") Is DBNull.Value) Then
                        m_iMutierer = SqlInt32.Null
                    Else
                        m_iMutierer = CType(toReturn.Rows(0)("mutierer"), Integer)
                    End If
                End If

                ' The same table the fields were filled from is returned, so callers can use
                ' either the table or the properties.
                Return toReturn

            Catch ex As Exception
                Throw New Exception("clsMandant::SelectOne::Error occured.", ex)
            Finally
                If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                    Me.m_scoMainConnection.Close()
                End If
                cmdToExecute.Dispose()
                ' Both the command and the adapter are disposed. The connection is not, because it
                ' belongs to the base class or its provider.
                adapter.Dispose()
            End Try

        End Function

        '
        'SelectAll method
        '
        Public Overrides Function SelectAll() As DataTable
            ' prepare command object
            Dim cmdToExecute As SqlCommand = New SqlCommand
            ' Takes no input parameters and returns every row the procedure yields. Unlike
            ' SelectOne, it does not change any field of this instance.
            cmdToExecute.CommandText = "dbo.[pr_mandant_SelectAll]"
            cmdToExecute.CommandType = System.Data.CommandType.StoredProcedure

            Dim toReturn As DataTable = New DataTable("mandant")
            Dim adapter As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)
            ' use base class' connection object
            cmdToExecute.Connection = Me.m_scoMainConnection

            Try
                ' add errCode parameter
                cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iErrorCode))

                ' execute the command
                If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                    Me.m_scoMainConnection.Open()
                Else
                    ' Transaction-Handling
                    If Me.m_cpMainConnectionProvider.bIsTransactionPending = True Then
                        cmdToExecute.Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If
                ' As in SelectOne, Fill completes and closes its reader before the output status
                ' is read below.
                adapter.Fill(toReturn)

                Me.m_iErrorCode = New SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlInt32).Value)

                'throw an exception if the SP failed
                If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                    Throw New Exception("Stored Procedure 'pr_mandant_SelectAll' reported the ErrorCode: " & m_iErrorCode.ToString)
                End If

                ' An empty result is returned as a table with no rows, not as Nothing.
                Return toReturn

            Catch ex As Exception
                Throw New Exception("clsMandant::SelectAll::Error occured.", ex)
            Finally
                If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                    Me.m_scoMainConnection.Close()
                End If
                cmdToExecute.Dispose()
                adapter.Dispose()
            End Try

        End Function

#End Region

#Region "Public Properties"


        ''' <summary>
        ''' The key property is the only setter that rejects Null, matching the single non-nullable
        ''' parameter in all five procedure calls. Assigning SqlInt32.Null throws
        ''' ArgumentOutOfRangeException and leaves the previous key unchanged.
        ''' </summary>
        Public Property iMandantnr() As SqlInt32
            Get
                Return m_iMandantnr
            End Get
            Set(ByVal value As SqlInt32)
                If value.IsNull Then
                    Throw New ArgumentOutOfRangeException("iMandantnr", "iMandantnr can't be NULL")
                Else
                    m_iMandantnr = value
                End If
            End Set
        End Property

        Public Property sBezeichnung() As SqlString
            Get
                Return m_sBezeichnung
            End Get
            Set(ByVal value As SqlString)
                m_sBezeichnung = value
            End Set
        End Property

        Public Property sBeschreibung() As SqlString
            Get
                Return m_sBeschreibung
            End Get
            Set(ByVal value As SqlString)
                m_sBeschreibung = value
            End Set
        End Property

        Public Property iMandantnr1() As SqlInt32
            Get
                Return m_iMandantnr1
            End Get
            Set(ByVal value As SqlInt32)
                m_iMandantnr1 = value
            End Set
        End Property

        ''' <summary>
        ''' SqlBoolean.Null is sent as a NULL bit and is distinct from False.
        ''' </summary>
        Public Property bAktiv() As SqlBoolean
            Get
                Return m_bAktiv
            End Get
            Set(ByVal value As SqlBoolean)
                m_bAktiv = value
            End Set
        End Property

        ''' <summary>
        ''' Assigning a DateTime outside the SqlDateTime range fails in the SqlDateTime conversion
        ''' before this setter runs.
        ''' </summary>
        Public Property daErstellt_am() As SqlDateTime
            Get
                Return m_daErstellt_am
            End Get
            Set(ByVal value As SqlDateTime)
                m_daErstellt_am = value
            End Set
        End Property

        ''' <summary>
        ''' Insert and Update write exactly this value. Nothing in this class fills it in
        ''' automatically when a record changes.
        ''' </summary>
        Public Property daMutiert_am() As SqlDateTime
            Get
                Return m_daMutiert_am
            End Get
            Set(ByVal value As SqlDateTime)
                m_daMutiert_am = value
            End Set
        End Property

        Public Property iMutierer() As SqlInt32
            Get
                Return m_iMutierer
            End Get
            Set(ByVal value As SqlInt32)
                m_iMutierer = value
            End Set
        End Property

#End Region

    End Class
End Namespace
