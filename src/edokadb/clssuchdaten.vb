' Maps rows of the suchdaten table to stored procedure calls. Four integer fields and five string
' fields hold one row. Insert sends them all through pr_suchdaten_Insert, and SelectAll returns
' the whole table from pr_suchdaten_SelectAll. Both methods use the inherited connection state:
' they open and close a locally created connection, or else join the provider's pending
' transaction. Both treat a nonzero or null @iErrorCode as a failure and wrap it in an exception.
Imports System.Data.SqlTypes

Namespace edokadb

''' <summary>
''' An instance is filled through its properties and then written with Insert. SelectAll reads rows
''' without copying them into the fields.
''' </summary>
Public Class clsSuchdaten
    Inherits clsDBInteractionBase
    ''' <summary>
    ''' Each field holds one column. Fields that are never assigned stay Null and are sent as
    ''' database NULL.
    ''' </summary>
    Private m_iNodenr As SqlInt32
    Private m_iMitarbeiternr As SqlInt32
    Private m_iId As SqlInt32
    Private m_iSuchprofilnr As SqlInt32
    Private m_sOp2 As SqlString
    Private m_sDaten2 As SqlString
    Private m_sDaten1 As SqlString
    Private m_sAndor As SqlString
    Private m_sOp1 As SqlString
    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Runs pr_suchdaten_Insert with all nine fields. It returns True when the error code is 0 and
    ''' otherwise throws, with the cause as the InnerException.
    ''' </summary>
    Public Overrides Function Insert() As Boolean
        'Insert a record in table "suchdaten"
        Dim scmdInsertCommand As New SqlClient.SqlCommand
        scmdInsertCommand.CommandText = "dbo.[pr_suchdaten_Insert]"
        scmdInsertCommand.CommandType = CommandType.StoredProcedure
        scmdInsertCommand.Connection = m_scoMainConnection
        Try
            ' Unlike the key in clsStatustyp, @iid is marked nullable, and its property accepts
            ' Null. A missing iId is therefore passed to the procedure unchanged.
            scmdInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@iid", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iId))
            scmdInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@isuchprofilnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iSuchprofilnr))
            scmdInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@inodenr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iNodenr))
            scmdInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@imitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMitarbeiternr))
            ' The five string columns are sent as VarChar with a size of 50.
            scmdInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@sandor", SqlDbType.VarChar, 50, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sAndor))
            scmdInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@sop1", SqlDbType.VarChar, 50, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sOp1))
            scmdInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@sdaten1", SqlDbType.VarChar, 50, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sDaten1))
            scmdInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@sop2", SqlDbType.VarChar, 50, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sOp2))
            scmdInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@sdaten2", SqlDbType.VarChar, 50, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sDaten2))
            ' The code is seeded from m_iErrorCode and returned by the procedure as an output.
            scmdInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))
            ' The connection is opened only if this object owns it. Otherwise the command joins
            ' the provider's transaction when one is pending.
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    scmdInsertCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If
            scmdInsertCommand.ExecuteNonQuery()
            ' A NULL code fails the Equals check against 0 in the same way as a nonzero value, so
            ' both lead to an exception.
            m_iErrorCode = New SqlInt32(CType(scmdInsertCommand.Parameters("@iErrorCode").Value, SqlInt32))
            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_suchdaten_Insert' reported the ErrorCode: " _
                    & m_iErrorCode.ToString)
            End If
            Return True
        Catch exc As Exception
            Throw New Exception("clsSuchdaten::Insert::Error occured.", exc)
        Finally
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Close()
            End If
            scmdInsertCommand.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Fills a DataTable named suchdaten from pr_suchdaten_SelectAll. The output error code is read
    ''' only after Fill completes, because its value is set once the result set has been read.
    ''' </summary>
    Public Overrides Function SelectAll() As DataTable
        Dim scmdSelectCommand As New SqlClient.SqlCommand
        scmdSelectCommand.CommandText = "dbo.[pr_suchdaten_SelectAll]"
        scmdSelectCommand.CommandType = CommandType.StoredProcedure
        Dim sdtSingleTable As New DataTable("suchdaten")
        Dim sdaSingleDataAdapter As New SqlClient.SqlDataAdapter(scmdSelectCommand)
        scmdSelectCommand.Connection = m_scoMainConnection
        Try
            scmdSelectCommand.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    scmdSelectCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If
            sdaSingleDataAdapter.Fill(sdtSingleTable)
            m_iErrorCode = New SqlInt32(CType(scmdSelectCommand.Parameters("@iErrorCode").Value, SqlInt32))
            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_suchdaten_SelectAll' reported the ErrorCode: " _
                    & m_iErrorCode.ToString)
            End If
            Return sdtSingleTable
        Catch exc As Exception
            Throw New Exception("clsSuchdaten::SelectAll::Error occured.", exc)
        Finally
            ' Only a connection this object opened is closed, so the provider's transaction is
            ' left intact.
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Close()
            End If
            scmdSelectCommand.Dispose()
            sdaSingleDataAdapter.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' The properties store and return their fields without checks, and Null is accepted for every
    ''' one of them.
    ''' </summary>
    Public Property iId() As SqlInt32
        Get
            Return m_iId
        End Get
        Set(ByVal Value As SqlInt32)
            m_iId = Value
        End Set
    End Property
    Public Property iSuchprofilnr() As SqlInt32
        Get
            Return m_iSuchprofilnr
        End Get
        Set(ByVal Value As SqlInt32)
            m_iSuchprofilnr = Value
        End Set
    End Property
    Public Property iNodenr() As SqlInt32
        Get
            Return m_iNodenr
        End Get
        Set(ByVal Value As SqlInt32)
            m_iNodenr = Value
        End Set
    End Property
    Public Property iMitarbeiternr() As SqlInt32
        Get
            Return m_iMitarbeiternr
        End Get
        Set(ByVal Value As SqlInt32)
            m_iMitarbeiternr = Value
        End Set
    End Property
    Public Property sAndor() As SqlString
        Get
            Return m_sAndor
        End Get
        Set(ByVal Value As SqlString)
            m_sAndor = Value
        End Set
    End Property
    Public Property sOp1() As SqlString
        Get
            Return m_sOp1
        End Get
        Set(ByVal Value As SqlString)
            m_sOp1 = Value
        End Set
    End Property
    Public Property sDaten1() As SqlString
        Get
            Return m_sDaten1
        End Get
        Set(ByVal Value As SqlString)
            m_sDaten1 = Value
        End Set
    End Property
    Public Property sOp2() As SqlString
        Get
            Return m_sOp2
        End Get
        Set(ByVal Value As SqlString)
            m_sOp2 = Value
        End Set
    End Property
    Public Property sDaten2() As SqlString
        Get
            Return m_sDaten2
        End Get
        Set(ByVal Value As SqlString)
            m_sDaten2 = Value
        End Set
    End Property
End Class
End Namespace
