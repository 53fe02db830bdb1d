' Maps one row of the cold_folder table onto a set of SqlTypes fields and moves it to and from the
' database through five stored procedures. Callers set the fields through the properties and then
' call Insert, Update or Delete, or set only the key and call SelectOne to load the remaining
' fields from the returned row; SelectAll returns every row as a DataTable without touching the
' fields. Each method builds its own SqlCommand and runs it either on a connection it opens and
' closes itself or inside the connection provider's pending transaction. It then reads the
' procedure's @iErrorCode output. A nonzero or NULL code is raised as an exception, and every
' failure leaves the method wrapped in an exception naming the class and method.
Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Namespace edokadb
    Public Class clsCold_folder
        Inherits clsDBInteractionBase

#Region "Private Variables"
        ''' <summary>
        ''' All columns are held as SqlTypes so that a database NULL can be kept and sent back as
        ''' such. A field that was never assigned is in the Null state, because the default value of
        ''' each of these structures is Null.
        ''' </summary>
        Private m_bAktiv As SqlBoolean

        Private m_daErstellt_am As SqlDateTime
        Private m_daMutiert_am As SqlDateTime

        Private m_iMutierer As SqlInt32
        Private m_iMandantnr As SqlInt32

        ''' <summary>
        ''' Key of the row. Update, Delete and SelectOne find the row by this value alone, and
        ''' Insert also sends it as an input, so it must be set before any of these calls. Its
        ''' property refuses Null.
        ''' </summary>
        Private m_iCold_foldernr As SqlInt32

        Private m_sBezeichnung As SqlString
        Private m_sBatch_parameter As SqlString
        Private m_sBeschreibung As SqlString

#End Region 'Private Variables

#Region "Constructors and Desctructors"
        ''' <summary>
        ''' Only runs the base constructor and assigns no field, so every column starts as Null
        ''' until it is set through a property or loaded by SelectOne.
        ''' </summary>
        Public Sub New()

            MyBase.New()

        End Sub
#End Region 'Constructors and Desctructors

#Region "Public Methods"
        ''' <summary>
        ''' Inserts a new row in the cold_folder table.
        ''' </summary>
        ''' <returns>True if successful</returns>
        Public Overrides Function Insert() As Boolean
            ' A new command is built on every call and disposed in Finally, so no parameters or
            ' state carry over from one call to the next.
            Dim myCommand As SqlCommand = New SqlCommand
            'SPROC Name 
            myCommand.CommandText = "dbo.[pr_cold_folder_Insert]"
            myCommand.CommandType = CommandType.StoredProcedure
            ' The connection comes from the base class. Whether this method opens it depends on
            ' m_bMainConnectionIsCreatedLocal below.
            myCommand.Connection = m_scoMainConnection

            Try

                ' The arguments are size, direction, nullable flag, precision, scale, source
                ' column, row version and value. Only the value matters here, since source column
                ' and row version are used only by DataAdapter updates. A Null SqlInt32 value
                ' reaches the procedure as NULL.
                myCommand.Parameters.Add(New SqlParameter("@icold_foldernr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iCold_foldernr))
                ' The string columns are sent as VarChar with size 255. A Null SqlString reaches
                ' the procedure as NULL.
                myCommand.Parameters.Add(New SqlParameter("@sbezeichnung", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sBezeichnung))
                myCommand.Parameters.Add(New SqlParameter("@sbeschreibung", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sBeschreibung))
                myCommand.Parameters.Add(New SqlParameter("@sbatch_parameter", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sBatch_parameter))
                myCommand.Parameters.Add(New SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMandantnr))
                myCommand.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_bAktiv))
                ' Precision 23 and scale 3 match the SQL Server datetime type. Both date columns
                ' are sent from the fields as they stand, so this method does not stamp creation
                ' or change times itself.
                myCommand.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daErstellt_am))
                myCommand.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daMutiert_am))
                myCommand.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMutierer))

                ' Output parameter through which the procedure reports its result. What matters is
                ' the value read back after execution, not the value it is created with.
                myCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))

                ' A connection created by this object is opened here and closed again in Finally
                ' around this single call. A provider's connection is used as it is. If the
                ' provider has a transaction pending, the command must be enlisted in it, because
                ' SqlClient refuses to run a command whose Transaction is unset on a connection
                ' with an open transaction.
                If (m_bMainConnectionIsCreatedLocal) Then
                    m_scoMainConnection.Open()
                Else
                    If (m_cpMainConnectionProvider.bIsTransactionPending = True) Then
                        myCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                ' No rows come back from this call. The outcome is judged only by the @iErrorCode
                ' output below, not by a rows-affected count.
                myCommand.ExecuteNonQuery()

                ' Copies the procedure's code into the shared m_iErrorCode field, so it can still
                ' be read after the call, including when that code leads to the exception below.
                m_iErrorCode = New SqlInt32(CType(myCommand.Parameters("@iErrorCode").Value, SqlInt32))

                ' Example: a code of 0 returns True, while a code of 5 throws "...reported the
                ' ErrorCode: 5". A NULL code also throws, because a Null SqlInt32 does not equal
                ' 0. The method therefore never returns False; every failure is an exception.
                If Not (m_iErrorCode.Equals(New SqlInt32(0))) Then
                    Throw New Exception("Stored Procedure 'pr_cold_folder_Insert' reported the ErrorCode: " & m_iErrorCode.ToString())
                Else
                    Return True
                End If
            Catch myException As Exception
                ' Catches everything, including the error-code exception thrown just above. The
                ' caller therefore always receives this wrapper and finds the real cause in
                ' InnerException.
                Throw New Exception("clsCold_folder::Insert::Error occured.", myException)
            Finally
                ' Only a locally created connection is closed here. A provider's connection is
                ' left open so that later commands in the same transaction can use it.
                If (m_bMainConnectionIsCreatedLocal) Then
                    m_scoMainConnection.Close()
                End If
                myCommand.Dispose()
            End Try
        End Function 'Insert

        ''' <summary>
        ''' Updates a single row in the cold_folder table.
        ''' </summary>
        ''' <returns>True if successful</returns>
        Public Overrides Function Update() As Boolean
            ' Follows the same steps as Insert but runs the update procedure. All nine columns are
            ' sent on every call, including fields still Null, so whatever the procedure does with
            ' NULL applies to every field that was not set.
            Dim myCommand As SqlCommand = New SqlCommand
            'SPROC Name 
            myCommand.CommandText = "dbo.[pr_cold_folder_Update]"
            myCommand.CommandType = CommandType.StoredProcedure
            myCommand.Connection = m_scoMainConnection
            Try

                myCommand.Parameters.Add(New SqlParameter("@icold_foldernr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iCold_foldernr))
                myCommand.Parameters.Add(New SqlParameter("@sbezeichnung", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sBezeichnung))
                myCommand.Parameters.Add(New SqlParameter("@sbeschreibung", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sBeschreibung))
                myCommand.Parameters.Add(New SqlParameter("@sbatch_parameter", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sBatch_parameter))
                myCommand.Parameters.Add(New SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMandantnr))
                myCommand.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_bAktiv))
                myCommand.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daErstellt_am))
                myCommand.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daMutiert_am))
                myCommand.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMutierer))

                myCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))


                If (m_bMainConnectionIsCreatedLocal) Then
                    m_scoMainConnection.Open()
                Else
                    If (m_cpMainConnectionProvider.bIsTransactionPending = True) Then
                        myCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                myCommand.ExecuteNonQuery()

                m_iErrorCode = New SqlInt32(CType(myCommand.Parameters("@iErrorCode").Value, SqlInt32))

                If Not (m_iErrorCode.Equals(New SqlInt32(0))) Then
                    Throw New Exception("Stored Procedure 'pr_cold_folder_Update' reported the ErrorCode: " & m_iErrorCode.ToString())
                Else
                    Return True
                End If
            Catch myException As Exception
                Throw New Exception("clsCold_folder::Update::Error occured.", myException)
            Finally
                If (m_bMainConnectionIsCreatedLocal) Then
                    m_scoMainConnection.Close()
                End If
                myCommand.Dispose()
            End Try
        End Function 'Update

        ''' <summary>
        ''' Deletes a single row in the cold_folder table.
        ''' </summary>
        ''' <returns>True if successful</returns>
        Public Overrides Function Delete() As Boolean
            ' Needs only the key; no other field is sent or changed.
            Dim myCommand As SqlCommand = New SqlCommand
            'SPROC Name 
            myCommand.CommandText = "dbo.[pr_cold_folder_Delete]"
            myCommand.CommandType = CommandType.StoredProcedure
            myCommand.Connection = m_scoMainConnection
            Try

                myCommand.Parameters.Add(New SqlParameter("@icold_foldernr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iCold_foldernr))
                myCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))

                If (m_bMainConnectionIsCreatedLocal) Then
                    m_scoMainConnection.Open()
                Else
                    If (m_cpMainConnectionProvider.bIsTransactionPending = True) Then
                        myCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If
                myCommand.ExecuteNonQuery()

                m_iErrorCode = New SqlInt32(CType(myCommand.Parameters("@iErrorCode").Value, SqlInt32))

                If Not (m_iErrorCode.Equals(New SqlInt32(0))) Then
                    Throw New Exception("Stored Procedure 'pr_cold_folder_Delete' reported the ErrorCode: " & m_iErrorCode.ToString())
                Else
                    Return True
                End If
            Catch myException As Exception
                Throw New Exception("clsCold_folder::Delete::Error occured.", myException)
            Finally
                If (m_bMainConnectionIsCreatedLocal) Then
                    m_scoMainConnection.Close()
                End If
                myCommand.Dispose()
            End Try
        End Function 'Delete

        ''' <summary>
        ''' Selects a single row from the cold_folder table.
        ''' </summary>
        ''' <returns>A datatable containing the selected row</returns>
        Public Overrides Function SelectOne() As DataTable
            ' Runs the single-row procedure through a DataAdapter and, when a row comes back,
            ' copies it into the fields. This is how an existing row is loaded before it is
            ' changed and saved with Update.
            Dim myCommand As SqlCommand = New SqlCommand
            'SPROC Name 
            myCommand.CommandText = "dbo.[pr_cold_folder_SelectOne]"
            myCommand.CommandType = CommandType.StoredProcedure
            Dim dt_local As DataTable = New DataTable("cold_folder")
            ' The adapter wraps the command built above, and both are disposed in Finally.
            Dim myDataAdapter As SqlDataAdapter = New SqlDataAdapter(myCommand)
            myCommand.Connection = m_scoMainConnection
            Try

                myCommand.Parameters.Add(New SqlParameter("@icold_foldernr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iCold_foldernr))
                myCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))

                If (m_bMainConnectionIsCreatedLocal) Then
                    m_scoMainConnection.Open()
                Else
                    If (m_cpMainConnectionProvider.bIsTransactionPending = True) Then
                        myCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                ' Fill reads the whole result set and closes its reader before it returns. The
                ' reader must be closed before the output parameter below holds the procedure's
                ' value.
                myDataAdapter.Fill(dt_local)

                m_iErrorCode = New SqlInt32(CType(myCommand.Parameters("@iErrorCode").Value, SqlInt32))

                If Not (m_iErrorCode.Equals(New SqlInt32(0))) Then
                    Throw New Exception("Stored Procedure 'pr_cold_folder_SelectOne' reported the ErrorCode: " & m_iErrorCode.ToString())
                End If
                ' When no row matches, the table is empty, no exception is raised, and every field
                ' keeps the value it had before the call. Callers must check Rows.Count to tell a
                ' miss from a hit.
                If dt_local.Rows.Count > 0 Then
                    ' Unlike the other columns, the key is cast without a DBNull check. The
                    ' Integer widens to SqlInt32 on assignment.
                    m_iCold_foldernr = CType(dt_local.Rows(0)("cold_foldernr"), Integer)
                    ' Each nullable column is mapped the same way: DBNull becomes the Null of the
                    ' field's SqlType, and any other value is cast to the matching CLR type.
                    ' Example: an aktiv column holding NULL sets m_bAktiv to SqlBoolean.Null,
                    ' which Update would later send back as NULL.
                    If dt_local.Rows(0)("bezeichnung") Is System.DBNull.Value Then
                        m_sBezeichnung = System.Data.SqlTypes.SqlString.Null
                    Else
                        m_sBezeichnung = CType(dt_local.Rows(0)("bezeichnung"), String)
                    End If
                    If dt_local.Rows(0)("beschreibung") Is System.DBNull.Value Then
                        m_sBeschreibung = System.Data.SqlTypes.SqlString.Null
                    Else
                        m_sBeschreibung = CType(dt_local.Rows(0)("beschreibung"), String)
                    End If
                    If dt_local.Rows(0)("batch_parameter") Is System.DBNull.Value Then
                        m_sBatch_parameter = System.Data.SqlTypes.SqlString.Null
                    Else
                        m_sBatch_parameter = CType(dt_local.Rows(0)("batch_parameter"), String)
                    End If
                    If dt_local.Rows(0)("mandantnr") Is System.DBNull.Value Then
                        m_iMandantnr = System.Data.SqlTypes.SqlInt32.Null
                    Else
                        m_iMandantnr = CType(dt_local.Rows(0)("mandantnr"), Integer)
                    End If
                    If dt_local.Rows(0)("aktiv") Is System.DBNull.Value Then
                        m_bAktiv = System.Data.SqlTypes.SqlBoolean.Null
                    Else
                        m_bAktiv = CType(dt_local.Rows(0)("aktiv"), Boolean)
                    End If
                    If dt_local.Rows(0)("erstellt_am") Is System.DBNull.Value Then
                        m_daErstellt_am = System.Data.SqlTypes.SqlDateTime.Null
                    Else
                        ' The DateTime value converts to SqlDateTime on assignment, keeping the
                        ' field's Null/not-Null distinction.
                        m_daErstellt_am = CType(dt_local.Rows(0)("erstellt_am"), System.DateTime)
                    End If
                    If dt_local.Rows(0)("mutiert_am") Is System.DBNull.Value Then
                        m_daMutiert_am = System.Data.SqlTypes.SqlDateTime.Null
                    Else
                        m_daMutiert_am = CType(dt_local.Rows(0)("mutiert_am"), System.DateTime)
                    End If
                    If dt_local.Rows(0)("mutierer") Is System.DBNull.Value Then
                        m_iMutierer = System.Data.SqlTypes.SqlInt32.Null
                    Else
                        m_iMutierer = CType(dt_local.Rows(0)("mutierer"), Integer)
                    End If
                End If

                ' Returns the table itself, so callers get the raw row as well as the filled
                ' fields.
                Return dt_local

            Catch myException As Exception
                Throw New Exception("clsCold_folder::SelectOne::Error occured.", myException)
            Finally
                If (m_bMainConnectionIsCreatedLocal) Then
                    m_scoMainConnection.Close()
                End If
                myCommand.Dispose()
                myDataAdapter.Dispose()
            End Try
        End Function 'SelectOne

        ''' <summary>
        ''' Selects all rows from the cold_folder table.
        ''' </summary>
        ''' <returns>A datatable containing all rows</returns>
        Public Overrides Function SelectAll() As DataTable
            ' Returns every row as a DataTable. Unlike SelectOne, it copies no row into the
            ' fields, so the object's state other than m_iErrorCode is left unchanged.
            Dim myCommand As SqlCommand = New SqlCommand
            'SPROC Name 
            myCommand.CommandText = "dbo.[pr_cold_folder_SelectAll]"
            myCommand.CommandType = CommandType.StoredProcedure
            Dim dt_local As DataTable = New DataTable("cold_folder")
            Dim myDataAdapter As SqlDataAdapter = New SqlDataAdapter(myCommand)
            myCommand.Connection = m_scoMainConnection
            Try

                ' No input is sent; the error-code output is the only parameter.
                myCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))

                If (m_bMainConnectionIsCreatedLocal) Then
                    m_scoMainConnection.Open()
                Else
                    If (m_cpMainConnectionProvider.bIsTransactionPending = True) Then
                        myCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If
                myDataAdapter.Fill(dt_local)

                m_iErrorCode = New SqlInt32(CType(myCommand.Parameters("@iErrorCode").Value, SqlInt32))

                If Not (m_iErrorCode.Equals(New SqlInt32(0))) Then
                    Throw New Exception("Stored Procedure 'pr_cold_folder_SelectAll' reported the ErrorCode: " & m_iErrorCode.ToString())
                Else
                    ' On a nonzero or NULL code, the filled table is dropped and the caller
                    ' receives only the wrapped exception.
                    Return dt_local
                End If
            Catch myException As Exception
                Throw New Exception("clsCold_folder::SelectAll::Error occured.", myException)
            Finally
                If (m_bMainConnectionIsCreatedLocal) Then
                    m_scoMainConnection.Close()
                End If
                myCommand.Dispose()
                myDataAdapter.Dispose()
            End Try
        End Function 'SelectAll
#End Region 'Public Methods

#Region "Public Properties"
        ''' <summary>
        ''' The key property is the only one that validates: assigning Null throws
        ''' ArgumentOutOfRangeException. The field can therefore be Null only if it was never set or
        ''' loaded.
        ''' </summary>
        Public Property iCold_foldernr() As SqlInt32
            Get
                Return m_iCold_foldernr
            End Get
            Set(ByVal Value As SqlInt32)
                If (Value.IsNull = True) Then
                    Throw New ArgumentOutOfRangeException("iCold_foldernr", "iCold_foldernr can't be NULL")
                Else
                    m_iCold_foldernr = Value
                End If
            End Set
        End Property
        ''' <summary>
        ''' The remaining properties store whatever they receive, Null included, with no length or
        ''' range check. A Null value means the column is sent to the procedures as NULL.
        ''' </summary>
        Public Property sBezeichnung() As SqlString
            Get
                Return m_sBezeichnung
            End Get
            Set(ByVal Value As SqlString)
                m_sBezeichnung = Value
            End Set
        End Property
        Public Property sBeschreibung() As SqlString
            Get
                Return m_sBeschreibung
            End Get
            Set(ByVal Value As SqlString)
                m_sBeschreibung = Value
            End Set
        End Property
        Public Property sBatch_parameter() As SqlString
            Get
                Return m_sBatch_parameter
            End Get
            Set(ByVal Value As SqlString)
                m_sBatch_parameter = Value
            End Set
        End Property
        Public Property iMandantnr() As SqlInt32
            Get
                Return m_iMandantnr
            End Get
            Set(ByVal Value As SqlInt32)
                m_iMandantnr = Value
            End Set
        End Property
        Public Property bAktiv() As SqlBoolean
            Get
                Return m_bAktiv
            End Get
            Set(ByVal Value As SqlBoolean)
                m_bAktiv = Value
            End Set
        End Property
        ''' <summary>
        ''' Creation and change timestamps are plain values. This class never fills them from the
        ''' clock; they are set only by callers or copied from a row loaded by SelectOne.
        ''' </summary>
        Public Property daErstellt_am() As SqlDateTime
            Get
                Return m_daErstellt_am
            End Get
            Set(ByVal Value As SqlDateTime)
                m_daErstellt_am = Value
            End Set
        End Property
        Public Property daMutiert_am() As SqlDateTime
            Get
                Return m_daMutiert_am
            End Get
            Set(ByVal Value As SqlDateTime)
                m_daMutiert_am = Value
            End Set
        End Property
        Public Property iMutierer() As SqlInt32
            Get
                Return m_iMutierer
            End Get
            Set(ByVal Value As SqlInt32)
                m_iMutierer = Value
            End Set
        End Property
#End Region 'Public Properties

    End Class
End Namespace
