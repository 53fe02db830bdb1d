Imports Microsoft.VisualBasic
Imports System
Imports System.Xml
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlTypes


Namespace edokadb

' ************************************************************************************************
'
' Summary:        Auto geneated function Class for Table [.ReportingSortOrderUser]
' File :          clsReportingSortOrderUser.vb
' Created:        12.12.2012 11:36:59
' 
'
' Created by:     XML Code Allplan 9.2.1.0
' 
' ************************************************************************************************

Public Class clsReportingSortOrderUser
    Inherits clsDBInteractionBase


    '
    ' Private Member variables.
    '
    Private m_bAufsteigend As SqlBoolean
    ''' <summary>
    ''' Every member starts as Null, the default of these SqlTypes structures, and is sent to the
    ''' procedures as a database NULL until a value is assigned. Only iID, iReportID and
    ''' iMitarbeiternr refuse Null, and only through their setters, so a member never assigned is
    ''' still Null.
    ''' </summary>
    Private m_bLoeschen As SqlBoolean
    Private m_bAktiv As SqlBoolean
    Private m_daErstellt_Am As SqlDateTime
    Private m_daMutiert_Am As SqlDateTime
    Private m_iMandant_Nr As SqlInt32
    Private m_iMutierer As SqlInt32
    Private m_iSortOrder As SqlInt32
    Private m_iReportingSortOrderID As SqlInt32
    Private m_iReportID As SqlInt32
    Private m_iMitarbeiternr As SqlInt32
    Private m_iID As SqlInt32
    Private m_sReportFieldName As SqlString
    Private m_sDisplayFieldName As SqlString


    '
    ' Constructor.
    '
    Public Sub New()

    End Sub



    ' ************************************************************************************************
    '
    ' Summary:        Insert
    '
    ' Parameters:     
    '
    ' Returns:        bool
    '
    ' Created:        12.12.2012 11:36:59
    ' 
    '
    ' Created by:     XML Code Allplan 
    ' 
    ' ************************************************************************************************
    Public Overrides Function Insert() As Boolean

        '
        ' constants
        '
        Const THIS_PROC As String = "clsReportingSortOrderUser::Insert"
        ' Insert sends all fourteen members plus the @iErrorCode output. It returns True or throws
        ' and never returns False, so callers must catch exceptions rather than test the result.
        Dim _selectCommand As New SqlCommand

        _selectCommand.CommandText = "dbo.[pr_ReportingSortOrderUser_Insert]"
        _selectCommand.CommandType = CommandType.StoredProcedure
        ' The connection is assigned before the Try, and everything from the parameters on is
        ' wrapped by the Catch.
        _selectCommand.Connection = Me.m_scoMainConnection

        Try

            ' Stored procedure parameters are bound by name, so the order of these Add calls does
            ' not matter, but each name must match the procedure. The False nullable flag on @iID,
            ' @iReportID and @imitarbeiternr does not stop a Null being sent. Only the property
            ' setters do that, and only once they have been called.
            _selectCommand.Parameters.Add( _
                New SqlParameter("@iID", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iID))
            _selectCommand.Parameters.Add( _
                New SqlParameter("@iReportingSortOrderID", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iReportingSortOrderID))
            _selectCommand.Parameters.Add( _
                New SqlParameter("@iReportID", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iReportID))
            _selectCommand.Parameters.Add( _
                New SqlParameter("@sDisplayFieldName", SqlDbType.VarChar, 1024, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sDisplayFieldName))
            _selectCommand.Parameters.Add( _
                New SqlParameter("@sReportFieldName", SqlDbType.VarChar, 1024, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sReportFieldName))
            _selectCommand.Parameters.Add( _
                New SqlParameter("@bAufsteigend", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_bAufsteigend))
            _selectCommand.Parameters.Add( _
                New SqlParameter("@imitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMitarbeiternr))
            _selectCommand.Parameters.Add( _
                New SqlParameter("@iSortOrder", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iSortOrder))
            _selectCommand.Parameters.Add( _
                New SqlParameter("@bAktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_bAktiv))
            ' SqlDateTime holds only dates from 1753-01-01 to 9999-12-31, so an out-of-range date
            ' fails when the SqlDateTime is built, before this call. A Null member is sent as
            ' NULL.
            _selectCommand.Parameters.Add( _
                New SqlParameter("@daErstellt_Am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daErstellt_Am))
            _selectCommand.Parameters.Add( _
                New SqlParameter("@daMutiert_Am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daMutiert_Am))
            _selectCommand.Parameters.Add( _
                New SqlParameter("@iMutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMutierer))
            _selectCommand.Parameters.Add( _
                New SqlParameter("@bLoeschen", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_bLoeschen))
            _selectCommand.Parameters.Add( _
                New SqlParameter("@iMandant_Nr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMandant_Nr))

            '
            ' To be able to return values of interest to the user, we override the values 
            ' with the ones comming from the database
            '
            _selectCommand.Parameters.Add( _
                New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))
            '
            ' Open ONLY if it is not already participating in a transaction
            '
            If m_bMainConnectionIsCreatedLocal = True Then
                ' A locally created connection is opened for this single call and closed again in
                ' Finally, so each call on such an instance is its own round trip outside any
                ' transaction.
                m_scoMainConnection.Open()
            Else
                '
                ' Connection is already open. Check if We are participating in a transaction
                '
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    ' SqlClient will not run a command on a connection with a pending local
                    ' transaction unless the command carries that transaction, so this assignment
                    ' is what lets the call join the caller's transaction. When no transaction is
                    ' pending, the shared connection is used as it is and must already be open.
                    _selectCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' The row count from ExecuteNonQuery is not used. Success is decided solely by
            ' @iErrorCode.
            _selectCommand.ExecuteNonQuery()
            ' The parameter was created with an SqlInt32 value, so SqlClient hands the output back
            ' as SqlInt32. If the procedure leaves @iErrorCode NULL, the conversion to Integer
            ' throws SqlNullValueException, and the Catch below wraps it like any other failure.
            Me.m_iErrorCode = New SqlInt32(CInt(CType(_selectCommand.Parameters("@iErrorCode").Value, SqlInt32)))

            ' Any code other than 0, negative or positive, counts as failure. The exception thrown
            ' here is caught by the Catch of this same Try and wrapped. For example, a code of 5
            ' reaches the caller as "clsReportingSortOrderUser::Insert::Error occured." with the
            ' InnerException message "Stored Procedure 'pr_ReportingSortOrderUser_Insert' reported
            ' the ErrorCode: 5".
            If Not (m_iErrorCode.Equals(New SqlInt32(0))) Then
                '
                ' The stored procedure reported an error
                ' -> raise an error
                '
                Throw New Exception("Stored Procedure 'pr_ReportingSortOrderUser_Insert' reported the ErrorCode: " + m_iErrorCode.ToString())
            Else
                '
                ' Success
                ' -> do nothing (all the necessary field where updated)
                '
                Return True
            End If

        Catch ex As Exception
            '
            ' some error occured. Bubble it to caller and encapsulate Exception object
            '
            Throw New Exception("clsReportingSortOrderUser::Insert::Error occured.", ex)
        Finally
            '
            ' Close ONLY if its the last in a row (the end of any transaction)
            '
            If m_bMainConnectionIsCreatedLocal = True Then
                ' Only a connection this object opened itself is closed, on success and on failure
                ' alike. A shared connection stays open so that later calls in the same
                ' transaction can keep using it.
                m_scoMainConnection.Close()
            End If
            ' The command is created per call and disposed here whatever the outcome. The
            ' connection is an instance member and is not disposed here.
            _selectCommand.Dispose()

        End Try

    End Function


    ' ************************************************************************************************
    '
    ' Summary:        Update
    '
    ' Parameters:     
    '
    ' Returns:        bool
    '
    ' Created:        12.12.2012 11:36:59
    ' 
    '
    ' Created by:     XML Code Allplan 
    ' 
    ' ************************************************************************************************
    Public Overrides Function Update() As Boolean

        '
        ' constants
        '
        Const THIS_PROC As String = "clsReportingSortOrderUser::Update"
        ' Update sends the same fourteen members as Insert, so a member left Null is passed as
        ' NULL, not left out. Like Insert, it returns True or throws.
        Dim _selectCommand As New SqlCommand

        _selectCommand.CommandText = "dbo.[pr_ReportingSortOrderUser_Update]"
        _selectCommand.CommandType = CommandType.StoredProcedure
        _selectCommand.Connection = Me.m_scoMainConnection

        Try

            _selectCommand.Parameters.Add( _
                New SqlParameter("@iID", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iID))
            _selectCommand.Parameters.Add( _
                New SqlParameter("@iReportingSortOrderID", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iReportingSortOrderID))
            _selectCommand.Parameters.Add( _
                New SqlParameter("@iReportID", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iReportID))
            _selectCommand.Parameters.Add( _
                New SqlParameter("@sDisplayFieldName", SqlDbType.VarChar, 1024, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sDisplayFieldName))
            _selectCommand.Parameters.Add( _
                New SqlParameter("@sReportFieldName", SqlDbType.VarChar, 1024, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sReportFieldName))
            _selectCommand.Parameters.Add( _
                New SqlParameter("@bAufsteigend", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_bAufsteigend))
            _selectCommand.Parameters.Add( _
                New SqlParameter("@imitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMitarbeiternr))
            _selectCommand.Parameters.Add( _
                New SqlParameter("@iSortOrder", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iSortOrder))
            _selectCommand.Parameters.Add( _
                New SqlParameter("@bAktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_bAktiv))
            _selectCommand.Parameters.Add( _
                New SqlParameter("@daErstellt_Am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daErstellt_Am))
            _selectCommand.Parameters.Add( _
                New SqlParameter("@daMutiert_Am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daMutiert_Am))
            _selectCommand.Parameters.Add( _
                New SqlParameter("@iMutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMutierer))
            _selectCommand.Parameters.Add( _
                New SqlParameter("@bLoeschen", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_bLoeschen))
            _selectCommand.Parameters.Add( _
                New SqlParameter("@iMandant_Nr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMandant_Nr))

            '
            ' To be able to return values of interest to the user, we override the values 
            ' with the ones comming from the database
            '
            _selectCommand.Parameters.Add( _
                New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))
            '
            ' Open ONLY if it is not already participating in a transaction
            '
            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Open()
            Else
                '
                ' Connection is already open. Check if We are participating in a transaction
                '
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    _selectCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            _selectCommand.ExecuteNonQuery()
            ' As in Insert, a NULL error code ends in a wrapped SqlNullValueException rather than
            ' in the ErrorCode message.
            Me.m_iErrorCode = New SqlInt32(CInt(CType(_selectCommand.Parameters("@iErrorCode").Value, SqlInt32)))

            If Not (m_iErrorCode.Equals(New SqlInt32(0))) Then
                '
                ' The stored procedure reported an error
                ' -> raise an error
                '
                Throw New Exception("Stored Procedure 'pr_ReportingSortOrderUser_Update' reported the ErrorCode: " + m_iErrorCode.ToString())
            Else
                '
                ' Success
                ' -> do nothing (all the necessary field where updated)
                '
                Return True
            End If

        Catch ex As Exception
            '
            ' some error occured. Bubble it to caller and encapsulate Exception object
            '
            Throw New Exception("clsReportingSortOrderUser::Update::Error occured.", ex)
        Finally
            '
            ' Close ONLY if its the last in a row (the end of any transaction)
            '
            If m_bMainConnectionIsCreatedLocal = True Then
                ' The shared connection is left open for the rest of the caller's transaction.
                m_scoMainConnection.Close()
            End If
            _selectCommand.Dispose()

        End Try

    End Function


    ' ************************************************************************************************
    '
    ' Summary:        Delete
    '
    ' Parameters:     
    '
    ' Returns:        bool
    '
    ' Created:        12.12.2012 11:36:59
    ' 
    '
    ' Created by:     XML Code Allplan 
    ' 
    ' ************************************************************************************************
    Public Overrides Function Delete() As Boolean

        '
        ' constants
        '
        Const THIS_PROC As String = "clsReportingSortOrderUser::Delete"
        ' Delete passes only @iID, @iReportID and @imitarbeiternr, so the other members have no
        ' effect on it. It returns True or throws.
        Dim _selectCommand As New SqlCommand

        _selectCommand.CommandText = "dbo.[pr_ReportingSortOrderUser_Delete]"
        _selectCommand.CommandType = CommandType.StoredProcedure
        _selectCommand.Connection = Me.m_scoMainConnection

        Try

            _selectCommand.Parameters.Add( _
                New SqlParameter("@iID", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iID))
            _selectCommand.Parameters.Add( _
                New SqlParameter("@iReportID", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iReportID))
            _selectCommand.Parameters.Add( _
                New SqlParameter("@imitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMitarbeiternr))

            '
            ' To be able to return values of interest to the user, we override the values 
            ' with the ones comming from the database
            '
            _selectCommand.Parameters.Add( _
                New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))
            '
            ' Open ONLY if it is not already participating in a transaction
            '
            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Open()
            Else
                '
                ' Connection is already open. Check if We are participating in a transaction
                '
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    _selectCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            _selectCommand.ExecuteNonQuery()
            Me.m_iErrorCode = New SqlInt32(CInt(CType(_selectCommand.Parameters("@iErrorCode").Value, SqlInt32)))

            If Not (m_iErrorCode.Equals(New SqlInt32(0))) Then
                '
                ' The stored procedure reported an error
                ' -> raise an error
                '
                Throw New Exception("Stored Procedure 'pr_ReportingSortOrderUser_Delete' reported the ErrorCode: " + m_iErrorCode.ToString())
            Else
                '
                ' Success
                ' -> do nothing (all the necessary field where updated)
                '
                Return True
            End If

        Catch ex As Exception
            '
            ' some error occured. Bubble it to caller and encapsulate Exception object
            '
            Throw New Exception("clsReportingSortOrderUser::Delete::Error occured.", ex)
        Finally
            '
            ' Close ONLY if its the last in a row (the end of any transaction)
            '
            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Close()
            End If
            _selectCommand.Dispose()

        End Try

    End Function


    ' ************************************************************************************************
    '
    ' Summary:        Delete
    '
    ' Parameters:     
    '
    ' Returns:        bool
    '
    ' Created:        12.12.2012 11:36:59
    ' 
    '
    ' Created by:     XML Code Allplan 
    ' 
    ' ************************************************************************************************
    Public Function DeleteWIDLogic() As Boolean

        '
        ' constants
        '
        Const THIS_PROC As String = "clsReportingSortOrderUser::DeleteWIDLogic"
        ' DeleteWIDLogic passes only @iID. If iID was never assigned, NULL is sent.
        Dim _selectCommand As New SqlCommand

        _selectCommand.CommandText = "dbo.[pr_ReportingSortOrderUser_DeleteWIDLogic]"
        _selectCommand.CommandType = CommandType.StoredProcedure
        _selectCommand.Connection = Me.m_scoMainConnection

        Try

            _selectCommand.Parameters.Add( _
                New SqlParameter("@iID", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iID))

            '
            ' To be able to return values of interest to the user, we override the values 
            ' with the ones comming from the database
            '
            _selectCommand.Parameters.Add( _
                New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))
            '
            ' Open ONLY if it is not already participating in a transaction
            '
            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Open()
            Else
                '
                ' Connection is already open. Check if We are participating in a transaction
                '
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    _selectCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            _selectCommand.ExecuteNonQuery()
            Me.m_iErrorCode = New SqlInt32(CInt(CType(_selectCommand.Parameters("@iErrorCode").Value, SqlInt32)))

            If Not (m_iErrorCode.Equals(New SqlInt32(0))) Then
                '
                ' The stored procedure reported an error
                ' -> raise an error
                '
                Throw New Exception("Stored Procedure 'pr_ReportingSortOrderUser_DeleteWIDLogic' reported the ErrorCode: " + m_iErrorCode.ToString())
            Else
                '
                ' Success
                ' -> do nothing (all the necessary field where updated)
                '
                Return True
            End If

        Catch ex As Exception
            '
            ' some error occured. Bubble it to caller and encapsulate Exception object
            '
            Throw New Exception("clsReportingSortOrderUser::DeleteWIDLogic::Error occured.", ex)
        Finally
            '
            ' Close ONLY if its the last in a row (the end of any transaction)
            '
            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Close()
            End If
            _selectCommand.Dispose()

        End Try

    End Function

    ' ************************************************************************************************
    '
    ' Summary:        Delete
    '
    ' Parameters:     
    '
    ' Returns:        bool
    '
    ' Created:        19.02.2015
    ' 
    ' ************************************************************************************************
    Public Function DeleteWReportIDLogic() As Boolean

        '
        ' constants
        '
        Const THIS_PROC As String = "clsReportingSortOrderUser::DeleteWReportIDLogic"
        ' DeleteWReportIDLogic passes only @iReportID. If iReportID was never assigned, NULL is
        ' sent.
        Dim _selectCommand As New SqlCommand

        _selectCommand.CommandText = "dbo.[pr_ReportingSortOrderUser_DeleteWReportIDLogic]"
        _selectCommand.CommandType = CommandType.StoredProcedure
        _selectCommand.Connection = Me.m_scoMainConnection

        Try

            _selectCommand.Parameters.Add( _
                New SqlParameter("@iReportID", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iReportID))

            '
            ' To be able to return values of interest to the user, we override the values 
            ' with the ones comming from the database
            '
            _selectCommand.Parameters.Add( _
                New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))
            '
            ' Open ONLY if it is not already participating in a transaction
            '
            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Open()
            Else
                '
                ' Connection is already open. Check if We are participating in a transaction
                '
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    _selectCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            _selectCommand.ExecuteNonQuery()
            Me.m_iErrorCode = New SqlInt32(CInt(CType(_selectCommand.Parameters("@iErrorCode").Value, SqlInt32)))

            If Not (m_iErrorCode.Equals(New SqlInt32(0))) Then
                '
                ' The stored procedure reported an error
                ' -> raise an error
                '
                Throw New Exception("Stored Procedure 'pr_ReportingSortOrderUser_DeleteWReportIDLogic' reported the ErrorCode: " + m_iErrorCode.ToString())
            Else
                '
                ' Success
                ' -> do nothing (all the necessary field where updated)
                '
                Return True
            End If

        Catch ex As Exception
            '
            ' some error occured. Bubble it to caller and encapsulate Exception object
            '
            Throw New Exception("clsReportingSortOrderUser::DeleteWReportIDLogic::Error occured.", ex)
        Finally
            '
            ' Close ONLY if its the last in a row (the end of any transaction)
            '
            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Close()
            End If
            _selectCommand.Dispose()

        End Try

    End Function

    ' ************************************************************************************************
    '
    ' Summary:        Delete
    '
    ' Parameters:     
    '
    ' Returns:        bool
    '
    ' Created:        19.02.2015
    ' 
    ' ************************************************************************************************
    Public Function DeleteWmitarbeiternrLogic() As Boolean

        '
        ' constants
        '
        Const THIS_PROC As String = "clsReportingSortOrderUser::DeleteWmitarbeiternrLogic"
        ' DeleteWmitarbeiternrLogic passes only @imitarbeiternr. If iMitarbeiternr was never
        ' assigned, NULL is sent.
        Dim _selectCommand As New SqlCommand

        _selectCommand.CommandText = "dbo.[pr_ReportingSortOrderUser_DeleteWmitarbeiternrLogic]"
        _selectCommand.CommandType = CommandType.StoredProcedure
        _selectCommand.Connection = Me.m_scoMainConnection

        Try

            _selectCommand.Parameters.Add( _
                New SqlParameter("@imitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMitarbeiternr))

            '
            ' To be able to return values of interest to the user, we override the values 
            ' with the ones comming from the database
            '
            _selectCommand.Parameters.Add( _
                New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))
            '
            ' Open ONLY if it is not already participating in a transaction
            '
            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Open()
            Else
                '
                ' Connection is already open. Check if We are participating in a transaction
                '
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    _selectCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            _selectCommand.ExecuteNonQuery()
            Me.m_iErrorCode = New SqlInt32(CInt(CType(_selectCommand.Parameters("@iErrorCode").Value, SqlInt32)))

            If Not (m_iErrorCode.Equals(New SqlInt32(0))) Then
                '
                ' The stored procedure reported an error
                ' -> raise an error
                '
                Throw New Exception("Stored Procedure 'pr_ReportingSortOrderUser_DeleteWmitarbeiternrLogic' reported the ErrorCode: " + m_iErrorCode.ToString())
            Else
                '
                ' Success
                ' -> do nothing (all the necessary field where updated)
                '
                Return True
            End If

        Catch ex As Exception
            '
            ' some error occured. Bubble it to caller and encapsulate Exception object
            '
            Throw New Exception("clsReportingSortOrderUser::DeleteWmitarbeiternrLogic::Error occured.", ex)
        Finally
            '
            ' Close ONLY if its the last in a row (the end of any transaction)
            '
            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Close()
            End If
            _selectCommand.Dispose()

        End Try

    End Function

    ' ************************************************************************************************
    '
    ' Summary:        Select
    '
    ' Parameters:     
    '
    ' Returns:        DataTable
    '
    ' Created:        12.12.2012 11:36:59
    ' 
    '
    ' Created by:     XML Code Allplan 
    ' 
    ' ************************************************************************************************
    Public Overrides Function SelectOne() As DataTable

        '
        ' constants
        '
        Const THIS_PROC As String = "clsReportingSortOrderUser::SelectOne"
        ' SelectOne sends @iID, @iReportID and @imitarbeiternr. It returns the result table and
        ' also copies its first row into the members. With no rows, the members keep their
        ' previous values and an empty table is returned, so callers must check Rows.Count rather
        ' than the members to tell whether a record was found.
        Dim _selectCommand As New SqlCommand
        Dim _resultTable As New DataTable("ReportingSortOrderUser")
        ' The adapter keeps a reference to this command, so the text, connection, parameters and
        ' transaction set afterwards are the ones Fill uses.
        Dim _resultSet As New SqlDataAdapter(_selectCommand)

        _selectCommand.CommandText = "dbo.[pr_ReportingSortOrderUser_SelectOne]"
        _selectCommand.CommandType = CommandType.StoredProcedure
        ' Same connection handling as the non-query methods. Fill finds the connection already
        ' open and does not close it itself.
        _selectCommand.Connection = Me.m_scoMainConnection

        Try

            _selectCommand.Parameters.Add( _
                New SqlParameter("@iID", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iID))
            _selectCommand.Parameters.Add( _
                New SqlParameter("@iReportID", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iReportID))
            _selectCommand.Parameters.Add( _
                New SqlParameter("@imitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMitarbeiternr))

            '
            ' To be able to return values of interest to the user, we override the values 
            ' with the ones comming from the database
            '
            _selectCommand.Parameters.Add( _
                   New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))
            '
            ' Open ONLY if it is not already participating in a transaction
            '
            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Open()
            Else
                '
                ' Connection is already open. Check if We are participating in a transaction
                '
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    _selectCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            _resultSet.Fill(_resultTable)
            ' The output parameter is filled in only after the data reader is closed. Fill closes
            ' its reader before returning, so the error code can be read here but not while rows
            ' are still being read.
            Me.m_iErrorCode = New SqlInt32(CInt(CType(_selectCommand.Parameters("@iErrorCode").Value, SqlInt32)))

            ' The code is checked before any row is copied, so on failure the members are left as
            ' they were.
            If Not (m_iErrorCode.Equals(New SqlInt32(0))) Then
                '
                ' The stored procedure reported an error
                ' -> raise an error
                '
                Throw New Exception("Stored Procedure 'pr_ReportingSortOrderUser_SelectOne' reported the ErrorCode: " + m_iErrorCode.ToString())
            End If


            ' Only row 0 is copied. Any further rows stay in the returned table but are not
            ' reflected in the members.
            If _resultTable.Rows.Count > 0 Then

                ' ID, ReportID and mitarbeiternr are read without a DBNull test, matching the
                ' setters that refuse Null for them. A NULL in one of these columns raises an
                ' InvalidCastException, which the Catch wraps.
                Me.m_iID = New SqlInt32(CType(_resultTable.Rows(0)("ID"), Integer))
                ' Every other column is tested for DBNull first, so a NULL column becomes the
                ' matching SqlTypes Null instead of throwing.
                If _resultTable.Rows(0)("ReportingSortOrderID") Is DBNull.Value Then
                    Me.m_iReportingSortOrderID = SqlInt32.Null
                Else
                    Me.m_iReportingSortOrderID = New SqlInt32(CType(_resultTable.Rows(0)("ReportingSortOrderID"), Integer))
                End If
                Me.m_iReportID = New SqlInt32(CType(_resultTable.Rows(0)("ReportID"), Integer))
                If _resultTable.Rows(0)("DisplayFieldName") Is DBNull.Value Then
                    Me.m_sDisplayFieldName = SqlString.Null
                Else
                    Me.m_sDisplayFieldName = New SqlString(CType(_resultTable.Rows(0)("DisplayFieldName"), String))
                End If
                If _resultTable.Rows(0)("ReportFieldName") Is DBNull.Value Then
                    Me.m_sReportFieldName = SqlString.Null
                Else
                    Me.m_sReportFieldName = New SqlString(CType(_resultTable.Rows(0)("ReportFieldName"), String))
                End If
                If _resultTable.Rows(0)("Aufsteigend") Is DBNull.Value Then
                    Me.m_bAufsteigend = SqlBoolean.Null
                Else
                    Me.m_bAufsteigend = New SqlBoolean(CType(_resultTable.Rows(0)("Aufsteigend"), Boolean))
                End If
                Me.m_iMitarbeiternr = New SqlInt32(CType(_resultTable.Rows(0)("mitarbeiternr"), Integer))
                If _resultTable.Rows(0)("SortOrder") Is DBNull.Value Then
                    Me.m_iSortOrder = SqlInt32.Null
                Else
                    Me.m_iSortOrder = New SqlInt32(CType(_resultTable.Rows(0)("SortOrder"), Integer))
                End If
                If _resultTable.Rows(0)("Aktiv") Is DBNull.Value Then
                    Me.m_bAktiv = SqlBoolean.Null
                Else
                    Me.m_bAktiv = New SqlBoolean(CType(_resultTable.Rows(0)("Aktiv"), Boolean))
                End If
                If _resultTable.Rows(0)("Erstellt_Am") Is DBNull.Value Then
                    Me.m_daErstellt_Am = SqlDateTime.Null
                Else
                    Me.m_daErstellt_Am = New SqlDateTime(CType(_resultTable.Rows(0)("Erstellt_Am"), Date))
                End If
                If _resultTable.Rows(0)("Mutiert_Am") Is DBNull.Value Then
                    Me.m_daMutiert_Am = SqlDateTime.Null
                Else
                    Me.m_daMutiert_Am = New SqlDateTime(CType(_resultTable.Rows(0)("Mutiert_Am"), Date))
                End If
                If _resultTable.Rows(0)("Mutierer") Is DBNull.Value Then
                    Me.m_iMutierer = SqlInt32.Null
                Else
                    Me.m_iMutierer = New SqlInt32(CType(_resultTable.Rows(0)("Mutierer"), Integer))
                End If
                If _resultTable.Rows(0)("Loeschen") Is DBNull.Value Then
                    Me.m_bLoeschen = SqlBoolean.Null
                Else
                    Me.m_bLoeschen = New SqlBoolean(CType(_resultTable.Rows(0)("Loeschen"), Boolean))
                End If
                If _resultTable.Rows(0)("Mandant_Nr") Is DBNull.Value Then
                    Me.m_iMandant_Nr = SqlInt32.Null
                Else
                    Me.m_iMandant_Nr = New SqlInt32(CType(_resultTable.Rows(0)("Mandant_Nr"), Integer))
                End If

            End If
            ' The table is returned whether or not a row was found.
            Return _resultTable

        Catch ex As Exception
            '
            ' some error occured. Bubble it to caller and encapsulate Exception object
            '
            Throw New Exception("clsReportingSortOrderUser::SelectOne::Error occured.", ex)
        Finally
            '
            ' Close ONLY if its the last in a row (the end of any transaction)
            '
            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Close()
            End If
            _selectCommand.Dispose()
            ' The adapter is disposed together with the command. The returned DataTable does not
            ' depend on either and stays usable.
            _resultSet.Dispose()

        End Try

    End Function


    ' ************************************************************************************************
    '
    ' Summary:        Select
    '
    ' Parameters:     
    '
    ' Returns:        DataTable
    '
    ' Created:        12.12.2012 11:36:59
    ' 
    '
    ' Created by:     XML Code Allplan 
    ' 
    ' ************************************************************************************************
    Public Overrides Function SelectAll() As DataTable

        '
        ' constants
        '
        Const THIS_PROC As String = "clsReportingSortOrderUser::SelectAll"
        ' SelectAll takes no input parameters and leaves the members untouched. It returns all
        ' rows and updates only the error code.
        Dim _selectCommand As New SqlCommand
        Dim _resultTable As New DataTable("ReportingSortOrderUser")
        Dim _resultSet As New SqlDataAdapter(_selectCommand)

        _selectCommand.CommandText = "dbo.[pr_ReportingSortOrderUser_SelectAll]"
        _selectCommand.CommandType = CommandType.StoredProcedure
        ' Same connection handling as SelectOne.
        _selectCommand.Connection = Me.m_scoMainConnection

        Try


            '
            ' To be able to return values of interest to the user, we override the values 
            ' with the ones comming from the database
            '
            _selectCommand.Parameters.Add( _
                   New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))
            '
            ' Open ONLY if it is not already participating in a transaction
            '
            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Open()
            Else
                '
                ' Connection is already open. Check if We are participating in a transaction
                '
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    _selectCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' As in SelectOne, the error code can be read only because Fill has closed its reader.
            _resultSet.Fill(_resultTable)
            Me.m_iErrorCode = New SqlInt32(CInt(CType(_selectCommand.Parameters("@iErrorCode").Value, SqlInt32)))

            If Not (m_iErrorCode.Equals(New SqlInt32(0))) Then
                '
                ' The stored procedure reported an error
                ' -> raise an error
                '
                Throw New Exception("Stored Procedure 'pr_ReportingSortOrderUser_SelectAll' reported the ErrorCode: " + m_iErrorCode.ToString())
            Else
                ' Reached only with error code 0. An empty table is a valid result here.
                Return _resultTable
            End If

        Catch ex As Exception
            '
            ' some error occured. Bubble it to caller and encapsulate Exception object
            '
            Throw New Exception("clsReportingSortOrderUser::SelectAll::Error occured.", ex)
        Finally
            '
            ' Close ONLY if its the last in a row (the end of any transaction)
            '
            If m_bMainConnectionIsCreatedLocal = True Then
                ' A shared connection stays open, as in the other methods.
                m_scoMainConnection.Close()
            End If
            _selectCommand.Dispose()
            _resultSet.Dispose()

        End Try

    End Function


    ' ************************************************************************************************
    '
    ' Summary:        Property for : iID
    '
    ' Returns:        SqlInt32
    '
    ' Created by:     XML Code Allplan 
    '
    ' ************************************************************************************************
    Public Property iID() As SqlInt32
        Get
            Return m_iID
        End Get
        Set(ByVal Value As SqlInt32)
            ' ArgumentOutOfRangeException carries "iID" as its parameter name. The check runs only
            ' on assignment, so an instance whose iID was never set still sends NULL.
            If Value.IsNull() Then
                Throw (New System.ArgumentOutOfRangeException("iID", "iID can't be NULL"))
            Else
                m_iID = Value
            End If
        End Set
    End Property

    ' ************************************************************************************************
    '
    ' Summary:        Property for : iReportingSortOrderID
    '
    ' Returns:        SqlInt32
    '
    ' Created by:     XML Code Allplan 
    '
    ' ************************************************************************************************
    Public Property iReportingSortOrderID() As SqlInt32
        Get
            Return m_iReportingSortOrderID
        End Get
        Set(ByVal Value As SqlInt32)
            ' Null is accepted and is sent as NULL by Insert and Update. SelectOne also sets Null
            ' here when the column is NULL.
            m_iReportingSortOrderID = Value
        End Set
    End Property

    ' ************************************************************************************************
    '
    ' Summary:        Property for : iReportID
    '
    ' Returns:        SqlInt32
    '
    ' Created by:     XML Code Allplan 
    '
    ' ************************************************************************************************
    Public Property iReportID() As SqlInt32
        Get
            Return m_iReportID
        End Get
        Set(ByVal Value As SqlInt32)
            ' Same rule as iID. Null is refused on assignment, but a never-assigned value is still
            ' Null.
            If Value.IsNull() Then
                Throw (New System.ArgumentOutOfRangeException("iReportID", "iReportID can't be NULL"))
            Else
                m_iReportID = Value
            End If
        End Set
    End Property

    ' ************************************************************************************************
    '
    ' Summary:        Property for : sDisplayFieldName
    '
    ' Returns:        SqlString
    '
    ' Created by:     XML Code Allplan 
    '
    ' ************************************************************************************************
    Public Property sDisplayFieldName() As SqlString
        Get
            Return m_sDisplayFieldName
        End Get
        Set(ByVal Value As SqlString)
            ' Null is accepted and is sent as NULL. SelectOne sets Null here when the column is
            ' NULL.
            m_sDisplayFieldName = Value
        End Set
    End Property

    ' ************************************************************************************************
    '
    ' Summary:        Property for : sReportFieldName
    '
    ' Returns:        SqlString
    '
    ' Created by:     XML Code Allplan 
    '
    ' ************************************************************************************************
    Public Property sReportFieldName() As SqlString
        Get
            Return m_sReportFieldName
        End Get
        Set(ByVal Value As SqlString)
            m_sReportFieldName = Value
        End Set
    End Property

    ' ************************************************************************************************
    '
    ' Summary:        Property for : bAufsteigend
    '
    ' Returns:        SqlBoolean
    '
    ' Created by:     XML Code Allplan 
    '
    ' ************************************************************************************************
    Public Property bAufsteigend() As SqlBoolean
        Get
            Return m_bAufsteigend
        End Get
        Set(ByVal Value As SqlBoolean)
            ' Null is a third state besides True and False. Reading Value on a Null SqlBoolean
            ' throws SqlNullValueException, so callers must test IsNull first.
            m_bAufsteigend = Value
        End Set
    End Property

    ' ************************************************************************************************
    '
    ' Summary:        Property for : iMitarbeiternr
    '
    ' Returns:        SqlInt32
    '
    ' Created by:     XML Code Allplan 
    '
    ' ************************************************************************************************
    Public Property iMitarbeiternr() As SqlInt32
        Get
            Return m_iMitarbeiternr
        End Get
        Set(ByVal Value As SqlInt32)
            ' Same rule as iID and iReportID. Null is refused on assignment, but a never-assigned
            ' value is still Null.
            If Value.IsNull() Then
                Throw (New System.ArgumentOutOfRangeException("iMitarbeiternr", "iMitarbeiternr can't be NULL"))
            Else
                m_iMitarbeiternr = Value
            End If
        End Set
    End Property

    ' ************************************************************************************************
    '
    ' Summary:        Property for : iSortOrder
    '
    ' Returns:        SqlInt32
    '
    ' Created by:     XML Code Allplan 
    '
    ' ************************************************************************************************
    Public Property iSortOrder() As SqlInt32
        Get
            Return m_iSortOrder
        End Get
        Set(ByVal Value As SqlInt32)
            ' Null is accepted and is also what SelectOne sets when the SortOrder column is NULL,
            ' so callers sorting by it must handle IsNull.
            m_iSortOrder = Value
        End Set
    End Property

    ' ************************************************************************************************
    '
    ' Summary:        Property for : bAktiv
    '
    ' Returns:        SqlBoolean
    '
    ' Created by:     XML Code Allplan 
    '
    ' ************************************************************************************************
    Public Property bAktiv() As SqlBoolean
        Get
            Return m_bAktiv
        End Get
        Set(ByVal Value As SqlBoolean)
            ' Null is accepted, like bAufsteigend, and Value throws on it.
            m_bAktiv = Value
        End Set
    End Property

    ' ************************************************************************************************
    '
    ' Summary:        Property for : daErstellt_Am
    '
    ' Returns:        SqlDateTime
    '
    ' Created by:     XML Code Allplan 
    '
    ' ************************************************************************************************
    Public Property daErstellt_Am() As SqlDateTime
        Get
            Return m_daErstellt_Am
        End Get
        Set(ByVal Value As SqlDateTime)
            ' No check beyond the SqlDateTime range itself. Null is accepted and sent as NULL.
            m_daErstellt_Am = Value
        End Set
    End Property

    ' ************************************************************************************************
    '
    ' Summary:        Property for : daMutiert_Am
    '
    ' Returns:        SqlDateTime
    '
    ' Created by:     XML Code Allplan 
    '
    ' ************************************************************************************************
    Public Property daMutiert_Am() As SqlDateTime
        Get
            Return m_daMutiert_Am
        End Get
        Set(ByVal Value As SqlDateTime)
            ' Null is accepted. This value is sent unchanged by Insert and Update.
            m_daMutiert_Am = Value
        End Set
    End Property

    ' ************************************************************************************************
    '
    ' Summary:        Property for : iMutierer
    '
    ' Returns:        SqlInt32
    '
    ' Created by:     XML Code Allplan 
    '
    ' ************************************************************************************************
    Public Property iMutierer() As SqlInt32
        Get
            Return m_iMutierer
        End Get
        Set(ByVal Value As SqlInt32)
            ' Null is accepted and is sent as NULL.
            m_iMutierer = Value
        End Set
    End Property

    ' ************************************************************************************************
    '
    ' Summary:        Property for : bLoeschen
    '
    ' Returns:        SqlBoolean
    '
    ' Created by:     XML Code Allplan 
    '
    ' ************************************************************************************************
    Public Property bLoeschen() As SqlBoolean
        Get
            Return m_bLoeschen
        End Get
        Set(ByVal Value As SqlBoolean)
            ' Null is accepted, and reading Value on it throws.
            m_bLoeschen = Value
        End Set
    End Property

    ' ************************************************************************************************
    '
    ' Summary:        Property for : iMandant_Nr
    '
    ' Returns:        SqlInt32
    '
    ' Created by:     XML Code Allplan 
    '
    ' ************************************************************************************************
    Public Property iMandant_Nr() As SqlInt32
        Get
            Return m_iMandant_Nr
        End Get
        Set(ByVal Value As SqlInt32)
            ' Null is accepted and is sent as NULL by Insert and Update.
            m_iMandant_Nr = Value
        End Set
    End Property


End Class

End Namespace
