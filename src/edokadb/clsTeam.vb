' Maps one team row onto typed SQL fields and moves it to and from the database through the stored
' procedures pr_team_Insert, pr_team_Update, pr_team_Delete, pr_team_SelectOne and
' pr_team_SelectAll. Each method builds a command on the base class's main connection. It opens
' and closes that connection itself only when the base class created it locally; otherwise it
' joins the provider's pending transaction, if there is one. Each procedure also returns an output
' error code. A nonzero code, or any other failure, reaches the caller as a wrapped exception.
' Callers set the properties, at least iTeamnr, before Insert, Update, Delete or SelectOne, and
' SelectOne writes the first returned row back into the fields.
Option Strict On

Imports EDOKALib.BusinessFacade.EdokaDB
Namespace edokadb
''' <summary>
''' Relies on the inherited connection fields, connection provider and error code field, which every
''' method below shares.
''' </summary>
Public Class clsTeam
    Inherits clsDBInteractionBase

#Region "Member"
    ''' <summary>
    ''' Each field is a SqlTypes structure, so Null stands for a database NULL. A field that is
    ''' never assigned stays Null and is sent to the procedures as NULL.
    ''' </summary>
    Private m_bAktiv As SqlTypes.SqlBoolean
    Private m_daErstellt_am As SqlTypes.SqlDateTime
    Private m_daMutiert_am As SqlTypes.SqlDateTime
    Private m_iMutierer As SqlTypes.SqlInt32
    ''' <summary>
    ''' Key of the row. It is the only parameter declared non-nullable, and the only property whose
    ''' setter rejects Null.
    ''' </summary>
    Private m_iTeamnr As SqlTypes.SqlInt32
    Private m_iKostenstellenr As SqlTypes.SqlInt32
    Private m_iMandantnr As SqlTypes.SqlInt32
    Private m_sBezeichnung As SqlTypes.SqlString
#End Region

#Region "Methods"
    ''' <summary>
    ''' Sends all eight fields to pr_team_Insert. It returns True on success and never returns
    ''' False: every failure is thrown instead.
    ''' </summary>
    Public Overrides Function Insert() As Boolean
        Dim scmCMD As New SqlClient.SqlCommand
        scmCMD.CommandText = "dbo.[pr_team_Insert]"
        scmCMD.CommandType = CommandType.StoredProcedure
        scmCMD.Connection = MyBase.m_scoMainConnection

        Try
            ' The arguments are size, direction, nullable flag, precision, scale, source column,
            ' row version and value. The SqlTypes field is passed directly as the value, so a Null
            ' field becomes NULL in the call.
            scmCMD.Parameters.Add(New SqlClient.SqlParameter("@iteamnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iTeamnr))
            scmCMD.Parameters.Add(New SqlClient.SqlParameter("@sbezeichnung", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sBezeichnung))
            scmCMD.Parameters.Add(New SqlClient.SqlParameter("@ikostenstellenr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iKostenstellenr))
            scmCMD.Parameters.Add(New SqlClient.SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMandantnr))
            scmCMD.Parameters.Add(New SqlClient.SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAktiv))
            scmCMD.Parameters.Add(New SqlClient.SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daErstellt_am))
            scmCMD.Parameters.Add(New SqlClient.SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daMutiert_am))
            scmCMD.Parameters.Add(New SqlClient.SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMutierer))
            ' The value passed here is ignored because the direction is Output. The procedure
            ' fills it, and it is read back after execution.
            scmCMD.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            ' A locally created connection is opened here and closed in Finally. A shared
            ' connection is used as the provider left it, and only the transaction is attached
            ' when one is pending.
            If MyBase.m_bMainConnectionIsCreatedLocal Then
                MyBase.m_scoMainConnection.Open()
            Else
                If MyBase.m_cpMainConnectionProvider.bIsTransactionPending Then scmCMD.Transaction = MyBase.m_cpMainConnectionProvider.stCurrentTransaction
            End If

            scmCMD.ExecuteNonQuery()
            ' The cast works because the parameter was created with a SqlInt32 value, so its
            ' output comes back as SqlInt32. If the procedure leaves the code NULL, converting it
            ' to Integer throws, and the call still fails.
            m_iErrorCode = New SqlTypes.SqlInt32(CInt(CType(scmCMD.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32)))
            ' For example, a returned code of 5 throws "Stored Procedure 'pr_team_Insert' reported
            ' the ErrorCode: 5". The Catch below then wraps it, so the caller sees the generic
            ' message with this one as the inner exception.
            If Not m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) Then Throw New Exception("Stored Procedure '" & "pr_team_Insert" & "' reported the ErrorCode: " & m_iErrorCode.ToString())
            Return True
        Catch exp As Exception
            ' Wraps every failure, including the error-code exception above, so callers get one
            ' message per method with the cause in InnerException.
            Throw New Exception("clsTeam::Insert::Error occured.", exp)
        Finally
            ' Only a connection this object opened is closed. A provider's connection stays open
            ' for later calls in the same transaction.
            If MyBase.m_bMainConnectionIsCreatedLocal Then MyBase.m_scoMainConnection.Close()
            scmCMD.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Sends the same eight values as Insert, so a field the caller never set is written as NULL.
    ''' </summary>
    Public Overrides Function Update() As Boolean
        Dim scmCMD As New SqlClient.SqlCommand
        scmCMD.CommandText = "dbo.[pr_team_Update]"
        scmCMD.CommandType = CommandType.StoredProcedure
        scmCMD.Connection = MyBase.m_scoMainConnection

        Try
            scmCMD.Parameters.Add(New SqlClient.SqlParameter("@iteamnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iTeamnr))
            scmCMD.Parameters.Add(New SqlClient.SqlParameter("@sbezeichnung", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sBezeichnung))
            scmCMD.Parameters.Add(New SqlClient.SqlParameter("@ikostenstellenr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iKostenstellenr))
            scmCMD.Parameters.Add(New SqlClient.SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMandantnr))
            scmCMD.Parameters.Add(New SqlClient.SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAktiv))
            scmCMD.Parameters.Add(New SqlClient.SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daErstellt_am))
            scmCMD.Parameters.Add(New SqlClient.SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daMutiert_am))
            scmCMD.Parameters.Add(New SqlClient.SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMutierer))
            scmCMD.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            If MyBase.m_bMainConnectionIsCreatedLocal Then
                MyBase.m_scoMainConnection.Open()
            Else
                If MyBase.m_cpMainConnectionProvider.bIsTransactionPending Then scmCMD.Transaction = MyBase.m_cpMainConnectionProvider.stCurrentTransaction
            End If

            scmCMD.ExecuteNonQuery()
            m_iErrorCode = New SqlTypes.SqlInt32(CInt(CType(scmCMD.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32)))
            If Not m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) Then Throw New Exception("Stored Procedure '" & "pr_team_Update" & "' reported the ErrorCode: " & m_iErrorCode.ToString())
            Return True
        Catch exp As Exception
            Throw New Exception("clsTeam::Update::Error occured.", exp)
        Finally
            If MyBase.m_bMainConnectionIsCreatedLocal Then MyBase.m_scoMainConnection.Close()
            scmCMD.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Only the key and the output error code are passed, so the other fields play no part in the
    ''' delete.
    ''' </summary>
    Public Overrides Function Delete() As Boolean
        Dim scmCMD As New SqlClient.SqlCommand
        scmCMD.CommandText = "dbo.[pr_team_Delete]"
        scmCMD.CommandType = CommandType.StoredProcedure
        scmCMD.Connection = MyBase.m_scoMainConnection

        Try
            scmCMD.Parameters.Add(New SqlClient.SqlParameter("@iteamnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iTeamnr))
            scmCMD.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            If MyBase.m_bMainConnectionIsCreatedLocal Then
                MyBase.m_scoMainConnection.Open()
            Else
                If MyBase.m_cpMainConnectionProvider.bIsTransactionPending Then scmCMD.Transaction = MyBase.m_cpMainConnectionProvider.stCurrentTransaction
            End If

            scmCMD.ExecuteNonQuery()
            m_iErrorCode = New SqlTypes.SqlInt32(CInt(CType(scmCMD.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32)))
            If Not m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) Then Throw New Exception("Stored Procedure '" & "pr_team_Delete" & "' reported the ErrorCode: " & m_iErrorCode.ToString())
            Return True
        Catch exp As Exception
            Throw New Exception("clsTeam::Delete::Error occured.", exp)
        Finally
            If MyBase.m_bMainConnectionIsCreatedLocal Then MyBase.m_scoMainConnection.Close()
            scmCMD.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Returns the procedure's result table. It also loads the first row into the fields, so the
    ''' properties reflect the database afterwards.
    ''' </summary>
    Public Overrides Function SelectOne() As DataTable
        Dim scmCMD As New SqlClient.SqlCommand
        scmCMD.CommandText = "dbo.[pr_team_SelectOne]"
        scmCMD.CommandType = CommandType.StoredProcedure
        Dim datDataTable As New DataTable("team")
        Dim sdaDataAdapter As New SqlClient.SqlDataAdapter(scmCMD)
        scmCMD.Connection = MyBase.m_scoMainConnection

        Try
            scmCMD.Parameters.Add(New SqlClient.SqlParameter("@iteamnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iTeamnr))
            scmCMD.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            If MyBase.m_bMainConnectionIsCreatedLocal Then
                MyBase.m_scoMainConnection.Open()
            Else
                If MyBase.m_cpMainConnectionProvider.bIsTransactionPending Then scmCMD.Transaction = MyBase.m_cpMainConnectionProvider.stCurrentTransaction
            End If

            ' Fill reads the whole result set before returning, so the output error code is
            ' available on the next line.
            sdaDataAdapter.Fill(datDataTable)
            m_iErrorCode = New SqlTypes.SqlInt32(CInt(CType(scmCMD.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32)))
            If Not m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) Then Throw New Exception("Stored Procedure '" & "pr_team_SelectOne" & "' reported the ErrorCode: " & m_iErrorCode.ToString())

            ' With zero rows, the fields keep their previous values and an empty table is returned
            ' without error. Rows after the first are not copied into the fields.
            If datDataTable.Rows.Count > 0 Then
                ' teamnr is cast without a DBNull check, so a NULL key in the result would make
                ' the cast fail and the method throw.
                m_iTeamnr = CType(datDataTable.Rows(0).Item("teamnr"), Integer)
                ' Each nullable column maps DBNull to the matching Null value. Otherwise the CLR
                ' value converts implicitly to the SqlTypes field; for example, "Support" becomes
                ' a non-null SqlString.
                If datDataTable.Rows(0).Item("bezeichnung") Is System.DBNull.Value Then m_sBezeichnung = SqlTypes.SqlString.Null Else m_sBezeichnung = CType(datDataTable.Rows(0).Item("bezeichnung"), String)
                If datDataTable.Rows(0).Item("kostenstellenr") Is System.DBNull.Value Then m_iKostenstellenr = SqlTypes.SqlInt32.Null Else m_iKostenstellenr = CType(datDataTable.Rows(0).Item("kostenstellenr"), Integer)
                If datDataTable.Rows(0).Item("mandantnr") Is System.DBNull.Value Then m_iMandantnr = SqlTypes.SqlInt32.Null Else m_iMandantnr = CType(datDataTable.Rows(0).Item("mandantnr"), Integer)
                If datDataTable.Rows(0).Item("aktiv") Is System.DBNull.Value Then m_bAktiv = SqlTypes.SqlBoolean.Null Else m_bAktiv = CType(datDataTable.Rows(0).Item("aktiv"), Boolean)
                If datDataTable.Rows(0).Item("erstellt_am") Is System.DBNull.Value Then m_daErstellt_am = SqlTypes.SqlDateTime.Null Else m_daErstellt_am = CType(datDataTable.Rows(0).Item("erstellt_am"), Date)
                If datDataTable.Rows(0).Item("mutiert_am") Is System.DBNull.Value Then m_daMutiert_am = SqlTypes.SqlDateTime.Null Else m_daMutiert_am = CType(datDataTable.Rows(0).Item("mutiert_am"), Date)
                If datDataTable.Rows(0).Item("mutierer") Is System.DBNull.Value Then m_iMutierer = SqlTypes.SqlInt32.Null Else m_iMutierer = CType(datDataTable.Rows(0).Item("mutierer"), Integer)
            End If

            Return datDataTable
        Catch exp As Exception
            Throw New Exception("clsTeam::SelectOne::Error occured.", exp)
        Finally
            If MyBase.m_bMainConnectionIsCreatedLocal Then MyBase.m_scoMainConnection.Close()
            scmCMD.Dispose()
            sdaDataAdapter.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Fills a table with whatever pr_team_SelectAll returns. Unlike SelectOne, it leaves the
    ''' fields untouched.
    ''' </summary>
    Public Overrides Function SelectAll() As System.Data.DataTable
        Dim scmCMD As New SqlClient.SqlCommand
        scmCMD.CommandText = "dbo.[pr_team_SelectAll]"
        scmCMD.CommandType = CommandType.StoredProcedure
        Dim datDataTable As New DataTable("team")
        Dim sdaDataAdapter As New SqlClient.SqlDataAdapter(scmCMD)
        scmCMD.Connection = MyBase.m_scoMainConnection

        Try
            ' The only parameter is the output error code, so no field of this object affects the
            ' result.
            scmCMD.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            If MyBase.m_bMainConnectionIsCreatedLocal Then
                MyBase.m_scoMainConnection.Open()
            Else
                ' Joining the pending transaction lets this read run on the same connection as
                ' uncommitted work done through the provider.
                If MyBase.m_cpMainConnectionProvider.bIsTransactionPending Then scmCMD.Transaction = MyBase.m_cpMainConnectionProvider.stCurrentTransaction
            End If

            sdaDataAdapter.Fill(datDataTable)
            m_iErrorCode = New SqlTypes.SqlInt32(CInt(CType(scmCMD.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32)))
            If Not m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) Then Throw New Exception("Stored Procedure '" & "pr_team_SelectAll" & "' reported the ErrorCode: " & m_iErrorCode.ToString())

            Return datDataTable
        Catch exp As Exception
            Throw New Exception("clsTeam::SelectAll::Error occured.", exp)
        Finally
            If MyBase.m_bMainConnectionIsCreatedLocal Then MyBase.m_scoMainConnection.Close()
            scmCMD.Dispose()
            sdaDataAdapter.Dispose()
        End Try
    End Function
#End Region

#Region "Propertys"

    ''' <summary>
    ''' Key used by every procedure call in this class.
    ''' </summary>
    Public Property iTeamnr() As SqlTypes.SqlInt32
        Get
            Return m_iTeamnr
        End Get
        Set(ByVal Value As SqlTypes.SqlInt32)
            ' Null is refused with ArgumentOutOfRangeException, so a key set through this property
            ' is never Null. The field still starts Null until it is set here or by SelectOne.
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("iTeamnr", "iTeamnr can't be NULL")
            Else
                m_iTeamnr = Value
            End If
        End Set
    End Property


    ''' <summary>
    ''' These setters accept Null without checks. A Null value is later sent to Insert or Update as
    ''' a database NULL.
    ''' </summary>
    Public Property sBezeichnung() As SqlTypes.SqlString
        Get
            Return m_sBezeichnung
        End Get
        Set(ByVal Value As SqlTypes.SqlString)
            m_sBezeichnung = Value
        End Set
    End Property

    Public Property iKostenstellenr() As SqlTypes.SqlInt32
        Get
            Return m_iKostenstellenr
        End Get
        Set(ByVal Value As SqlTypes.SqlInt32)
            m_iKostenstellenr = Value
        End Set
    End Property

    Public Property iMandantnr() As SqlTypes.SqlInt32
        Get
            Return m_iMandantnr
        End Get
        Set(ByVal Value As SqlTypes.SqlInt32)
            m_iMandantnr = Value
        End Set
    End Property

#End Region

#Region "Eigene Propertys"
    ''' <summary>
    ''' Also unchecked. Null here is sent as NULL for the bit parameter.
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
    ''' The timestamps are sent exactly as set. Nothing in this class fills them in, so an unset
    ''' value goes to the procedure as NULL.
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

    ''' <summary>
    ''' Passed to Insert and Update unchanged, Null included.
    ''' </summary>
    Public Property iMutierer() As SqlTypes.SqlInt32
        Get
            Return m_iMutierer
        End Get
        Set(ByVal Value As SqlTypes.SqlInt32)
            m_iMutierer = Value
        End Set
    End Property
#End Region
End Class


End Namespace
