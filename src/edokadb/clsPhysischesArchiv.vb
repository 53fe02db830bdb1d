' Maps one row of the PhysischesArchiv table onto typed fields and moves it to and from SQL Server
' through five stored procedures, one per operation. Callers set properties, then call Insert,
' Update or Delete, or set the key and call SelectOne to load the other fields; SelectAll returns
' every row without touching the fields. Each operation follows the same sequence: bind parameters
' from the fields, either open a locally owned connection or join the provider's pending
' transaction, execute, check the @iErrorCode output parameter, and close or dispose in Finally.
#Region "Imports"
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports ElneVex.CLS
#End Region

Namespace edokadb

#Region "clsPhysischesArchiv"
''' <summary>
''' Holds one PhysischesArchiv record in Sql* value types so that database NULLs survive round
''' trips; a field that has never been assigned starts out as Null, because that is the default
''' value of every Sql* structure.
''' </summary>
Public Class clsPhysischesArchiv
	Inherits clsDBInteractionBase

#Region "Class Member Declarations"
	Private m_bAktiv, m_Loeschmarkierung As SqlBoolean
	Private m_daErstellt_am, m_daMutiert_am As SqlDateTime
	Private m_blobMandantnr, m_blobSprache As SqlBinary
	''' <summary>
	''' The key is Null until iPhysischesarchivnr is set or SelectOne loads a row, and it is sent by
	''' Insert, Update, Delete and SelectOne alike.
	''' </summary>
	Private	m_iPhysischesarchivnr As SqlInt32  ' Primary Key
	Private m_iMutierer As SqlInt32
	Private m_sBeschreibung, m_sBezeichnung As SqlString
#End Region

#Region "Constructor"
    ''' <summary>
    ''' Constructor for Class clsPhysischesArchiv
    ''' </summary>
	Public Sub New()
		MyBase.New
	End Sub
#End Region

#Region "Database Interaction"
	''' <summary>
	''' Insert a new entry into Table PhysischesArchiv
    ''' </summary>
	Public Overrides Function Insert() as Boolean
		' The command is created outside the Try block so that Finally can always dispose it, even
		' when adding a parameter fails.
		Dim sccInsert As New SqlCommand

		sccInsert.CommandText = "dbo.[pr_PhysischesArchiv_Insert]"
		sccInsert.CommandType = CommandType.StoredProcedure
		' The command reuses the connection this class shares with its base; whether this method
		' opens and closes it is decided below by m_bMainConnectionIsCreatedLocal.
		sccInsert.Connection = m_scoMainConnection
		
		Try
			' The key parameter is the only one marked non-nullable; every other column may be
			' sent as NULL.
			sccInsert.Parameters.Add(New SqlParameter("@iphysischesarchivnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iPhysischesarchivnr))
			sccInsert.Parameters.Add(New SqlParameter("@sbezeichnung", SqlDbType.VarChar, 50, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sBezeichnung))
			sccInsert.Parameters.Add(New SqlParameter("@sbeschreibung", SqlDbType.VarChar, 50, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sBeschreibung))
			' SqlBinary.Length throws on a Null value, so the size stays 0 for a Null blob. A
			' 16-byte value gives a size of 16.
			Dim paramLength As Integer = 0
			If Not m_blobSprache.IsNull Then
				paramLength = m_blobSprache.Length
			End If
			sccInsert.Parameters.Add(New SqlParameter("@blobsprache", SqlDbType.Image, paramLength, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_blobSprache))
			' The size is reset so that a Null Mandantnr blob does not inherit the length of the
			' Sprache blob.
			paramLength = 0
			If Not m_blobMandantnr.IsNull Then
				paramLength = m_blobMandantnr.Length
			End If
			sccInsert.Parameters.Add(New SqlParameter("@blobmandantnr", SqlDbType.Image, paramLength, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_blobMandantnr))
			' The precision and scale arguments are the SQL column metadata: 1 for bit, and 23,3
			' for datetime with millisecond digits.
			sccInsert.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAktiv))
			sccInsert.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daErstellt_am))
			sccInsert.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daMutiert_am))
			sccInsert.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMutierer))

			' Because this parameter is Output, the value passed in is not sent to the procedure;
			' the procedure's own value is read back after execution.
			sccInsert.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

			' A locally created connection is opened here and closed in Finally. A connection
			' owned by the provider is assumed to be open already, and the command must join its
			' transaction, since SqlClient rejects a command on a connection with an active
			' transaction it is not enlisted in.
			If m_bMainConnectionIsCreatedLocal Then
				m_scoMainConnection.Open()
			Else
				If m_cpMainConnectionProvider.bIsTransactionPending Then
					sccInsert.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
				End If
			End If
			' Perform Query
			sccInsert.ExecuteNonQuery()
			' init return parameter
            m_iErrorCode = New SqlInt32(CType(sccInsert.Parameters("@iErrorCode").Value, SqlInt32))
            ' Read return values
			If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
				' This exception is raised inside the Try block, so the Catch below wraps it.
				' Callers therefore see the generic message, and the error code appears in the
				' InnerException.
				Throw New Exception("Stored Procedure 'pr_PhysischesArchiv_Insert' reported the ErrorCode: " & m_iErrorCode.ToString)
			Else
                ' The function returns True on success and raises an exception otherwise; it never
                ' returns False.
                Return True
            End If
        Catch ex As Exception
            ' Any failure is rethrown with the method name, and the original exception is kept as
            ' InnerException.
            Throw New Exception("clsPhysischesArchiv::Insert::Error occured.", ex)
        Finally
            ' The connection is closed only when this class created it; a provider-owned
            ' connection stays open for the other calls in its transaction.
            If m_bMainConnectionIsCreatedLocal Then
                ' close database connection
                m_scoMainConnection.Close()
            End If
            sccInsert.Dispose()
        End Try
    End Function
	''' <summary>
	''' Update a entry within Table PhysischesArchiv
    ''' </summary>
    Public Overrides Function Update() As Boolean
        Dim sccUpdate As New SqlCommand


		sccUpdate.CommandText = "dbo.[pr_PhysischesArchiv_Update]"
		sccUpdate.CommandType = CommandType.StoredProcedure
		sccUpdate.Connection = m_scoMainConnection
		
		Try
			' Update sends every column, including erstellt_am, so a record loaded through
			' SelectOne and then changed keeps its unchanged columns as they were loaded.
			sccUpdate.Parameters.Add(New SqlParameter("@iphysischesarchivnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iPhysischesarchivnr))
			sccUpdate.Parameters.Add(New SqlParameter("@sbezeichnung", SqlDbType.VarChar, 50, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sBezeichnung))
			sccUpdate.Parameters.Add(New SqlParameter("@sbeschreibung", SqlDbType.VarChar, 50, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sBeschreibung))
			' Uses the same Null-safe blob sizing as Insert.
			Dim paramLength As Integer = 0
			If Not m_blobSprache.IsNull Then
				paramLength = m_blobSprache.Length
			End If
			sccUpdate.Parameters.Add(New SqlParameter("@blobsprache", SqlDbType.Image, paramLength, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_blobSprache))
			paramLength = 0
			If Not m_blobMandantnr.IsNull Then
				paramLength = m_blobMandantnr.Length
			End If
			sccUpdate.Parameters.Add(New SqlParameter("@blobmandantnr", SqlDbType.Image, paramLength, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_blobMandantnr))
			sccUpdate.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAktiv))
			sccUpdate.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daErstellt_am))
			sccUpdate.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daMutiert_am))
			sccUpdate.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMutierer))

			sccUpdate.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            ' Same connection-ownership rule as Insert: open it locally, or enlist in the
            ' provider's pending transaction.
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                    If m_cpMainConnectionProvider.bIsTransactionPending Then
                        sccUpdate.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
            End If
						' Perform Query
				sccUpdate.ExecuteNonQuery()
            ' init return parameter
            m_iErrorCode = New SqlInt32(CType(sccUpdate.Parameters("@iErrorCode").Value, SqlInt32))
            ' Read return values
			If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
				Throw New Exception("Stored Procedure 'pr_PhysischesArchiv_Update' reported the ErrorCode: " & m_iErrorCode.ToString)
			Else
                Return True
            End If
        Catch ex As Exception
            ' As in Insert, an error code reported by the procedure also arrives here and is
            ' wrapped.
            Throw New Exception("clsPhysischesArchiv::Update::Error occured.", ex)
		Finally
                If m_bMainConnectionIsCreatedLocal Then
                    ' close database connection
                    m_scoMainConnection.Close()
                End If
			sccUpdate.Dispose()
        End Try
    End Function
	''' <summary>
	''' Delete an entry from Table PhysischesArchiv
    ''' </summary>
    Public Overrides Function Delete() As Boolean
        Dim sccDelete As New SqlCommand


		sccDelete.CommandText = "dbo.[pr_PhysischesArchiv_Delete]"
		sccDelete.CommandType = CommandType.StoredProcedure
		sccDelete.Connection = m_scoMainConnection
		
		Try
			' Only the key identifies the row to delete; the other fields are neither sent nor
			' cleared.
			sccDelete.Parameters.Add(New SqlParameter("@iphysischesarchivnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iPhysischesarchivnr))

			sccDelete.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                    If m_cpMainConnectionProvider.bIsTransactionPending Then
                        sccDelete.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
            End If
            ' Perform Query
            sccDelete.ExecuteNonQuery()
            ' init return parameter
            m_iErrorCode = New SqlInt32(CType(sccDelete.Parameters("@iErrorCode").Value, SqlInt32))
            ' Read return values
			If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
				Throw New Exception("Stored Procedure 'pr_PhysischesArchiv_Delete' reported the ErrorCode: " & m_iErrorCode.ToString)
			Else
                Return True
            End If
        Catch ex As Exception
            Throw New Exception("clsPhysischesArchiv::Delete::Error occured.", ex)
		Finally
                ' The fields keep their values after a successful delete, so calling Insert
                ' afterwards would resend the same data.
                If m_bMainConnectionIsCreatedLocal Then
                    ' close database connection
                    m_scoMainConnection.Close()
                End If
			sccDelete.Dispose()
        End Try
    End Function


	''' <summary>
	''' Select current instance from table PhysischesArchiv
    ''' </summary>
	Public Overrides Function SelectOne() As DataTable
		' The command, table and adapter are all created before Try so that Finally can dispose
		' the command and the adapter.
		Dim sccSelectOne As New SqlCommand
		sccSelectOne.CommandText = "dbo.[pr_PhysischesArchiv_SelectOne]"
		sccSelectOne.CommandType = CommandType.StoredProcedure
		Dim daPhysischesArchiv As New DataTable("PhysischesArchiv")
		' The adapter holds a reference to the same command object, so the connection and
		' parameters set on the command below also apply to Fill.
		Dim sdaPhysischesArchiv As New SqlDataAdapter(sccSelectOne)

		sccSelectOne.Connection = m_scoMainConnection

		Try

			sccSelectOne.Parameters.Add(New SqlParameter("@iphysischesarchivnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iPhysischesarchivnr))

			sccSelectOne.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

			' Fill opens and closes a closed connection by itself, but opening it here keeps the
			' connection handling the same as in the other methods.
			If m_bMainConnectionIsCreatedLocal Then
				m_scoMainConnection.Open()
			Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    sccSelectOne.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
			End If
			' Perform Query
			sdaPhysischesArchiv.Fill(daPhysischesArchiv)
			' init return parameter
			m_iErrorCode = New SqlInt32(CType(sccSelectOne.Parameters("@iErrorCode").Value, SqlInt32))
			' Read return values
			If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
				' The output error code is read only after Fill has consumed the result set,
				' because SqlClient delivers output values once the reader is closed.
				Throw New Exception("Stored Procedure 'pr_PhysischesArchiv_SelectOne' reported the ErrorCode: " & m_iErrorCode.ToString)
			Else
				' When the key matches no row, the table is returned empty and every field keeps
				' its previous value.
				If daPhysischesArchiv.Rows.Count > 0 Then

					' The key column is converted without a DBNull check, unlike every other
					' column below.
					m_iPhysischesarchivnr = CInt(daPhysischesArchiv.Rows(0)("physischesarchivnr"))
					' Each nullable column maps DBNull to the matching Sql*.Null. For example, an
					' empty bezeichnung cell leaves sBezeichnung.IsNull = True rather than an
					' empty string.
					If daPhysischesArchiv.Rows(0)("bezeichnung") Is DBNull.Value Then
						m_sBezeichnung = SqlString.Null
					Else
						m_sBezeichnung = CStr(daPhysischesArchiv.Rows(0)("bezeichnung"))
					End If
					If daPhysischesArchiv.Rows(0)("beschreibung") Is DBNull.Value Then
						m_sBeschreibung = SqlString.Null
					Else
						m_sBeschreibung = CStr(daPhysischesArchiv.Rows(0)("beschreibung"))
					End If
					If daPhysischesArchiv.Rows(0)("sprache") Is DBNull.Value Then
						m_blobSprache = SqlBinary.Null
					Else
						' The binary column arrives as a Byte array and is widened implicitly to
						' SqlBinary.
						m_blobSprache = CType(daPhysischesArchiv.Rows(0)("sprache"), Byte())
					End If
					If daPhysischesArchiv.Rows(0)("mandantnr") Is DBNull.Value Then
						m_blobMandantnr = SqlBinary.Null
					Else
						m_blobMandantnr = CType(daPhysischesArchiv.Rows(0)("mandantnr"), Byte())
					End If
					If daPhysischesArchiv.Rows(0)("aktiv") Is DBNull.Value Then
						m_bAktiv = SqlBoolean.Null
					Else
						m_bAktiv = CBool(daPhysischesArchiv.Rows(0)("aktiv"))
					End If
					If daPhysischesArchiv.Rows(0)("erstellt_am") Is DBNull.Value Then
						m_daErstellt_am = SqlDateTime.Null
					Else
						m_daErstellt_am = CDate(daPhysischesArchiv.Rows(0)("erstellt_am"))
					End If
					If daPhysischesArchiv.Rows(0)("mutiert_am") Is DBNull.Value Then
						m_daMutiert_am = SqlDateTime.Null
					Else
						m_daMutiert_am = CDate(daPhysischesArchiv.Rows(0)("mutiert_am"))
					End If
					If daPhysischesArchiv.Rows(0)("mutierer") Is DBNull.Value Then
						m_iMutierer = SqlInt32.Null
					Else
						m_iMutierer = CInt(daPhysischesArchiv.Rows(0)("mutierer"))
					End If


				End If
			End If
			' The filled table is returned as well, so callers can read the row directly or
			' through the properties.
			Return daPhysischesArchiv

        Catch ex As Exception
            Throw New Exception("clsPhysischesArchiv::SelectOne::Error occured.", ex)
        Finally
            If m_bMainConnectionIsCreatedLocal Then
                ' close database connection
                m_scoMainConnection.Close()
            End If
            sccSelectOne.Dispose()
            ' The adapter is disposed together with the command; the returned DataTable does not
            ' depend on either.
            sdaPhysischesArchiv.Dispose()
        End Try
    End Function


	''' <summary>
	''' Select all instances from table PhysischesArchiv
    ''' </summary>
	Public Overrides Function SelectAll() As DataTable
		' SelectAll reads no instance fields, and the only one it writes is m_iErrorCode.
		Dim sccSelectAll As New SqlCommand
		sccSelectAll.CommandText = "dbo.[pr_PhysischesArchiv_SelectAll]"
		sccSelectAll.CommandType = CommandType.StoredProcedure
		Dim daPhysischesArchiv As New DataTable("PhysischesArchiv")
		Dim sdaPhysischesArchiv As New SqlDataAdapter(sccSelectAll)

		sccSelectAll.Connection = m_scoMainConnection

		Try
			' The only parameter is the error-code output; the procedure takes no filter.
			sccSelectAll.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                    If m_cpMainConnectionProvider.bIsTransactionPending Then
                        sccSelectAll.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
            End If
            ' Perform Query
            sdaPhysischesArchiv.Fill(daPhysischesArchiv)
            ' init return parameter
            m_iErrorCode = New SqlInt32(CType(sccSelectAll.Parameters("@iErrorCode").Value, SqlInt32))
            ' Read return values
			If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
				Throw New Exception("Stored Procedure 'pr_PhysischesArchiv_SelectAll' reported the ErrorCode: " & m_iErrorCode.ToString)
			Else
                ' The table can be empty when the procedure returns no rows; that case is not
                ' treated as an error.
                Return daPhysischesArchiv
            End If
        Catch ex As Exception
            Throw New Exception("clsPhysischesArchiv::SelectAll::Error occured.", ex)
		Finally
                If m_bMainConnectionIsCreatedLocal Then
                    ' close database connection
                    m_scoMainConnection.Close()
                End If
			sccSelectAll.Dispose()
            sdaPhysischesArchiv.Dispose()
        End Try
	End Function

#End Region



#Region "Class Property Declarations"
	''' <summary>
	''' Every operation uses this key to identify its row.
	''' </summary>
	Public Property iPhysischesarchivnr() As SqlInt32
        Get
        		Return m_iPhysischesarchivnr
        End Get
        Set
		' Rejects Null so that the non-nullable key parameter is never bound to NULL through this
		' setter. A value of 0 or a negative number is still accepted.
		IF value.IsNull THEN
			Throw New ArgumentOutOfRangeException("iPhysischesarchivnr", "iPhysischesarchivnr can't be NULL")
		Else
        		m_iPhysischesarchivnr = value
        	End If
        End Set
    End Property

	''' <summary>
	''' The setter does not check length, even though the parameter is declared as VarChar of size
	''' 50.
	''' </summary>
	Public Property sBezeichnung() As SqlString
        Get
        		Return m_sBezeichnung
        End Get
        Set
        		m_sBezeichnung = value
        End Set
    End Property

	Public Property sBeschreibung() As SqlString
        Get
        		Return m_sBeschreibung
        End Get
        Set
        		m_sBeschreibung = value
        End Set
    End Property

	''' <summary>
	''' The blob setters accept Null; Insert and Update then bind a size of 0.
	''' </summary>
	Public Property blobSprache() As SqlBinary
        Get
        		Return m_blobSprache
        End Get
        Set
        		m_blobSprache = value
        End Set
    End Property

	Public Property blobMandantnr() As SqlBinary
        Get
        		Return m_blobMandantnr
        End Get
        Set
        		m_blobMandantnr = value
        End Set
    End Property

	''' <summary>
	''' A Null value is sent as a NULL bit, not as False.
	''' </summary>
	Public Property bAktiv() As SqlBoolean
        Get
        		Return m_bAktiv
        End Get
        Set
        		m_bAktiv = value
        End Set
    End Property

	''' <summary>
	''' This value is taken as given; no operation in this class fills it in automatically.
	''' </summary>
	Public Property daErstellt_am() As SqlDateTime
        Get
        		Return m_daErstellt_am
        End Get
        Set
        		m_daErstellt_am = value
        End Set
    End Property

	Public Property daMutiert_am() As SqlDateTime
        Get
        		Return m_daMutiert_am
        End Get
        Set
        		m_daMutiert_am = value
        End Set
    End Property

	''' <summary>
	''' The setters for the change date and the changer perform no checks, so the caller must keep
	''' them in step with each Update.
	''' </summary>
	Public Property iMutierer() As SqlInt32
        Get
        		Return m_iMutierer
        End Get
        Set
        		m_iMutierer = value
        End Set
    End Property

#End Region

End Class
#End Region

End Namespace
