' Keeps one Tempdokumentcoldindexwert row in Sql-typed fields and moves it to and from SQL Server
' through stored procedures named dbo.pr_Tempdokumentcoldindexwert_*. Callers set the properties
' and then call Insert, Update, UpdateAllWcold_indexfeldnrLogic, Delete or one of the selects.
' Each method builds its parameters from the current fields and runs on the inherited main
' connection. It then reads the @iErrorCode output and throws unless it is zero. A locally created
' connection is opened per call and closed in Finally; a provided connection is reused, and the
' command joins the provider's pending transaction.
Option Explicit On 

Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Data.SqlClient


Namespace edokadb
Public Class clsTempdokumentcoldindexwert

    Inherits clsDBInteractionBase

#Region "Members"
    ''' <summary>
    ''' The fields use Sql* structures so that a database NULL stays apart from a real value, and
    ''' each is passed straight into a SqlParameter. A field never assigned is Null, so a new object
    ''' sends NULL for every column it does not set.
    ''' </summary>
    Private m_bAktiv As SqlBoolean
    Private m_daErstellt_am As SqlDateTime
    Private m_daMutiert_am As SqlDateTime
    Private m_iMutierer As SqlInt32
    Private m_iCold_indexfeldnr As SqlInt32
    ''' <summary>
    ''' Only UpdateAllWcold_indexfeldnrLogic sends this field, and no select fills it, so the caller
    ''' must set it through iCold_indexfeldnrOld before that call.
    ''' </summary>
    Private m_iCold_indexfeldnrOld As SqlInt32
    ''' <summary>
    ''' Key of the row. Update, Delete and SelectOne send it as input. Insert overwrites it with the
    ''' output of the procedure.
    ''' </summary>
    Private m_iColdindexwertnr As SqlInt32
    Private m_iMandantnr As SqlInt32
    Private m_sDokumentid As SqlString
    Private m_sWert As SqlString
#End Region

    ''' <summary>
    ''' Only the base constructor runs. The connection fields used below come from
    ''' clsDBInteractionBase and must be set up before any database method is called.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

#Region "Insert"

    ''' <summary>
    ''' Sends every data field and receives the new key. On success the key field holds the
    ''' procedure's output, so a following Update, Delete or SelectOne works on the row just
    ''' inserted.
    ''' </summary>
    Public Overrides Function Insert() As Boolean

        Dim scmCommand As New SqlCommand

        ' String.Format gets no placeholders here, so it returns the procedure name as written.
        scmCommand.CommandText = String.Format("dbo.[pr_Tempdokumentcoldindexwert_Insert]")
        scmCommand.CommandType = CommandType.StoredProcedure
        'Verbindung herstellen
        scmCommand.Connection = m_scoMainConnection

        Try

            ' Sizes match the columns: wert is VarChar(255), and dokumentid below is VarChar(22).
            ' Longer strings are checked or cut by SqlClient or the server, not here.
            scmCommand.Parameters.Add(New SqlParameter("@swert", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sWert))
            scmCommand.Parameters.Add(New SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMandantnr))
            scmCommand.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAktiv))
            ' Precision 23 and scale 3 describe the SQL DateTime type. The Proposed row version
            ' and empty source column only matter when an adapter maps the parameter, not for this
            ' direct call.
            scmCommand.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daErstellt_am))
            scmCommand.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daMutiert_am))
            scmCommand.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMutierer))
            scmCommand.Parameters.Add(New SqlParameter("@sdokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sDokumentid))
            scmCommand.Parameters.Add(New SqlParameter("@icold_indexfeldnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iCold_indexfeldnr))
            ' This parameter is declared Output, so the procedure supplies the key, and the value
            ' taken from m_iColdindexwertnr is not used as input.
            scmCommand.Parameters.Add(New SqlParameter("@icoldindexwertnr", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iColdindexwertnr))

            ' Every procedure in this class returns a status in @iErrorCode, which each method
            ' reads back after running the command.
            scmCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            ' A locally created connection is opened only for this call and closed again in
            ' Finally. A consumer's connection is expected to be open already and is neither
            ' opened nor closed here.
            If m_bMainConnectionIsCreatedLocal Then
                ' Connection must be opened.
                m_scoMainConnection.Open()
            Else ' Connection is provided by consumer, probably opend already.
                ' SqlClient refuses to run a command on a connection with an open transaction
                ' unless the command carries that transaction. This assignment lets the command
                ' take part in the consumer's unit of work.
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    scmCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' The procedure returns no result set. Only its output parameters are used.
            scmCommand.ExecuteNonQuery()

            ' Output values are readable only after the command has run, so this assignment must
            ' stay after ExecuteNonQuery.
            m_iColdindexwertnr = scmCommand.Parameters.Item("@icoldindexwertnr").Value

            m_iErrorCode = scmCommand.Parameters.Item("@iErrorCode").Value

            ' SqlInt32.Equals is true only when both sides are non-Null and equal. A Null code
            ' therefore throws just like a non-zero one; for example, code 5 gives a message
            ' ending in "ErrorCode: 5".
            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_Tempdokumentcoldindexwert_Insert' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If

            Return True
        Catch objError As Exception
            ' Every failure, including the error-code exception just above, is wrapped once more.
            ' Callers find the procedure's message or the SqlException in InnerException.
            Throw New Exception("clsTempdokumentcoldindexwert::Insert::Error occured.", objError)
        Finally
            ' Finally runs on success and on failure alike, so a local connection never stays
            ' open. A provided connection and its transaction are left to the consumer.
            If m_bMainConnectionIsCreatedLocal Then
                ' Local created connection must be closed.
                m_scoMainConnection.Close()
            End If

            scmCommand.Dispose()
        End Try

    End Function

#End Region

#Region "Update"

    ''' <summary>
    ''' Writes all data fields to the row named by m_iColdindexwertnr. The key must come from
    ''' Insert, SelectOne or the property, because it is sent as input and never read back.
    ''' </summary>
    Public Overrides Function Update() As Boolean

        Dim scmCommand As New SqlCommand

        scmCommand.CommandText = String.Format("dbo.[pr_Tempdokumentcoldindexwert_Update]")
        scmCommand.CommandType = CommandType.StoredProcedure
        'Verbindung herstellen
        scmCommand.Connection = m_scoMainConnection

        Try

            ' The key is the only parameter marked not nullable, and it is the one the procedure
            ' uses to find the row.
            scmCommand.Parameters.Add(New SqlParameter("@icoldindexwertnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iColdindexwertnr))
            scmCommand.Parameters.Add(New SqlParameter("@swert", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sWert))
            scmCommand.Parameters.Add(New SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMandantnr))
            scmCommand.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAktiv))
            scmCommand.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daErstellt_am))
            scmCommand.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daMutiert_am))
            scmCommand.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMutierer))
            scmCommand.Parameters.Add(New SqlParameter("@sdokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sDokumentid))
            scmCommand.Parameters.Add(New SqlParameter("@icold_indexfeldnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iCold_indexfeldnr))

            ' Unlike Insert, no key is read back, so after Update the fields still hold exactly
            ' what was sent.
            scmCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal Then
                ' Connection must be opened.
                m_scoMainConnection.Open()
            Else ' Connection is provided by consumer, probably opend already.
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    scmCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            scmCommand.ExecuteNonQuery()

            m_iErrorCode = scmCommand.Parameters.Item("@iErrorCode").Value

            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_Tempdokumentcoldindexwert_Update' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If

            Return True
        Catch objError As Exception
            Throw New Exception("clsTempdokumentcoldindexwert::Update::Error occured.", objError)
        Finally
            If m_bMainConnectionIsCreatedLocal Then
                ' Local created connection must be closed.
                m_scoMainConnection.Close()
            End If

            scmCommand.Dispose()
        End Try

    End Function
    ''' <summary>
    ''' Sends only the new index-field number and the previous one. The procedure alone decides
    ''' which rows change, and no row key from this object is involved. Both iCold_indexfeldnr and
    ''' iCold_indexfeldnrOld must be set before the call.
    ''' </summary>
    Public Function UpdateAllWcold_indexfeldnrLogic() As Boolean

        Dim scmCommand As New SqlCommand

        scmCommand.CommandText = String.Format("dbo.[pr_Tempdokumentcoldindexwert_UpdateAllWcold_indexfeldnrLogic]")
        scmCommand.CommandType = CommandType.StoredProcedure
        'Verbindung herstellen
        scmCommand.Connection = m_scoMainConnection

        Try

            scmCommand.Parameters.Add(New SqlParameter("@icold_indexfeldnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iCold_indexfeldnr))
            ' The old number is nullable, so a Null field is passed as a database NULL rather than
            ' raising an error here.
            scmCommand.Parameters.Add(New SqlParameter("@icold_indexfeldnrOld", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iCold_indexfeldnrOld))

            scmCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal Then
                ' Connection must be opened.
                m_scoMainConnection.Open()
            Else ' Connection is provided by consumer, probably opend already.
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    scmCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            scmCommand.ExecuteNonQuery()

            ' Success is judged only by the error code. How many rows changed is not reported to
            ' the caller.
            m_iErrorCode = scmCommand.Parameters.Item("@iErrorCode").Value

            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_Tempdokumentcoldindexwert_UpdateAllWcold_indexfeldnrLogic' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If

            Return True
        Catch objError As Exception
            Throw New Exception("clsTempdokumentcoldindexwert::UpdateAllWcold_indexfeldnrLogic::Error occured.", objError)
        Finally
            If m_bMainConnectionIsCreatedLocal Then
                ' Local created connection must be closed.
                m_scoMainConnection.Close()
            End If

            scmCommand.Dispose()
        End Try

    End Function

#End Region

#Region "Delete"

    ''' <summary>
    ''' Sends only the key, so the other fields play no part. After deletion they still hold their
    ''' previous values in this object.
    ''' </summary>
    Public Overrides Function Delete() As Boolean

        Dim scmCommand As New SqlCommand

        scmCommand.CommandText = String.Format("dbo.[pr_Tempdokumentcoldindexwert_Delete]")
        scmCommand.CommandType = CommandType.StoredProcedure
        'Verbindung herstellen
        scmCommand.Connection = m_scoMainConnection

        Try

            scmCommand.Parameters.Add(New SqlParameter("@icoldindexwertnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iColdindexwertnr))

            scmCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal Then
                ' Connection must be opened.
                m_scoMainConnection.Open()
            Else ' Connection is provided by consumer, probably opend already.
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    scmCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' ExecuteNonQuery's row count is ignored. A key that matches no row fails only if the
            ' procedure reports a non-zero code.
            scmCommand.ExecuteNonQuery()

            m_iErrorCode = scmCommand.Parameters.Item("@iErrorCode").Value

            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_Tempdokumentcoldindexwert_Delete' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If

            Return True
        Catch objError As Exception
            Throw New Exception("clsTempdokumentcoldindexwert::Delete::Error occured.", objError)
        Finally
            If m_bMainConnectionIsCreatedLocal Then
                ' Local created connection must be closed.
                m_scoMainConnection.Close()
            End If

            scmCommand.Dispose()
        End Try

    End Function

#End Region

#Region "Select"

    ''' <summary>
    ''' Loads the row named by m_iColdindexwertnr into a new DataTable and copies its first row into
    ''' the fields. Callers can use either the returned table or the properties afterwards.
    ''' </summary>
    Public Overrides Function SelectOne() As DataTable

        Dim scmCommand As New SqlCommand
        Dim dstTempdokumentcoldindexwert As New DataTable("Tempdokumentcoldindexwert")
        ' The adapter wraps the same command object, so the parameters, connection and transaction
        ' set later are all in force when Fill runs.
        Dim sdaTempdokumentcoldindexwert As New SqlDataAdapter(scmCommand)

        scmCommand.CommandText = String.Format("dbo.[pr_Tempdokumentcoldindexwert_SelectOne]")
        scmCommand.CommandType = CommandType.StoredProcedure
        'Verbindung herstellen
        scmCommand.Connection = m_scoMainConnection

        Try

            scmCommand.Parameters.Add(New SqlParameter("@icoldindexwertnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iColdindexwertnr))

            scmCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal Then
                ' Connection must be opened.
                m_scoMainConnection.Open()
            Else ' Connection is provided by consumer, probably opend already.
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    scmCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' Fill reads the whole result set, and only after that can @iErrorCode be read on the
            ' next line.
            sdaTempdokumentcoldindexwert.Fill(dstTempdokumentcoldindexwert)

            m_iErrorCode = scmCommand.Parameters.Item("@iErrorCode").Value

            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_Tempdokumentcoldindexwert_SelectOne' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If

            ' With zero rows, no field is touched and an empty table is returned. Callers must
            ' check Rows.Count rather than trust the properties.
            If dstTempdokumentcoldindexwert.Rows.Count > 0 Then

                ' The key is converted without a DBNull check, unlike every column below.
                m_iColdindexwertnr = CInt(dstTempdokumentcoldindexwert.Rows(0).Item("coldindexwertnr"))

                ' Each nullable column follows the same rule: DBNull becomes the Null of the Sql
                ' type, and any other value is converted and assigned implicitly. A NULL read here
                ' is then sent back as NULL by a later Update.
                If dstTempdokumentcoldindexwert.Rows(0).Item("wert") Is System.DBNull.Value Then
                    m_sWert = SqlString.Null
                Else
                    m_sWert = CStr(dstTempdokumentcoldindexwert.Rows(0).Item("wert"))
                End If

                If dstTempdokumentcoldindexwert.Rows(0).Item("mandantnr") Is System.DBNull.Value Then
                    m_iMandantnr = SqlInt32.Null
                Else
                    m_iMandantnr = CInt(dstTempdokumentcoldindexwert.Rows(0).Item("mandantnr"))
                End If

                If dstTempdokumentcoldindexwert.Rows(0).Item("aktiv") Is System.DBNull.Value Then
                    m_bAktiv = SqlBoolean.Null
                Else
                    m_bAktiv = CBool(dstTempdokumentcoldindexwert.Rows(0).Item("aktiv"))
                End If

                If dstTempdokumentcoldindexwert.Rows(0).Item("erstellt_am") Is System.DBNull.Value Then
                    m_daErstellt_am = SqlDateTime.Null
                Else
                    m_daErstellt_am = CDate(dstTempdokumentcoldindexwert.Rows(0).Item("erstellt_am"))
                End If

                If dstTempdokumentcoldindexwert.Rows(0).Item("mutiert_am") Is System.DBNull.Value Then
                    m_daMutiert_am = SqlDateTime.Null
                Else
                    m_daMutiert_am = CDate(dstTempdokumentcoldindexwert.Rows(0).Item("mutiert_am"))
                End If

                If dstTempdokumentcoldindexwert.Rows(0).Item("mutierer") Is System.DBNull.Value Then
                    m_iMutierer = SqlInt32.Null
                Else
                    m_iMutierer = CInt(dstTempdokumentcoldindexwert.Rows(0).Item("mutierer"))
                End If

                If dstTempdokumentcoldindexwert.Rows(0).Item("dokumentid") Is System.DBNull.Value Then
                    m_sDokumentid = SqlString.Null
                Else
                    m_sDokumentid = CStr(dstTempdokumentcoldindexwert.Rows(0).Item("dokumentid"))
                End If

                ' This is the last column copied. m_iCold_indexfeldnrOld is not in the result and
                ' keeps whatever it held before.
                If dstTempdokumentcoldindexwert.Rows(0).Item("cold_indexfeldnr") Is System.DBNull.Value Then
                    m_iCold_indexfeldnr = SqlInt32.Null
                Else
                    m_iCold_indexfeldnr = CInt(dstTempdokumentcoldindexwert.Rows(0).Item("cold_indexfeldnr"))
                End If

            End If

            ' The table is returned even though its first row was already copied, so callers can
            ' read columns the fields do not cover.
            Return dstTempdokumentcoldindexwert
        Catch objError As Exception
            Throw New Exception("clsTempdokumentcoldindexwert::SelectOne::Error occured.", objError)
        Finally

            If m_bMainConnectionIsCreatedLocal Then
                ' Local created connection must be closed.
                m_scoMainConnection.Close()
            End If

            ' The command and adapter are disposed on every path. The DataTable is not disposed
            ' here, since the caller keeps it.
            scmCommand.Dispose()
            sdaTempdokumentcoldindexwert.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Returns every row the procedure yields without sending any input or changing any field. This
    ''' makes it safe to call on an object whose properties are in use.
    ''' </summary>
    Public Overrides Function SelectAll() As DataTable

        Dim scmCommand As New SqlCommand
        Dim dstTempdokumentcoldindexwert As New DataTable("Tempdokumentcoldindexwert")
        Dim sdaTempdokumentcoldindexwert As New SqlDataAdapter(scmCommand)

        scmCommand.CommandText = String.Format("dbo.[pr_Tempdokumentcoldindexwert_SelectAll]")
        scmCommand.CommandType = CommandType.StoredProcedure
        'Verbindung herstellen
        scmCommand.Connection = m_scoMainConnection

        Try

            scmCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal Then
                ' Connection must be opened.
                m_scoMainConnection.Open()
            Else ' Connection is provided by consumer, probably opend already.
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    scmCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' An empty result gives an empty table, not an exception. Only a non-zero or Null
            ' error code fails.
            sdaTempdokumentcoldindexwert.Fill(dstTempdokumentcoldindexwert)

            m_iErrorCode = scmCommand.Parameters.Item("@iErrorCode").Value

            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_Tempdokumentcoldindexwert_SelectAll' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If

            Return dstTempdokumentcoldindexwert
        Catch objError As Exception
            Throw New Exception("clsTempdokumentcoldindexwert::SelectAll::Error occured.", objError)
        Finally

            If m_bMainConnectionIsCreatedLocal Then
                ' Local created connection must be closed.
                m_scoMainConnection.Close()
            End If

            scmCommand.Dispose()
            sdaTempdokumentcoldindexwert.Dispose()
        End Try

    End Function
    ''' <summary>
    ''' Returns the rows the procedure selects for the current iCold_indexfeldnr. The fields are
    ''' left unchanged, so the object can go on to loop over the result.
    ''' </summary>
    Public Function SelectAllWcold_indexfeldnrLogic() As DataTable

        Dim scmCommand As New SqlCommand
        Dim dstTempdokumentcoldindexwert As New DataTable("Tempdokumentcoldindexwert")
        Dim sdaTempdokumentcoldindexwert As New SqlDataAdapter(scmCommand)

        scmCommand.CommandText = String.Format("dbo.[pr_Tempdokumentcoldindexwert_SelectAllWcold_indexfeldnrLogic]")
        scmCommand.CommandType = CommandType.StoredProcedure
        'Verbindung herstellen
        scmCommand.Connection = m_scoMainConnection

        Try

            ' This parameter is nullable, so a Null iCold_indexfeldnr is sent as NULL. What the
            ' procedure returns for NULL is decided on the server.
            scmCommand.Parameters.Add(New SqlParameter("@icold_indexfeldnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iCold_indexfeldnr))
            scmCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal Then
                ' Connection must be opened.
                m_scoMainConnection.Open()
            Else ' Connection is provided by consumer, probably opend already.
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    scmCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            sdaTempdokumentcoldindexwert.Fill(dstTempdokumentcoldindexwert)

            m_iErrorCode = scmCommand.Parameters.Item("@iErrorCode").Value

            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_Tempdokumentcoldindexwert_SelectAllWcold_indexfeldnrLogic' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If

            Return dstTempdokumentcoldindexwert
        Catch objError As Exception
            Throw New Exception("clsTempdokumentcoldindexwert::SelectAllWcold_indexfeldnrLogic::Error occured.", objError)
        Finally

            If m_bMainConnectionIsCreatedLocal Then
                ' Local created connection must be closed.
                m_scoMainConnection.Close()
            End If

            scmCommand.Dispose()
            sdaTempdokumentcoldindexwert.Dispose()
        End Try

    End Function
#End Region

#Region "Properties"
    ''' <summary>
    ''' Only the key property refuses Null, with ArgumentOutOfRangeException. Insert and SelectOne
    ''' still assign the field directly, bypassing this check.
    ''' </summary>
    Public Property iColdindexwertnr() As SqlInt32
        Get
            Return m_iColdindexwertnr
        End Get
        Set(ByVal Value As SqlInt32)
            ' An SqlInt32 holding zero passes this check. Only the Null state is rejected.
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("iColdindexwertnr", "iColdindexwertnr can't be NULL")
            End If
            m_iColdindexwertnr = Value
        End Set
    End Property
    ''' <summary>
    ''' The other setters accept Null without checks. A Null value reaches the procedures as a
    ''' database NULL on the next Insert or Update.
    ''' </summary>
    Public Property sWert() As SqlString
        Get
            Return m_sWert
        End Get
        Set(ByVal Value As SqlString)
            m_sWert = Value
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
    Public Property sDokumentid() As SqlString
        Get
            Return m_sDokumentid
        End Get
        Set(ByVal Value As SqlString)
            m_sDokumentid = Value
        End Set
    End Property
    ''' <summary>
    ''' This value is sent by Insert, Update, UpdateAllWcold_indexfeldnrLogic and
    ''' SelectAllWcold_indexfeldnrLogic, and SelectOne overwrites it from the loaded row.
    ''' </summary>
    Public Property iCold_indexfeldnr() As SqlInt32
        Get
            Return m_iCold_indexfeldnr
        End Get
        Set(ByVal Value As SqlInt32)
            m_iCold_indexfeldnr = Value
        End Set
    End Property
    ''' <summary>
    ''' Its only reader is UpdateAllWcold_indexfeldnrLogic. Setting it has no effect on Insert,
    ''' Update, Delete or any select.
    ''' </summary>
    Public Property iCold_indexfeldnrOld() As SqlInt32
        Get
            Return m_iCold_indexfeldnrOld
        End Get
        Set(ByVal Value As SqlInt32)
            m_iCold_indexfeldnrOld = Value
        End Set
    End Property
#End Region

End Class
End Namespace
