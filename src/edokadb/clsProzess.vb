Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Namespace edokadb
''' <summary>
''' Holds one process record and writes or reads it through the pr_prozess_* stored procedures, on
''' its own connection or on one shared through the base class.
''' </summary>
Public Class clsProzess
	Inherits clsDBInteractionBase

#Region "Private Datamembers"
	''' <summary>
	''' The Sql types start out Null, so any field never set or loaded is sent to the database as
	''' NULL.
	''' </summary>
	Private m_bErstellung As SqlBoolean
	Private m_bVerwendung As SqlBoolean
	Private m_bAktiv As SqlBoolean
	Private m_daErstellt_am As SqlDateTime
	Private m_daMutiert_am As SqlDateTime
	Private m_iMutierer As SqlInt32
	Private m_iProzessnr As SqlInt32
	Private m_iMandantnr As SqlInt32
	Private m_sBeschreibung As SqlString
    Private m_sBezeichnung As SqlString
#End Region

#Region "Public Constructor"

	''' <summary>
	''' Connection and transaction setup come from clsDBInteractionBase; nothing is loaded here, so
	''' call SelectOne or set the properties before use.
	''' </summary>
	Public Sub New()

	End Sub

#End Region

#Region "Public Methods: Data Manipulation (Insert, Update, Delete)"

	''' <summary>
	''' Sends every field as input and reads nothing back but the error code, so iProzessnr must be
	''' set beforehand and keeps that value afterwards.
	''' </summary>
	Public Overrides Function Insert() As Boolean
		
		Dim cmdToExecute As SqlCommand

		cmdToExecute = New SqlCommand

		' WARNING! The name of the Stored Procedure is hard-coded in order to ensure
		' that it will match the Stored Procedure name in the database
		' At code generation time, the name below matched the name
		' of the Stored Procedure which was used to generate this code
		' 
		' IF you decide to change the name of the Stored Procedure, make sure 
		' you also change it here, otherwise this function will fail.
		 
		cmdToExecute.CommandText = "dbo.[pr_prozess_Insert]"

		cmdToExecute.CommandType = CommandType.StoredProcedure

		' Use base class' connection object
		cmdToExecute.Connection = m_scoMainConnection

		Try


			' Marked not nullable because every procedure here keys on this number; the property
			' setter keeps it from being set to Null.
			cmdToExecute.Parameters.Add(New SqlParameter("@iprozessnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iProzessnr))
            ' With Size 255, longer text is cut to 255 characters before it reaches the procedure.
            cmdToExecute.Parameters.Add(New SqlParameter("@sbezeichnung", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sBezeichnung))
			cmdToExecute.Parameters.Add(New SqlParameter("@sbeschreibung", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sBeschreibung))
			cmdToExecute.Parameters.Add(New SqlParameter("@berstellung", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bErstellung))
			cmdToExecute.Parameters.Add(New SqlParameter("@bverwendung", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bVerwendung))
			cmdToExecute.Parameters.Add(New SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMandantnr))
			cmdToExecute.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAktiv))
			' Precision 23 and scale 3 match SQL Server datetime, which stores times to roughly a
			' 1/300 second grid, so a value read back can differ slightly from the one sent.
			cmdToExecute.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daErstellt_am))
			cmdToExecute.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daMutiert_am))
			cmdToExecute.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMutierer))
			' Output only: the procedure reports failure here instead of raising, so the value
			' must be checked after execution.
			cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

			' A connection created by this object is opened and closed per call; a shared one is
			' not opened here and must already be open through its provider.
			If m_bMainConnectionIsCreatedLocal Then
				m_scoMainConnection.Open()
			Else
				' Since Transactions are scoped to a connection, make sure that this Command object
				' gets assigned to the Connection object's Transaction object IF it exists if
				' it exists
				If m_cpMainConnectionProvider.bIsTransactionPending Then
					' SqlClient refuses to run a command on a connection with a pending
					' transaction unless the command is enlisted in it.
					cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
				End If
			End If

			cmdToExecute.ExecuteNonQuery()

			' Read only after execution, because output parameters are filled once the procedure
			' has finished.
			m_iErrorCode = New SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlInt32))

			If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
				' This throw is caught below and wrapped, so callers find the procedure's code in
				' the InnerException message.
				Throw New Exception("Stored Procedure 'pr_prozess_Insert' reported the ErrorCode: " & m_iErrorCode.ToString)
			End If

			Return True
		Catch objException As Exception
			' Some other type of exception occurred
			' You could catch individual exception types by simply having
			' a Catch block for each particular exception type
			Throw New Exception("clsProzess::Insert::Error occured.", objException)
		Finally
			' A shared connection stays open so that later calls in the same transaction can still
			' use it.
			If m_bMainConnectionIsCreatedLocal Then
				m_scoMainConnection.Close()
			End If

			cmdToExecute.Dispose()

		End Try


	End Function

	''' <summary>
	''' All fields are sent, including those still Null, so load the record with SelectOne first
	''' when only some values should change.
	''' </summary>
	Public Overrides Function Update() As Boolean
		
		Dim cmdToExecute As SqlCommand

		cmdToExecute = New SqlCommand

		' WARNING! The name of the Stored Procedure is hard-coded in order to ensure
		' that it will match the Stored Procedure name in the database
		' At code generation time, the name below matched the name
		' of the Stored Procedure which was used to generate this code
		' 
		' IF you decide to change the name of the Stored Procedure, make sure 
		' you also change it here, otherwise this function will fail.
		
		cmdToExecute.CommandText = "dbo.[pr_prozess_Update]"

		cmdToExecute.CommandType = CommandType.StoredProcedure

		' Use base class' connection object
		cmdToExecute.Connection = m_scoMainConnection

		Try


			cmdToExecute.Parameters.Add(New SqlParameter("@iprozessnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iProzessnr))
			cmdToExecute.Parameters.Add(New SqlParameter("@sbezeichnung", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sBezeichnung))
			cmdToExecute.Parameters.Add(New SqlParameter("@sbeschreibung", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sBeschreibung))
			cmdToExecute.Parameters.Add(New SqlParameter("@berstellung", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bErstellung))
			cmdToExecute.Parameters.Add(New SqlParameter("@bverwendung", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bVerwendung))
			cmdToExecute.Parameters.Add(New SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMandantnr))
			cmdToExecute.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAktiv))
			cmdToExecute.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daErstellt_am))
			cmdToExecute.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daMutiert_am))
			cmdToExecute.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMutierer))
			cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

			If m_bMainConnectionIsCreatedLocal Then
				m_scoMainConnection.Open()
			Else
				' Since Transactions are scoped to a connection, make sure that this Command object
				' gets assigned to the Connection object's Transaction object IF it exists if
				' it exists
				If m_cpMainConnectionProvider.bIsTransactionPending Then
					cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
				End If
			End If

			cmdToExecute.ExecuteNonQuery()

			m_iErrorCode = New SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlInt32))

			If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
				Throw New Exception("Stored Procedure 'pr_prozess_Update' reported the ErrorCode: " & m_iErrorCode.ToString)
			End If

			Return True
		Catch objException As Exception
			' Some other type of exception occurred
			' You could catch individual exception types by simply having
			' a Catch block for each particular exception type
			Throw New Exception("clsProzess::Update::Error occured.", objException)
		Finally
			If m_bMainConnectionIsCreatedLocal Then
				m_scoMainConnection.Close()
			End If

			cmdToExecute.Dispose()

		End Try


	End Function

	''' <summary>
	''' Only the number is sent; the other fields are left as they were and still describe the
	''' deleted record.
	''' </summary>
	Public Overrides Function Delete() As Boolean
		
		Dim cmdToExecute As SqlCommand

		cmdToExecute = New SqlCommand

		' WARNING! The name of the Stored Procedure is hard-coded in order to ensure
		' that it will match the Stored Procedure name in the database
		' At code generation time, the name below matched the name
		' of the Stored Procedure which was used to generate this code
		' 
		' IF you decide to change the name of the Stored Procedure, make sure 
		' you also change it here, otherwise this function will fail.
		
		cmdToExecute.CommandText = "dbo.[pr_prozess_Delete]"

		cmdToExecute.CommandType = CommandType.StoredProcedure

		' Use base class' connection object
		cmdToExecute.Connection = m_scoMainConnection

		Try


			cmdToExecute.Parameters.Add(New SqlParameter("@iprozessnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iProzessnr))
			cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

			If m_bMainConnectionIsCreatedLocal Then
				m_scoMainConnection.Open()
			Else
				' Since Transactions are scoped to a connection, make sure that this Command object
				' gets assigned to the Connection object's Transaction object IF it exists if
				' it exists
				If m_cpMainConnectionProvider.bIsTransactionPending Then
					cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
				End If
			End If

			cmdToExecute.ExecuteNonQuery()

			m_iErrorCode = New SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlInt32))

			If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
				Throw New Exception("Stored Procedure 'pr_prozess_Delete' reported the ErrorCode: " & m_iErrorCode.ToString)
			End If

			Return True
		Catch objException As Exception
			' Some other type of exception occurred
			' You could catch individual exception types by simply having
			' a Catch block for each particular exception type
			Throw New Exception("clsProzess::Delete::Error occured.", objException)
		Finally
			If m_bMainConnectionIsCreatedLocal Then
				m_scoMainConnection.Close()
			End If

			cmdToExecute.Dispose()

		End Try


	End Function

	''' <summary>
	''' Returns the result table and also copies its first row into the fields, so the object then
	''' reflects the stored record.
	''' </summary>
	Public Overrides Function SelectOne() As System.Data.DataTable
		
		Dim cmdToExecute As SqlCommand

		cmdToExecute = New SqlCommand

		' WARNING! The name of the Stored Procedure is hard-coded in order to ensure
		' that it will match the Stored Procedure name in the database
		' At code generation time, the name below matched the name
		' of the Stored Procedure which was used to generate this code
		' 
		' IF you decide to change the name of the Stored Procedure, make sure 
		' you also change it here, otherwise this function will fail.
		
		cmdToExecute.CommandText = "dbo.[pr_prozess_SelectOne]"

		cmdToExecute.CommandType = CommandType.StoredProcedure

		Dim RetValue As DataTable = New DataTable("prozess")
		' The adapter keeps a reference to the command, so the connection and parameters set
		' afterwards still apply to Fill.
		Dim sdaTemp As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)

		' Use base class' connection object
		cmdToExecute.Connection = m_scoMainConnection

		Try


			cmdToExecute.Parameters.Add(New SqlParameter("@iprozessnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iProzessnr))
			cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

			If m_bMainConnectionIsCreatedLocal Then
				m_scoMainConnection.Open()
			Else
				' Since Transactions are scoped to a connection, make sure that this Command object
				' gets assigned to the Connection object's Transaction object IF it exists if
				' it exists
				If m_cpMainConnectionProvider.bIsTransactionPending Then
					cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
				End If
			End If

			' Fill opens the connection itself if it is closed, but it is opened above when owned
			' so that the transaction handling stays the same as in the other methods.
			sdaTemp.Fill(RetValue)

			' Read after Fill, because the output value only arrives once the reader has been
			' consumed and closed.
			m_iErrorCode = New SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlInt32))

			If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
				Throw New Exception("Stored Procedure 'pr_prozess_SelectOne' reported the ErrorCode: " & m_iErrorCode.ToString)
			End If

			' With no matching row, the fields keep their previous values and an empty table is
			' returned, so check Rows.Count to detect a missing record.
			If RetValue.Rows.Count > 0 Then
				m_iProzessnr = New SqlInt32(CInt(RetValue.Rows(0)("prozessnr")))
				' Each nullable column maps DBNull to the matching Sql Null, so a NULL in the
				' database comes back as IsNull instead of raising a cast error.
				If RetValue.Rows(0)("bezeichnung") Is System.DBNull.Value Then
					m_sBezeichnung = SqlString.Null
				Else
					m_sBezeichnung = New SqlString(CStr(RetValue.Rows(0)("bezeichnung")))
				End If
				If RetValue.Rows(0)("beschreibung") Is System.DBNull.Value Then
					m_sBeschreibung = SqlString.Null
				Else
					m_sBeschreibung = New SqlString(CStr(RetValue.Rows(0)("beschreibung")))
				End If
				If RetValue.Rows(0)("erstellung") Is System.DBNull.Value Then
					m_bErstellung = SqlBoolean.Null
				Else
					m_bErstellung = New SqlBoolean(CBool(RetValue.Rows(0)("erstellung")))
				End If
				If RetValue.Rows(0)("verwendung") Is System.DBNull.Value Then
					m_bVerwendung = SqlBoolean.Null
				Else
					m_bVerwendung = New SqlBoolean(CBool(RetValue.Rows(0)("verwendung")))
				End If
				If RetValue.Rows(0)("mandantnr") Is System.DBNull.Value Then
					m_iMandantnr = SqlInt32.Null
				Else
					m_iMandantnr = New SqlInt32(CInt(RetValue.Rows(0)("mandantnr")))
				End If
				If RetValue.Rows(0)("aktiv") Is System.DBNull.Value Then
					m_bAktiv = SqlBoolean.Null
				Else
					m_bAktiv = New SqlBoolean(CBool(RetValue.Rows(0)("aktiv")))
				End If
				If RetValue.Rows(0)("erstellt_am") Is System.DBNull.Value Then
					m_daErstellt_am = SqlDateTime.Null
				Else
					m_daErstellt_am = New SqlDateTime(CDate(RetValue.Rows(0)("erstellt_am")))
				End If
				If RetValue.Rows(0)("mutiert_am") Is System.DBNull.Value Then
					m_daMutiert_am = SqlDateTime.Null
				Else
					m_daMutiert_am = New SqlDateTime(CDate(RetValue.Rows(0)("mutiert_am")))
				End If
				If RetValue.Rows(0)("mutierer") Is System.DBNull.Value Then
					m_iMutierer = SqlInt32.Null
				Else
					m_iMutierer = New SqlInt32(CInt(RetValue.Rows(0)("mutierer")))
				End If
			End If

			' The table is returned even though the values are already in the fields, so callers
			' can bind it directly.
			Return RetValue

		Catch objException As Exception
			' Some other type of exception occurred
			' You could catch individual exception types by simply having
			' a Catch block for each particular exception type
			Throw New Exception("clsProzess::SelectOne::Error occured.", objException)
		Finally
			If m_bMainConnectionIsCreatedLocal Then
				m_scoMainConnection.Close()
			End If

			cmdToExecute.Dispose()
			sdaTemp.Dispose()

		End Try

	End Function

	''' <summary>
	''' Only fills and returns the table; the fields of this object are not changed.
	''' </summary>
	Public Overrides Function SelectAll() As System.Data.DataTable
		
		Dim cmdToExecute As SqlCommand

		cmdToExecute = New SqlCommand

		' WARNING! The name of the Stored Procedure is hard-coded in order to ensure
		' that it will match the Stored Procedure name in the database
		' At code generation time, the name below matched the name
		' of the Stored Procedure which was used to generate this code
		' 
		' IF you decide to change the name of the Stored Procedure, make sure 
		' you also change it here, otherwise this function will fail.
		
		cmdToExecute.CommandText = "dbo.[pr_prozess_SelectAll]"

		cmdToExecute.CommandType = CommandType.StoredProcedure

		Dim RetValue As DataTable = New DataTable("prozess")
		Dim sdaTemp As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)

		' Use base class' connection object
		cmdToExecute.Connection = m_scoMainConnection

		Try


			cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

			If m_bMainConnectionIsCreatedLocal Then
				m_scoMainConnection.Open()
			Else
				' Since Transactions are scoped to a connection, make sure that this Command object
				' gets assigned to the Connection object's Transaction object IF it exists if
				' it exists
				If m_cpMainConnectionProvider.bIsTransactionPending Then
					cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
				End If
			End If

			sdaTemp.Fill(RetValue)

			m_iErrorCode = New SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlInt32))

			If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
				Throw New Exception("Stored Procedure 'pr_prozess_SelectAll' reported the ErrorCode: " & m_iErrorCode.ToString)
			End If

			Return RetValue

		Catch objException As Exception
			' Some other type of exception occurred
			' You could catch individual exception types by simply having
			' a Catch block for each particular exception type
			Throw New Exception("clsProzess::SelectAll::Error occured.", objException)
		Finally
			If m_bMainConnectionIsCreatedLocal Then
				m_scoMainConnection.Close()
			End If

			cmdToExecute.Dispose()
			sdaTemp.Dispose()

		End Try

	End Function

#End Region

#Region "Public Properties"
	Public Property iProzessnr() As SqlInt32
		Get
			Return m_iProzessnr
		End Get
		Set(ByVal Value As SqlInt32)
			' Null is rejected because Insert, Update, Delete and SelectOne all send this as a
			' non-nullable key.
			If Value.IsNull Then
				Throw New ArgumentOutOfRangeException("iProzessnr", "iProzessnr can't be NULL")
			Else
				m_iProzessnr = Value
			End If
		End Set
    End Property
    ''' <summary>
    ''' Unlike iProzessnr, this setter and the ones below accept Null, which is then sent as NULL on
    ''' the next Insert or Update.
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
	Public Property bErstellung() As SqlBoolean
		Get
			Return m_bErstellung
		End Get
		Set(ByVal Value As SqlBoolean)
			m_bErstellung = Value
		End Set
	End Property
	Public Property bVerwendung() As SqlBoolean
		Get
			Return m_bVerwendung
		End Get
		Set(ByVal Value As SqlBoolean)
			m_bVerwendung = Value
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
#End Region

End Class
End Namespace
