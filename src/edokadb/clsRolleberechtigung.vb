' Keeps one rolleberechtigung record in private SqlTypes fields and moves it between those fields
' and SQL Server by calling the dbo.pr_rolleberechtigung_* stored procedures. Callers set fields
' through the properties and then call a write or select method. Each of these methods builds a
' fresh SqlCommand, reads its input parameters from the fields at that moment, adds an output
' @iErrorCode, runs the procedure and throws when the returned code is not 0. SelectOne is the
' only method that writes fetched values back into the fields; the other selects just return a
' DataTable. Connection and transaction handling use state inherited from clsDBInteractionBase: a
' connection created locally is opened and closed around each call, otherwise the command joins
' the provider's pending transaction if there is one.
Option Strict Off
Option Explicit On 
Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports EDOKALib.Common
Imports UtilityLibrary.SqlConnectionProvider
Imports UtilityLibrary.ConnectionHelper
Imports EDOKALib.BusinessFacade
Imports System.IO.Directory
Imports System.Data.SqlClient

Namespace edokadb
''' <summary>
''' Insert, Update, Delete, SelectOne and SelectAll override the base class's data-access methods,
''' and the four *Logic methods are extra operations of this class only. m_iErrorCode,
''' m_scoMainConnection, m_bMainConnectionIsCreatedLocal and m_cpMainConnectionProvider are all
''' inherited from clsDBInteractionBase.
''' </summary>
Public Class clsRolleberechtigung
    Inherits clsDBInteractionBase

    ''' <summary>
    ''' These are the column values of one record. They are kept as SqlTypes so that a database NULL
    ''' can be held as the type's Null value and handed straight to a SqlParameter. SelectOne sets
    ''' each nullable one to Null when its column is DBNull.
    ''' </summary>
    Private m_bAktiv As SqlBoolean
    Private m_daErstellt_am As SqlDateTime
    Private m_daMutiert_am As SqlDateTime
    Private m_iMutierer As SqlInt32
    Private m_iMandantnr As SqlInt32
    Private m_iBerechtigungnr As SqlInt32
    ''' <summary>
    ''' This is the previous Berechtigungnr. Only UpdateAllWberechtigungnrLogic reads it, sending it
    ''' alongside m_iBerechtigungnr, and SelectOne never assigns it.
    ''' </summary>
    Private m_iBerechtigungnrOld As SqlInt32
    ''' <summary>
    ''' This is the record key. SelectOne and Delete send only this value besides the error code
    ''' output, so it must be set before either of them is called.
    ''' </summary>
    Private m_iRolleberechtigungnr As SqlInt32
    Private m_iRollenr As SqlInt32
    ''' <summary>
    ''' This is the previous Rollenr, read only by UpdateAllWrollenrLogic. Unlike
    ''' m_iBerechtigungnrOld, its property accepts Null.
    ''' </summary>
    Private m_iRollenrOld As SqlInt32
    Private m_sBeschreibung As SqlString

#Region " Constructor "
    ''' <summary>
    ''' Adds nothing beyond the base constructor. The fields keep their initial values until a
    ''' property setter or SelectOne assigns them.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub
#End Region

#Region " Insert-Methode "
    ''' <summary>
    ''' Sends all nine column fields to pr_rolleberechtigung_Insert, including the key
    ''' m_iRolleberechtigungnr, so the caller supplies the key and nothing is read back except the
    ''' error code. The method returns True on success and never returns False, because every
    ''' failure path throws.
    ''' </summary>
    Public Overrides Function Insert() As Boolean
        Dim sccmdInsert As New SqlClient.SqlCommand

        sccmdInsert.CommandText = "dbo.[pr_rolleberechtigung_Insert]"
        sccmdInsert.CommandType = CommandType.StoredProcedure

        ' The command borrows the shared main connection. It is opened below only when that
        ' connection was created locally.
        sccmdInsert.Connection = Me.m_scoMainConnection

        Try
            ' Parameter names must match those the procedure declares. Each value argument takes
            ' the field as it stands when Insert runs. Only the two key columns are flagged
            ' IsNullable False; the other seven are flagged True.
            sccmdInsert.Parameters.Add(New SqlClient.SqlParameter("@irolleberechtigungnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iRolleberechtigungnr))
            sccmdInsert.Parameters.Add(New SqlClient.SqlParameter("@iberechtigungnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iBerechtigungnr))
            sccmdInsert.Parameters.Add(New SqlClient.SqlParameter("@irollenr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iRollenr))
            sccmdInsert.Parameters.Add(New SqlClient.SqlParameter("@sbeschreibung", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sBeschreibung))
            sccmdInsert.Parameters.Add(New SqlClient.SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMandantnr))
            sccmdInsert.Parameters.Add(New SqlClient.SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAktiv))
            sccmdInsert.Parameters.Add(New SqlClient.SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daErstellt_am))
            sccmdInsert.Parameters.Add(New SqlClient.SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daMutiert_am))
            sccmdInsert.Parameters.Add(New SqlClient.SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMutierer))

            ' The procedure writes its status into this output parameter. The m_iErrorCode passed
            ' as the value is only a starting value, and it is replaced after execution.
            sccmdInsert.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            ' A connection owned by this object is opened for this single call and closed again in
            ' Finally. A connection from a shared provider is not opened here, so it must already
            ' be open for ExecuteNonQuery to run. When the provider has a pending transaction, the
            ' command is enlisted in it, so the insert commits or rolls back together with the
            ' caller's other work.
            If m_bMainConnectionIsCreatedLocal Then
                Me.m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    sccmdInsert.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            sccmdInsert.ExecuteNonQuery()
            ' This is read only after ExecuteNonQuery returns, because the output value is filled
            ' in once the procedure has finished. It is stored in the inherited m_iErrorCode so
            ' that callers can inspect it after the call.
            m_iErrorCode = New SqlInt32(CType(sccmdInsert.Parameters.Item("@iErrorCode").Value, SqlInt32))

            'Evaluate Errorcode >> If negative, the stored procedure reported an error and 
            'the operation shall throw and exception.
            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                ' Any code other than 0 takes this branch, positive values as well as negative
                ' ones. For example, a returned 1 throws with a message ending in 1, and only 0
                ' reaches Return True.
                Throw New System.Exception("Stored Procedure 'pr_rolleberechtigung_Insert' reported the ErrorCode: " + m_iErrorCode.ToString)
            Else
                Return True
            End If
        Catch ex As System.Exception
            ' This catches the exception thrown just above as well as any ADO.NET error. Callers
            ' therefore always receive this wrapper, with the procedure's message or the
            ' SqlException kept as InnerException.
            Throw New System.Exception("clsRolleberechtigung::Insert::Error occured.", ex)
        Finally
            ' Only a locally created connection is closed, so a provider's connection stays open
            ' for later commands and its transaction. This runs whether the insert succeeded or
            ' threw.
            If m_bMainConnectionIsCreatedLocal Then Me.m_scoMainConnection.Close()
            sccmdInsert.Dispose()
        End Try
    End Function
#End Region

#Region " Update-Methode "
    ''' <summary>
    ''' Sends the same nine parameters as Insert, key included, to pr_rolleberechtigung_Update.
    ''' Every field is sent as it currently stands, Null ones included, so any field the caller did
    ''' not set goes to the procedure with whatever value it holds. Like Insert, it returns True or
    ''' throws.
    ''' </summary>
    Public Overrides Function Update() As Boolean
        Dim sccmdUpdate As New SqlClient.SqlCommand

        sccmdUpdate.CommandText = "dbo.[pr_rolleberechtigung_Update]"
        sccmdUpdate.CommandType = CommandType.StoredProcedure

        sccmdUpdate.Connection = Me.m_scoMainConnection

        Try
            sccmdUpdate.Parameters.Add(New SqlClient.SqlParameter("@irolleberechtigungnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iRolleberechtigungnr))
            sccmdUpdate.Parameters.Add(New SqlClient.SqlParameter("@iberechtigungnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iBerechtigungnr))
            sccmdUpdate.Parameters.Add(New SqlClient.SqlParameter("@irollenr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iRollenr))
            sccmdUpdate.Parameters.Add(New SqlClient.SqlParameter("@sbeschreibung", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sBeschreibung))
            sccmdUpdate.Parameters.Add(New SqlClient.SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMandantnr))
            sccmdUpdate.Parameters.Add(New SqlClient.SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAktiv))
            sccmdUpdate.Parameters.Add(New SqlClient.SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daErstellt_am))
            sccmdUpdate.Parameters.Add(New SqlClient.SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daMutiert_am))
            sccmdUpdate.Parameters.Add(New SqlClient.SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMutierer))

            sccmdUpdate.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            ' This uses the same connection rule as Insert: a local connection is opened,
            ' otherwise the command joins a pending provider transaction.
            If m_bMainConnectionIsCreatedLocal Then
                Me.m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    sccmdUpdate.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            sccmdUpdate.ExecuteNonQuery()
            m_iErrorCode = New SqlInt32(CType(sccmdUpdate.Parameters.Item("@iErrorCode").Value, SqlInt32))

            'Evaluate Errorcode >> If negative, the stored procedure reported an error and 
            'the operation shall throw and exception.
            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New System.Exception("Stored Procedure 'pr_rolleberechtigung_Update' reported the ErrorCode: " + m_iErrorCode.ToString)
            Else
                Return True
            End If
        Catch ex As System.Exception
            Throw New System.Exception("clsRolleberechtigung::Update::Error occured.", ex)
        Finally
            If m_bMainConnectionIsCreatedLocal Then Me.m_scoMainConnection.Close()
            sccmdUpdate.Dispose()
        End Try
    End Function
#End Region

#Region "UpdateAllWberechtigungnrLogic"
    ''' <summary>
    ''' Sends only the pair m_iBerechtigungnr and m_iBerechtigungnrOld to
    ''' pr_rolleberechtigung_UpdateAllWberechtigungnrLogic. The record key and all other fields are
    ''' ignored, so the result does not depend on which record this object currently holds. Both
    ''' values are meant to be set through their properties, whose setters reject Null.
    ''' </summary>
    Public Function UpdateAllWberechtigungnrLogic() As Boolean
        Dim sccmdUpdateAllWberechtigungnrLogic As New SqlClient.SqlCommand

        sccmdUpdateAllWberechtigungnrLogic.CommandText = "dbo.[pr_rolleberechtigung_UpdateAllWberechtigungnrLogic]"
        sccmdUpdateAllWberechtigungnrLogic.CommandType = CommandType.StoredProcedure

        sccmdUpdateAllWberechtigungnrLogic.Connection = Me.m_scoMainConnection

        Try
            sccmdUpdateAllWberechtigungnrLogic.Parameters.Add(New SqlClient.SqlParameter("@iberechtigungnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iBerechtigungnr))
            sccmdUpdateAllWberechtigungnrLogic.Parameters.Add(New SqlClient.SqlParameter("@iberechtigungnrOld", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iBerechtigungnrOld))

            sccmdUpdateAllWberechtigungnrLogic.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            ' When a provider transaction is pending, this multi-row call runs inside it, so it
            ' commits or rolls back with the provider's other work.
            If m_bMainConnectionIsCreatedLocal Then
                Me.m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    sccmdUpdateAllWberechtigungnrLogic.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            sccmdUpdateAllWberechtigungnrLogic.ExecuteNonQuery()
            m_iErrorCode = New SqlInt32(CType(sccmdUpdateAllWberechtigungnrLogic.Parameters.Item("@iErrorCode").Value, SqlInt32))

            'Evaluate Errorcode >> If negative, the stored procedure reported an error and 
            'the operation shall throw and exception.
            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New System.Exception("Stored Procedure 'pr_rolleberechtigung_UpdateAllWberechtigungnrLogic' reported the ErrorCode: " + m_iErrorCode.ToString)
            Else
                Return True
            End If
        Catch ex As System.Exception
            Throw New System.Exception("clsRolleberechtigung::UpdateAllWberechtigungnrLogic::Error occured.", ex)
        Finally
            If m_bMainConnectionIsCreatedLocal Then Me.m_scoMainConnection.Close()
            sccmdUpdateAllWberechtigungnrLogic.Dispose()
        End Try
    End Function
#End Region
#Region "UpdateAllWrollenrLogic"
    ''' <summary>
    ''' Mirrors UpdateAllWberechtigungnrLogic for role numbers by passing m_iRollenr and
    ''' m_iRollenrOld. Neither property setter rejects Null, so either value may reach the procedure
    ''' as NULL.
    ''' </summary>
    Public Function UpdateAllWrollenrLogic() As Boolean
        Dim sccmdUpdateAllWrollenrLogic As New SqlClient.SqlCommand

        sccmdUpdateAllWrollenrLogic.CommandText = "dbo.[pr_rolleberechtigung_UpdateAllWrollenrLogic]"
        sccmdUpdateAllWrollenrLogic.CommandType = CommandType.StoredProcedure

        sccmdUpdateAllWrollenrLogic.Connection = Me.m_scoMainConnection

        Try
            sccmdUpdateAllWrollenrLogic.Parameters.Add(New SqlClient.SqlParameter("@irollenr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iRollenr))
            sccmdUpdateAllWrollenrLogic.Parameters.Add(New SqlClient.SqlParameter("@irollenrOld", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iRollenrOld))


            sccmdUpdateAllWrollenrLogic.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal Then
                Me.m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    sccmdUpdateAllWrollenrLogic.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            sccmdUpdateAllWrollenrLogic.ExecuteNonQuery()
            m_iErrorCode = New SqlInt32(CType(sccmdUpdateAllWrollenrLogic.Parameters.Item("@iErrorCode").Value, SqlInt32))

            'Evaluate Errorcode >> If negative, the stored procedure reported an error and 
            'the operation shall throw and exception.
            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New System.Exception("Stored Procedure 'pr_rolleberechtigung_UpdateAllWrollenrLogic' reported the ErrorCode: " + m_iErrorCode.ToString)
            Else
                Return True
            End If
        Catch ex As System.Exception
            Throw New System.Exception("clsRolleberechtigung::UpdateAllWrollenrLogic::Error occured.", ex)
        Finally
            If m_bMainConnectionIsCreatedLocal Then Me.m_scoMainConnection.Close()
            sccmdUpdateAllWrollenrLogic.Dispose()
        End Try
    End Function
#End Region

#Region " Delete-Methode "
    ''' <summary>
    ''' Sends only m_iRolleberechtigungnr. The fields are not cleared after a successful delete, so
    ''' the object still holds the removed record's values, and a following Insert would send them
    ''' again.
    ''' </summary>
    Public Overrides Function Delete() As Boolean
        'Initialisation
        Dim sccmdDelete As New SqlClient.SqlCommand

        sccmdDelete.CommandText = "dbo.[pr_rolleberechtigung_Delete]"
        sccmdDelete.CommandType = CommandType.StoredProcedure

        sccmdDelete.Connection = Me.m_scoMainConnection

        'Anonymous delegation of work
        Try
            sccmdDelete.Parameters.Add(New SqlClient.SqlParameter("@irolleberechtigungnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iRolleberechtigungnr))

            sccmdDelete.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal Then
                Me.m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    sccmdDelete.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            sccmdDelete.ExecuteNonQuery()
            m_iErrorCode = New SqlInt32(CType(sccmdDelete.Parameters.Item("@iErrorCode").Value, SqlInt32))

            'Evaluate Errorcode >> If negative, the stored procedure reported an error and 
            'the operation shall throw and exception.
            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New System.Exception("Stored Procedure 'pr_rolleberechtigung_Delete' reported the ErrorCode: " + m_iErrorCode.ToString)
            Else
                Return True
            End If
        Catch ex As System.Exception
            Throw New System.Exception("clsRolleberechtigung::Delete::Error occured.", ex)
        Finally
            If m_bMainConnectionIsCreatedLocal Then Me.m_scoMainConnection.Close()
            sccmdDelete.Dispose()
        End Try
    End Function

#End Region

#Region " SelectOne-Methode "
    ''' <summary>
    ''' Loads one record by m_iRolleberechtigungnr and returns the filled DataTable. It also copies
    ''' the first row into the fields, so the properties then reflect the stored record.
    ''' </summary>
    Public Overrides Function SelectOne() As DataTable
        'Initialisation
        Dim sccmdSelectOne As New SqlClient.SqlCommand

        sccmdSelectOne.CommandText = "dbo.[pr_rolleberechtigung_SelectOne]"
        sccmdSelectOne.CommandType = CommandType.StoredProcedure

        ' The adapter is built on the command before the command's connection and parameters are
        ' set. This works because the adapter uses them only when Fill runs.
        Dim dt As DataTable = New DataTable("rolleberechtigung")
        Dim sdap As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(sccmdSelectOne)
        sccmdSelectOne.Connection = Me.m_scoMainConnection

        'Anonymous delegation of work
        Try
            sccmdSelectOne.Parameters.Add(New SqlClient.SqlParameter("@irolleberechtigungnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iRolleberechtigungnr))
            sccmdSelectOne.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal Then
                Me.m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    sccmdSelectOne.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' Fill runs the procedure and reads every result row. The connection may already be
            ' open here; Fill leaves an open connection as it found it, so closing still depends
            ' on the Finally block.
            sdap.Fill(dt)

            ' The output error code is read only after Fill has finished, because output parameter
            ' values are set once the result stream is closed.
            m_iErrorCode = New SqlInt32(CType(sccmdSelectOne.Parameters.Item("@iErrorCode").Value, SqlInt32))

            'Evaluate Errorcode >> If negative, the stored procedure reported an error and 
            'the operation shall throw and exception.
            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New System.Exception("Stored Procedure 'pr_rolleberechtigung_SelectOne' reported the ErrorCode: " + m_iErrorCode.ToString)
            End If

            ' With zero rows nothing is copied: the fields keep their previous values and an empty
            ' table is returned without an error. With several rows, only the first row is used.
            If dt.Rows.Count > 0 Then
                ' The key and berechtigungnr are cast without a DBNull check, so a NULL in either
                ' column makes the cast fail and the call throws the wrapped exception.
                m_iRolleberechtigungnr = New SqlInt32(CType(dt.Rows(0).Item("rolleberechtigungnr"), Integer))
                m_iBerechtigungnr = New SqlInt32(CType(dt.Rows(0).Item("berechtigungnr"), Integer))
                ' Each nullable column maps DBNull to the type's Null value, so Update can later
                ' send it back as NULL. For example, a row whose rollenr is NULL leaves
                ' iRollenr.IsNull True rather than 0.
                If dt.Rows(0).Item("rollenr") Is DBNull.Value Then
                    m_iRollenr = SqlInt32.Null
                Else
                    m_iRollenr = New SqlInt32(CType(dt.Rows(0).Item("rollenr"), Integer))
                End If


                If dt.Rows(0).Item("beschreibung") Is DBNull.Value Then
                    m_sBeschreibung = SqlString.Null
                Else
                    m_sBeschreibung = New SqlString(CType(dt.Rows(0).Item("beschreibung"), String))
                End If

                If dt.Rows(0).Item("mandantnr") Is DBNull.Value Then
                    m_iMandantnr = SqlInt32.Null
                Else
                    m_iMandantnr = New SqlInt32(CType(dt.Rows(0).Item("mandantnr"), Integer))
                End If
                ' The aktiv bit column becomes a SqlBoolean, so NULL, True and False stay three
                ' distinct states.
                If dt.Rows(0).Item("aktiv") Is DBNull.Value Then
                    m_bAktiv = SqlBoolean.Null
                Else
                    m_bAktiv = New SqlBoolean(CType(dt.Rows(0).Item("aktiv"), Boolean))
                End If
                ' Both date columns go through the same DBNull check before being wrapped as
                ' SqlDateTime.
                If dt.Rows(0).Item("erstellt_am") Is DBNull.Value Then
                    m_daErstellt_am = SqlDateTime.Null
                Else
                    m_daErstellt_am = New SqlDateTime(CType(dt.Rows(0).Item("erstellt_am"), Date))
                End If
                If dt.Rows(0).Item("mutiert_am") Is DBNull.Value Then
                    m_daMutiert_am = SqlDateTime.Null
                Else
                    m_daMutiert_am = New SqlDateTime(CType(dt.Rows(0).Item("mutiert_am"), Date))
                End If
                If dt.Rows(0).Item("mutierer") Is DBNull.Value Then
                    m_iMutierer = SqlInt32.Null
                Else
                    m_iMutierer = New SqlInt32(CType(dt.Rows(0).Item("mutierer"), Integer))
                End If
            End If

            ' The table is returned even when it is empty, so callers check Rows.Count to tell
            ' whether the key was found.
            Return dt
        Catch ex As System.Exception
            Throw New System.Exception("clsRolleberechtigung::SelectOne::Error occured.", ex)
        Finally
            ' The adapter is disposed along with the command. The returned DataTable holds its own
            ' rows and stays usable afterwards.
            If m_bMainConnectionIsCreatedLocal Then Me.m_scoMainConnection.Close()
            sccmdSelectOne.Dispose()
            sdap.Dispose()
        End Try
    End Function
#End Region

#Region " SelectAll-Methode "
    ''' <summary>
    ''' Returns every row the procedure yields and touches no field. The only parameter sent is the
    ''' output error code.
    ''' </summary>
    Public Overrides Function SelectAll() As DataTable
        'Initialisation
        Dim sccmdSelectAll As New SqlClient.SqlCommand

        sccmdSelectAll.CommandText = "dbo.[pr_rolleberechtigung_SelectAll]"
        sccmdSelectAll.CommandType = CommandType.StoredProcedure

        Dim dt As DataTable = New DataTable("rolleberechtigung")
        Dim sdap As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(sccmdSelectAll)
        sccmdSelectAll.Connection = Me.m_scoMainConnection

        'Anonymous delegation of work
        Try
            sccmdSelectAll.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal Then
                Me.m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    sccmdSelectAll.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            sdap.Fill(dt)

            m_iErrorCode = New SqlInt32(CType(sccmdSelectAll.Parameters.Item("@iErrorCode").Value, SqlInt32))

            'Evaluate Errorcode >> If negative, the stored procedure reported an error and 
            'the operation shall throw and exception.
            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New System.Exception("Stored Procedure 'pr_rolleberechtigung_SelectAll' reported the ErrorCode: " + m_iErrorCode.ToString)
            End If

            ' The rows are not copied into the fields, so the properties keep whichever record was
            ' loaded before.
            Return dt
        Catch ex As System.Exception
            Throw New System.Exception("clsRolleberechtigung::SelectAll::Error occured.", ex)
        Finally
            If m_bMainConnectionIsCreatedLocal Then Me.m_scoMainConnection.Close()
            sccmdSelectAll.Dispose()
            sdap.Dispose()
        End Try
    End Function
#End Region

#Region " SelectAllWberechtigungnrLogic-Methode "
    ''' <summary>
    ''' Filters by m_iBerechtigungnr alone and returns the table without changing any field. The
    ''' iBerechtigungnr setter rejects Null, so set a real value before calling.
    ''' </summary>
    Public Function SelectAllWberechtigungnrLogic() As DataTable
        'Initialisation
        Dim sccmdSelectAllWberechtigungnrLogic As New SqlClient.SqlCommand

        sccmdSelectAllWberechtigungnrLogic.CommandText = "dbo.[pr_rolleberechtigung_SelectAllWberechtigungnrLogic]"
        sccmdSelectAllWberechtigungnrLogic.CommandType = CommandType.StoredProcedure

        Dim dt As DataTable = New DataTable("rolleberechtigung")
        Dim sdap As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(sccmdSelectAllWberechtigungnrLogic)
        sccmdSelectAllWberechtigungnrLogic.Connection = Me.m_scoMainConnection

        'Anonymous delegation of work
        Try
            sccmdSelectAllWberechtigungnrLogic.Parameters.Add(New SqlClient.SqlParameter("@iberechtigungnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iBerechtigungnr))
            sccmdSelectAllWberechtigungnrLogic.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal Then
                Me.m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    sccmdSelectAllWberechtigungnrLogic.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            sdap.Fill(dt)

            m_iErrorCode = New SqlInt32(CType(sccmdSelectAllWberechtigungnrLogic.Parameters.Item("@iErrorCode").Value, SqlInt32))

            'Evaluate Errorcode >> If negative, the stored procedure reported an error and 
            'the operation shall throw and exception.
            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New System.Exception("Stored Procedure 'pr_rolleberechtigung_SelectAllWberechtigungnrLogic' reported the ErrorCode: " + m_iErrorCode.ToString)
            End If

            Return dt
        Catch ex As System.Exception
            Throw New System.Exception("clsRolleberechtigung::SelectAllWberechtigungnrLogic::Error occured.", ex)
        Finally
            If m_bMainConnectionIsCreatedLocal Then Me.m_scoMainConnection.Close()
            sccmdSelectAllWberechtigungnrLogic.Dispose()
            sdap.Dispose()
        End Try
    End Function
#End Region
#Region " SelectAllWrollenrLogic-Methode "
    ''' <summary>
    ''' Selects by m_iRollenr. Its parameter is flagged nullable and the iRollenr setter accepts
    ''' Null, so a Null role number reaches the procedure as NULL. No field is changed.
    ''' </summary>
    Public Function SelectAllWrollenrLogic() As DataTable
        'Initialisation
        Dim sccmdSelectAllWrollenrLogic As New SqlClient.SqlCommand

        sccmdSelectAllWrollenrLogic.CommandText = "dbo.[pr_rolleberechtigung_SelectAllWrollenrLogic]"
        sccmdSelectAllWrollenrLogic.CommandType = CommandType.StoredProcedure

        Dim dt As DataTable = New DataTable("rolleberechtigung")
        Dim sdap As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(sccmdSelectAllWrollenrLogic)
        sccmdSelectAllWrollenrLogic.Connection = Me.m_scoMainConnection

        'Anonymous delegation of work
        Try
            sccmdSelectAllWrollenrLogic.Parameters.Add(New SqlClient.SqlParameter("@irollenr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iRollenr))
            sccmdSelectAllWrollenrLogic.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal Then
                Me.m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    sccmdSelectAllWrollenrLogic.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            sdap.Fill(dt)

            m_iErrorCode = New SqlInt32(CType(sccmdSelectAllWrollenrLogic.Parameters.Item("@iErrorCode").Value, SqlInt32))

            'Evaluate Errorcode >> If negative, the stored procedure reported an error and 
            'the operation shall throw and exception.
            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New System.Exception("Stored Procedure 'pr_rolleberechtigung_SelectAllWrollenrLogic' reported the ErrorCode: " + m_iErrorCode.ToString)
            End If

            Return dt
        Catch ex As System.Exception
            Throw New System.Exception("clsRolleberechtigung::SelectAllWrollenrLogic::Error occured.", ex)
        Finally
            If m_bMainConnectionIsCreatedLocal Then Me.m_scoMainConnection.Close()
            sccmdSelectAllWrollenrLogic.Dispose()
            sdap.Dispose()
        End Try
    End Function
#End Region


#Region " Property - Set / Get "


#Region " SetGet Rolleberechtigungnr  "
    ''' <summary>
    ''' The setter refuses Null with ArgumentOutOfRangeException. Insert, Update, Delete and
    ''' SelectOne all send this key. SelectOne assigns the field directly, bypassing this check.
    ''' </summary>
    Public Property iRolleberechtigungnr() As SqlInt32
        Get
            iRolleberechtigungnr = m_iRolleberechtigungnr
        End Get
        Set(ByVal Value As SqlInt32)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("iRolleberechtigungnr", "iRolleberechtigungnr can't be NULL")
            Else
                m_iRolleberechtigungnr = Value
            End If
        End Set
    End Property
#End Region

#Region " SetGet Berechtigungnr "
    ''' <summary>
    ''' Refuses Null in the same way. SelectOne writes the field directly, so this check only guards
    ''' values set by callers.
    ''' </summary>
    Public Property iBerechtigungnr() As SqlInt32
        Get
            iBerechtigungnr = m_iBerechtigungnr
        End Get
        Set(ByVal Value As SqlInt32)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("iBerechtigungnr", "iBerechtigungnr can't be NULL")
            Else
                m_iBerechtigungnr = Value
            End If
        End Set
    End Property
#End Region
#Region " SetGet BerechtigungnrOld "
    ''' <summary>
    ''' Refuses Null. Only UpdateAllWberechtigungnrLogic reads this value, and SelectOne never sets
    ''' it, so it stays whatever the caller last assigned.
    ''' </summary>
    Public Property iBerechtigungnrOld() As SqlInt32
        Get
            iBerechtigungnrOld = m_iBerechtigungnrOld
        End Get
        Set(ByVal Value As SqlInt32)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("iBerechtigungnrOld", "iBerechtigungnrOld can't be NULL")
            Else
                m_iBerechtigungnrOld = Value
            End If
        End Set
    End Property
#End Region

#Region " SetGet Rollenr  "
    ''' <summary>
    ''' There is no Null check, which matches SelectOne storing Null here when the rollenr column is
    ''' DBNull.
    ''' </summary>
    Public Property iRollenr() As SqlInt32
        Get
            iRollenr = m_iRollenr
        End Get
        Set(ByVal Value As SqlInt32)


            m_iRollenr = Value

        End Set
    End Property
#End Region
#Region " SetGet RollenrOld  "
    ''' <summary>
    ''' Accepts Null without a check. Only UpdateAllWrollenrLogic reads it, and SelectOne leaves it
    ''' unchanged.
    ''' </summary>
    Public Property iRollenrOld() As SqlInt32
        Get
            iRollenrOld = m_iRollenrOld
        End Get
        Set(ByVal Value As SqlInt32)
            m_iRollenrOld = Value
        End Set
    End Property
#End Region

#Region " SetGet Beschreibung  "
    ''' <summary>
    ''' Insert and Update send this as a VarChar parameter of size 255. The setter does not check
    ''' the length.
    ''' </summary>
    Public Property sBeschreibung() As SqlString
        Get
            sBeschreibung = m_sBeschreibung
        End Get
        Set(ByVal Value As SqlString)
            m_sBeschreibung = Value
        End Set
    End Property
#End Region

#Region " SetGet Mandantnr  "
    ''' <summary>
    ''' Stored as given, Null included. SelectOne refreshes it from the mandantnr column.
    ''' </summary>
    Public Property iMandantnr() As SqlInt32
        Get
            iMandantnr = m_iMandantnr
        End Get
        Set(ByVal Value As SqlInt32)
            m_iMandantnr = Value
        End Set
    End Property
#End Region

#Region " SetGet Aktiv  "
    ''' <summary>
    ''' Stored as given. A Null value is sent as NULL by Insert and Update instead of False.
    ''' </summary>
    Public Property bAktiv() As SqlBoolean
        Get
            bAktiv = m_bAktiv
        End Get
        Set(ByVal Value As SqlBoolean)
            m_bAktiv = Value
        End Set
    End Property
#End Region

#Region " SetGet Erstellt_am  "
    ''' <summary>
    ''' Nothing fills this date automatically. Insert and Update send whatever the caller or
    ''' SelectOne placed here, Null included.
    ''' </summary>
    Public Property daErstellt_am() As SqlDateTime
        Get
            daErstellt_am = m_daErstellt_am
        End Get
        Set(ByVal Value As SqlDateTime)
            m_daErstellt_am = Value
        End Set
    End Property
#End Region

#Region " SetGet Mutiert_am  "
    ''' <summary>
    ''' This works like daErstellt_am: the caller must set the value before Update for the new date
    ''' to be sent.
    ''' </summary>
    Public Property daMutiert_am() As SqlDateTime
        Get
            daMutiert_am = m_daMutiert_am
        End Get
        Set(ByVal Value As SqlDateTime)
            m_daMutiert_am = Value
        End Set
    End Property
#End Region

#Region " SetGet Mutierer  "
    ''' <summary>
    ''' Stored as given, Null included. Insert and Update send it unchanged, and SelectOne refreshes
    ''' it from the mutierer column.
    ''' </summary>
    Public Property iMutierer() As SqlInt32
        Get
            iMutierer = m_iMutierer
        End Get
        Set(ByVal Value As SqlInt32)
            m_iMutierer = Value
        End Set
    End Property
#End Region

#End Region

End Class
End Namespace
