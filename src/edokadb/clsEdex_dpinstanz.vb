' Maps one row of the edex_dpinstanz table to typed fields and moves it to and from SQL Server
' only through stored procedures named dbo.[edex_pr_edex_dpinstanz_...]. Callers set the
' properties and then call Insert, Update or Delete, which send the fields as parameters.
' SelectOne and SelectByDPNr run a query and copy the first returned row back into the same
' fields, while SelectAll only returns a table. Every database method follows one pattern: open
' the inherited connection if this object created it, otherwise join the provider's pending
' transaction, then execute, read the @iErrorCode output and treat any non-zero code as failure.
' An owned connection is closed in Finally.
Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Namespace edokadb

    ''' <summary>
    ''' Each instance holds one record. The fields start as the Null value of their SqlTypes
    ''' structure, so a column that is never set or loaded is sent as database NULL. The connection,
    ''' its provider and m_iErrorCode come from clsDBInteractionBase.
    ''' </summary>
    Public Class clsEdex_dpinstanz

        Inherits clsDBInteractionBase

#Region "Column Properties"

#Region "nreintrag"
        ''' <summary>
        ''' This is the key of the record. Insert fills it from the procedure's output, and Update,
        ''' Delete and SelectOne each send it alone to identify the row.
        ''' </summary>
        Private m_iNreintrag As SqlInt32
        Public Property iNreintrag() As SqlInt32
            Get
                Return m_iNreintrag
            End Get
            Set(ByVal Value As SqlInt32)
                ' Only this setter rejects Null, throwing ArgumentOutOfRangeException. The methods
                ' below assign m_iNreintrag directly and so bypass this check.
                If Value.IsNull Then
                    Throw (New System.ArgumentOutOfRangeException("iNreintrag", "iNreintrag can't be NULL"))
                Else
                    m_iNreintrag = Value
                End If
            End Set
        End Property
#End Region

#Region "iMitarbeiternr"
        Private m_iMitarbeiternr As SqlInt32
        Public Property iMitarbeiternr() As SqlInt32
            Get
                Return m_iMitarbeiternr
            End Get
            Set(ByVal Value As SqlInt32)
                ' Neither this setter nor the other plain ones validate, so SqlInt32.Null is
                ' accepted and later sent as a database NULL.
                m_iMitarbeiternr = Value
            End Set
        End Property
#End Region

#Region "sDokumentpaketnummern"
        Private m_sDokumentpaketnummern As SqlString
        Public Property sDokumentpaketnummern() As SqlString
            Get
                Return m_sDokumentpaketnummern
            End Get
            Set(ByVal Value As SqlString)
                ' String length is not checked here. Insert and Update declare the parameter as
                ' VarChar of size 255, and SqlClient truncates longer input values to that size,
                ' so a 300-character value is stored as its first 255 characters.
                m_sDokumentpaketnummern = Value
            End Set
        End Property
#End Region

#Region "sHacken"
        Private m_sHacken As SqlString
        Public Property sHacken() As SqlString
            Get
                Return m_sHacken
            End Get
            Set(ByVal Value As SqlString)
                m_sHacken = Value
            End Set
        End Property
#End Region

#Region "iNrpar00"
        Private m_iNrpar00 As SqlInt32
        Public Property iNrpar00() As SqlInt32
            Get
                Return m_iNrpar00
            End Get
            Set(ByVal Value As SqlInt32)
                m_iNrpar00 = Value
            End Set
        End Property
#End Region

#Region "daErstellt_am"
        Private m_daErstellt_am As SqlDateTime
        Public Property daErstellt_am() As SqlDateTime
            Get
                Return m_daErstellt_am
            End Get
            Set(ByVal Value As SqlDateTime)
                ' Takes a SqlDateTime, whose range is narrower than DateTime's. Insert and Update
                ' declare it as DateTime with precision 23 and scale 3.
                m_daErstellt_am = Value
            End Set
        End Property
#End Region

#Region "iDokumentpaketnr"
        Private m_iDokumentpaketnr As SqlInt32
        Public Property iDokumentpaketnr() As SqlInt32
            Get
                Return m_iDokumentpaketnr
            End Get
            Set(ByVal Value As SqlInt32)
                m_iDokumentpaketnr = Value
            End Set
        End Property
#End Region

#Region "bIndividuellesDP"
        Private m_bIndividuellesDP As SqlBoolean
        Public Property bIndividuellesDP() As SqlBoolean
            Get
                Return m_bIndividuellesDP
            End Get
            Set(ByVal Value As SqlBoolean)
                ' SqlBoolean has three states: True, False and Null. All three are sent as a Bit
                ' parameter, with Null sent as NULL.
                m_bIndividuellesDP = Value
            End Set
        End Property
#End Region

#Region "iProfilnr"
        Private m_iProfilnr As SqlInt32
        Public Property iProfilnr() As SqlInt32
            Get
                Return m_iProfilnr
            End Get
            Set(ByVal Value As SqlInt32)
                m_iProfilnr = Value
            End Set
        End Property
#End Region

#End Region

#Region "Constructor / Destructor"
        Public Sub New()
            ' Only delegates to the base constructor. The connection fields used by every method
            ' below are set up there, not here.
            MyBase.New()
        End Sub
#End Region

#Region "DBInteractionBase Functions"

#Region "Add"
        Public Overrides Function Insert() As Boolean
            ' Adds a new record and returns True, or throws; it never returns False.
            Dim scmCommand As New SqlCommand

            scmCommand.CommandText = "dbo.[edex_pr_edex_dpinstanz_Insert]"
            scmCommand.CommandType = CommandType.StoredProcedure
            scmCommand.Connection = m_scoMainConnection

            Try
                ' The constructor arguments are name, type, size, direction, nullability flag,
                ' precision, scale, source column, row version and value. Source column and row
                ' version only matter when a data adapter updates from a DataRow, so they have no
                ' effect on this direct execution.
                scmCommand.Parameters.Add(New SqlParameter("@imitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", System.Data.DataRowVersion.Proposed, m_iMitarbeiternr))
                scmCommand.Parameters.Add(New SqlParameter("@sdokumentpaketnummern", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 0, 0, "", System.Data.DataRowVersion.Proposed, m_sDokumentpaketnummern))
                scmCommand.Parameters.Add(New SqlParameter("@shacken", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 0, 0, "", System.Data.DataRowVersion.Proposed, m_sHacken))
                scmCommand.Parameters.Add(New SqlParameter("@inrpar00", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", System.Data.DataRowVersion.Proposed, m_iNrpar00))
                scmCommand.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", System.Data.DataRowVersion.Proposed, m_daErstellt_am))
                scmCommand.Parameters.Add(New SqlParameter("@iDokumentpaketnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", System.Data.DataRowVersion.Proposed, m_iDokumentpaketnr))
                scmCommand.Parameters.Add(New SqlParameter("@bIndividuellesDP", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", System.Data.DataRowVersion.Proposed, m_bIndividuellesDP))
                scmCommand.Parameters.Add(New SqlParameter("@iProfilnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", System.Data.DataRowVersion.Proposed, m_iProfilnr))
                ' @inreintrag is an output parameter. The current m_iNreintrag is passed only as
                ' its initial value, the procedure supplies the new key, and the key is copied
                ' back after execution.
                scmCommand.Parameters.Add(New SqlParameter("@inreintrag", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", System.Data.DataRowVersion.Proposed, m_iNreintrag))
                ' The procedure writes @iErrorCode. Every method reads it back after execution and
                ' treats anything but 0 as failure.
                scmCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", System.Data.DataRowVersion.Proposed, m_iErrorCode))

                ' If this object created the connection, it opens it here and closes it in
                ' Finally. If a provider owns the connection, it is not opened here, and the
                ' command joins the provider's transaction only when one is pending, so the insert
                ' commits or rolls back with it.
                If m_bMainConnectionIsCreatedLocal = True Then
                    m_scoMainConnection.Open()
                Else
                    If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                        scmCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                scmCommand.ExecuteNonQuery()

                'Put Output-Parameters to the Properties
                m_iNreintrag = New SqlInt32(CType(scmCommand.Parameters("@inreintrag").Value, SqlInt32))
                ' The new key was copied on the line above, before the error check, so after a
                ' failing call m_iNreintrag may already hold whatever the procedure returned.
                m_iErrorCode = New SqlInt32(CType(scmCommand.Parameters("@iErrorCode").Value, SqlInt32))

                'check for SQL - Errors
                If m_iErrorCode.Equals(New SqlInt32(0)) = False Then
                    ' The Catch below catches and wraps this throw, so callers see the
                    ' Insert::Error occured exception with this message as InnerException. For
                    ' example, a returned code of 5 gives an inner message ending in ErrorCode: 5.
                    Throw New System.Exception("Stored Procedure 'edex_pr_edex_dpinstanz_Insert' reported the ErrorCode: " & m_iErrorCode.ToString())
                End If

                Return True
            Catch ex As System.Exception
                ' Any failure, whether from parameter setup, opening, execution or the error-code
                ' check, is rethrown with the original exception as InnerException.
                Throw (New System.Exception("clsEdex_dpinstanz::Insert::Error occured.", ex))
            Finally
                ' Only a locally created connection is closed, so a provider-owned connection
                ' stays open for later calls in the same transaction. The command is disposed in
                ' every case.
                If m_bMainConnectionIsCreatedLocal = True Then
                    m_scoMainConnection.Close()
                End If
                scmCommand.Dispose()
            End Try
        End Function
#End Region

#Region "Update"
        Public Overrides Function Update() As Boolean
            ' Writes all fields back to the record identified by m_iNreintrag. Like Insert, it
            ' returns True or throws.
            Dim scmCommand As New SqlCommand

            scmCommand.CommandText = "dbo.[edex_pr_edex_dpinstanz_Update]"
            scmCommand.CommandType = CommandType.StoredProcedure
            scmCommand.Connection = m_scoMainConnection

            Try
                ' Here the key is an input, not an output. Its isNullable argument is False, but
                ' that flag is metadata and does not stop a Null key from being sent, as happens
                ' when the instance was neither loaded nor inserted.
                scmCommand.Parameters.Add(New SqlParameter("@inreintrag", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", System.Data.DataRowVersion.Proposed, m_iNreintrag))
                scmCommand.Parameters.Add(New SqlParameter("@imitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", System.Data.DataRowVersion.Proposed, m_iMitarbeiternr))
                scmCommand.Parameters.Add(New SqlParameter("@sdokumentpaketnummern", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 0, 0, "", System.Data.DataRowVersion.Proposed, m_sDokumentpaketnummern))
                scmCommand.Parameters.Add(New SqlParameter("@shacken", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 0, 0, "", System.Data.DataRowVersion.Proposed, m_sHacken))
                scmCommand.Parameters.Add(New SqlParameter("@inrpar00", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", System.Data.DataRowVersion.Proposed, m_iNrpar00))
                scmCommand.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", System.Data.DataRowVersion.Proposed, m_daErstellt_am))
                scmCommand.Parameters.Add(New SqlParameter("@iDokumentpaketnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", System.Data.DataRowVersion.Proposed, m_iDokumentpaketnr))
                scmCommand.Parameters.Add(New SqlParameter("@bIndividuellesDP", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", System.Data.DataRowVersion.Proposed, m_bIndividuellesDP))
                scmCommand.Parameters.Add(New SqlParameter("@iProfilnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", System.Data.DataRowVersion.Proposed, m_iProfilnr))
                scmCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", System.Data.DataRowVersion.Proposed, m_iErrorCode))

                ' Connection handling matches Insert: open and later close an owned connection,
                ' otherwise enlist in the provider's pending transaction.
                If m_bMainConnectionIsCreatedLocal = True Then
                    m_scoMainConnection.Open()
                Else
                    If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                        scmCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                scmCommand.ExecuteNonQuery()

                'Put Output-Parameters to the Properties
                m_iErrorCode = New SqlInt32(CType(scmCommand.Parameters("@iErrorCode").Value, SqlInt32))

                'check for SQL - Errors
                If m_iErrorCode.Equals(New SqlInt32(0)) = False Then
                    ' The Catch below wraps this exception, as it does in the other methods.
                    Throw New System.Exception("Stored Procedure 'edex_pr_edex_dpinstanz_Update' reported the ErrorCode: " & m_iErrorCode.ToString())
                End If

                Return True
            Catch ex As System.Exception
                Throw (New System.Exception("clsEdex_dpinstanz::Update::Error occured.", ex))
            Finally
                If m_bMainConnectionIsCreatedLocal = True Then
                    m_scoMainConnection.Close()
                End If
                scmCommand.Dispose()
            End Try
        End Function
#End Region

#Region "Delete"
        Public Overrides Function Delete() As Boolean
            ' Removes the record with key m_iNreintrag. The other fields are not sent and stay
            ' unchanged in this object after deletion.
            Dim scmCommand As New SqlCommand

            scmCommand.CommandText = "dbo.[edex_pr_edex_dpinstanz_Delete]"
            scmCommand.CommandType = CommandType.StoredProcedure
            scmCommand.Connection = m_scoMainConnection

            Try
                scmCommand.Parameters.Add(New SqlParameter("@inreintrag", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", System.Data.DataRowVersion.Proposed, m_iNreintrag))
                scmCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", System.Data.DataRowVersion.Proposed, m_iErrorCode))

                If m_bMainConnectionIsCreatedLocal = True Then
                    m_scoMainConnection.Open()
                Else
                    If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                        scmCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                ' The row count from ExecuteNonQuery is ignored and success depends only on
                ' @iErrorCode, so deleting a key that matches no row succeeds unless the procedure
                ' reports a code.
                scmCommand.ExecuteNonQuery()

                'Put Output-Parameters to the Properties
                m_iErrorCode = New SqlInt32(CType(scmCommand.Parameters("@iErrorCode").Value, SqlInt32))

                'check for SQL - Errors
                If m_iErrorCode.Equals(New SqlInt32(0)) = False Then
                    Throw New System.Exception("Stored Procedure 'edex_pr_edex_dpinstanz_Delete' reported the ErrorCode: " & m_iErrorCode.ToString())
                End If

                Return True
            Catch ex As System.Exception
                Throw (New System.Exception("clsEdex_dpinstanz::Delete::Error occured.", ex))
            Finally
                If m_bMainConnectionIsCreatedLocal = True Then
                    m_scoMainConnection.Close()
                End If
                scmCommand.Dispose()
            End Try
        End Function

#End Region

#Region "SelectOneByDP"

        Public Function SelectByDPNr(ByVal DPNr As Integer) As DataTable
            Dim scmCommand As New SqlCommand

            scmCommand.CommandText = "dbo.[edex_pr_edex_dpinstanz_SelectByDPNr]"
            scmCommand.CommandType = CommandType.StoredProcedure

            Dim dtbResult As New DataTable("edex_dpinstanz")
            ' The adapter wraps this command, so Fill below executes it. The connection is
            ' assigned to the command afterwards, which still applies because the adapter uses
            ' this same command object.
            Dim sdaAdapter As New SqlDataAdapter(scmCommand)

            scmCommand.Connection = m_scoMainConnection

            Try
                scmCommand.Parameters.Add(New SqlParameter("@DPNR", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", System.Data.DataRowVersion.Proposed, DPNr))
                scmCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", System.Data.DataRowVersion.Proposed, m_iErrorCode))

                If m_bMainConnectionIsCreatedLocal = True Then
                    m_scoMainConnection.Open()
                Else
                    If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                        scmCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                ' When the connection is owned locally it is already open here, so Fill leaves it
                ' open for Finally to close. The output parameter is read only after Fill, because
                ' SqlClient sets output values once the result reader is closed.
                sdaAdapter.Fill(dtbResult)

                'Put Output-Parameters to the Properties
                m_iErrorCode = New SqlInt32(CType(scmCommand.Parameters("@iErrorCode").Value, SqlInt32))

                'check for SQL - Errors
                If m_iErrorCode.Equals(New SqlInt32(0)) = False Then
                    Throw New System.Exception("Stored Procedure 'edex_pr_edex_dpinstanz_SelectOne' reported the ErrorCode: " & m_iErrorCode.ToString())
                End If

                ' With zero rows, the fields keep the values they held before the call, so a miss
                ' can be detected only from the returned table's row count.
                If dtbResult.Rows.Count > 0 Then
                    ' nreintrag is converted without a DBNull test, matching the property that
                    ' forbids a Null key. Every other column maps DBNull to the matching Null
                    ' value.
                    m_iNreintrag = CInt(dtbResult.Rows(0)("nreintrag"))
                    If dtbResult.Rows(0)("mitarbeiternr") Is DBNull.Value Then
                        m_iMitarbeiternr = SqlInt32.Null
                    Else
                        m_iMitarbeiternr = CInt(dtbResult.Rows(0)("mitarbeiternr"))
                    End If
                    If dtbResult.Rows(0)("dokumentpaketnummern") Is DBNull.Value Then
                        m_sDokumentpaketnummern = SqlString.Null
                    Else
                        m_sDokumentpaketnummern = CStr(dtbResult.Rows(0)("dokumentpaketnummern"))
                    End If
                    If dtbResult.Rows(0)("hacken") Is DBNull.Value Then
                        m_sHacken = SqlString.Null
                    Else
                        m_sHacken = CStr(dtbResult.Rows(0)("hacken"))
                    End If
                    If dtbResult.Rows(0)("nrpar00") Is DBNull.Value Then
                        m_iNrpar00 = SqlInt32.Null
                    Else
                        m_iNrpar00 = CInt(dtbResult.Rows(0)("nrpar00"))
                    End If
                    If dtbResult.Rows(0)("erstellt_am") Is DBNull.Value Then
                        m_daErstellt_am = SqlDateTime.Null
                    Else
                        ' CDate gives a DateTime, which widens to SqlDateTime implicitly. Values
                        ' read from a SQL Server datetime column fall inside the SqlDateTime
                        ' range.
                        m_daErstellt_am = CDate(dtbResult.Rows(0)("erstellt_am"))
                    End If
                    If dtbResult.Rows(0)("Dokumentpaketnr") Is DBNull.Value Then
                        m_iDokumentpaketnr = SqlInt32.Null
                    Else
                        m_iDokumentpaketnr = CInt(dtbResult.Rows(0)("Dokumentpaketnr"))
                    End If
                    If dtbResult.Rows(0)("IndividuellesDP") Is DBNull.Value Then
                        m_bIndividuellesDP = SqlBoolean.Null
                    Else
                        m_bIndividuellesDP = CBool(dtbResult.Rows(0)("IndividuellesDP"))
                    End If
                    If dtbResult.Rows(0)("Profilnr") Is DBNull.Value Then
                        m_iProfilnr = SqlInt32.Null
                    Else
                        m_iProfilnr = CInt(dtbResult.Rows(0)("Profilnr"))
                    End If
                End If

                ' The caller receives the whole filled table, even though its first row has
                ' already been copied into the fields.
                Return dtbResult

            Catch ex As System.Exception
                Throw (New System.Exception("clsEdex_dpinstanz::SelectOne::Error occured.", ex))
            Finally
                If m_bMainConnectionIsCreatedLocal = True Then
                    m_scoMainConnection.Close()
                End If
                scmCommand.Dispose()
                ' The adapter is disposed along with the command, so the returned DataTable is the
                ' only object that outlives the call.
                sdaAdapter.Dispose()
            End Try
        End Function

#End Region

#Region "SelectOne"

        ''' <summary>
        ''' Reloads this object from the record whose key is m_iNreintrag. The key must be set
        ''' before calling, for example by Insert or through the iNreintrag property.
        ''' </summary>
        Public Overrides Function SelectOne() As DataTable
            Dim scmCommand As New SqlCommand

            scmCommand.CommandText = "dbo.[edex_pr_edex_dpinstanz_SelectOne]"
            scmCommand.CommandType = CommandType.StoredProcedure

            Dim dtbResult As New DataTable("edex_dpinstanz")
            Dim sdaAdapter As New SqlDataAdapter(scmCommand)

            scmCommand.Connection = m_scoMainConnection

            Try
                ' Only the key is sent. Its value is the current field, which the row copy below
                ' then overwrites with the stored key.
                scmCommand.Parameters.Add(New SqlParameter("@inreintrag", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", System.Data.DataRowVersion.Proposed, m_iNreintrag))
                scmCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", System.Data.DataRowVersion.Proposed, m_iErrorCode))

                If m_bMainConnectionIsCreatedLocal = True Then
                    m_scoMainConnection.Open()
                Else
                    If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                        scmCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                ' Fill runs the procedure, and @iErrorCode holds the procedure's code only after
                ' Fill completes.
                sdaAdapter.Fill(dtbResult)

                'Put Output-Parameters to the Properties
                m_iErrorCode = New SqlInt32(CType(scmCommand.Parameters("@iErrorCode").Value, SqlInt32))

                'check for SQL - Errors
                If m_iErrorCode.Equals(New SqlInt32(0)) = False Then
                    Throw New System.Exception("Stored Procedure 'edex_pr_edex_dpinstanz_SelectOne' reported the ErrorCode: " & m_iErrorCode.ToString())
                End If

                ' Uses the same row-to-field mapping as SelectByDPNr. A key with no match leaves
                ' every field unchanged and returns an empty table.
                If dtbResult.Rows.Count > 0 Then
                    m_iNreintrag = CInt(dtbResult.Rows(0)("nreintrag"))
                    If dtbResult.Rows(0)("mitarbeiternr") Is DBNull.Value Then
                        m_iMitarbeiternr = SqlInt32.Null
                    Else
                        m_iMitarbeiternr = CInt(dtbResult.Rows(0)("mitarbeiternr"))
                    End If
                    If dtbResult.Rows(0)("dokumentpaketnummern") Is DBNull.Value Then
                        m_sDokumentpaketnummern = SqlString.Null
                    Else
                        m_sDokumentpaketnummern = CStr(dtbResult.Rows(0)("dokumentpaketnummern"))
                    End If
                    If dtbResult.Rows(0)("hacken") Is DBNull.Value Then
                        m_sHacken = SqlString.Null
                    Else
                        m_sHacken = CStr(dtbResult.Rows(0)("hacken"))
                    End If
                    If dtbResult.Rows(0)("nrpar00") Is DBNull.Value Then
                        m_iNrpar00 = SqlInt32.Null
                    Else
                        m_iNrpar00 = CInt(dtbResult.Rows(0)("nrpar00"))
                    End If
                    If dtbResult.Rows(0)("erstellt_am") Is DBNull.Value Then
                        m_daErstellt_am = SqlDateTime.Null
                    Else
                        m_daErstellt_am = CDate(dtbResult.Rows(0)("erstellt_am"))
                    End If
                    If dtbResult.Rows(0)("Dokumentpaketnr") Is DBNull.Value Then
                        m_iDokumentpaketnr = SqlInt32.Null
                    Else
                        m_iDokumentpaketnr = CInt(dtbResult.Rows(0)("Dokumentpaketnr"))
                    End If
                    If dtbResult.Rows(0)("IndividuellesDP") Is DBNull.Value Then
                        m_bIndividuellesDP = SqlBoolean.Null
                    Else
                        m_bIndividuellesDP = CBool(dtbResult.Rows(0)("IndividuellesDP"))
                    End If
                    If dtbResult.Rows(0)("Profilnr") Is DBNull.Value Then
                        m_iProfilnr = SqlInt32.Null
                    Else
                        m_iProfilnr = CInt(dtbResult.Rows(0)("Profilnr"))
                    End If
                End If

                Return dtbResult

            Catch ex As System.Exception
                Throw (New System.Exception("clsEdex_dpinstanz::SelectOne::Error occured.", ex))
            Finally
                If m_bMainConnectionIsCreatedLocal = True Then
                    m_scoMainConnection.Close()
                End If
                scmCommand.Dispose()
                sdaAdapter.Dispose()
            End Try
        End Function
#End Region

#Region "SelectAll"
        ''' <summary>
        ''' Returns the whole result of the SelectAll procedure as a table. Unlike the select
        ''' methods above, it copies nothing into the fields except m_iErrorCode.
        ''' </summary>
        Public Overrides Function SelectAll() As DataTable
            Dim scmCommand As New SqlCommand

            scmCommand.CommandText = "dbo.[edex_pr_edex_dpinstanz_SelectAll]"
            scmCommand.CommandType = CommandType.StoredProcedure

            Dim dtbResult As New DataTable("edex_dpinstanz")
            Dim sdaAdapter As New SqlDataAdapter(scmCommand)

            scmCommand.Connection = m_scoMainConnection

            Try
                ' The error code is the only parameter, so the procedure alone decides which rows
                ' come back.
                scmCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", System.Data.DataRowVersion.Proposed, m_iErrorCode))

                If m_bMainConnectionIsCreatedLocal = True Then
                    m_scoMainConnection.Open()
                Else
                    If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                        scmCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                sdaAdapter.Fill(dtbResult)

                'Put Output-Parameters to the Properties
                m_iErrorCode = New SqlInt32(CType(scmCommand.Parameters("@iErrorCode").Value, SqlInt32))

                'check for SQL - Errors
                If m_iErrorCode.Equals(New SqlInt32(0)) = False Then
                    Throw New System.Exception("Stored Procedure 'edex_pr_edex_dpinstanz_SelectAll' reported the ErrorCode: " & m_iErrorCode.ToString())
                End If

                Return dtbResult
            Catch ex As System.Exception
                ' The error is wrapped as in the other methods, with the original exception kept
                ' as InnerException.
                Throw (New System.Exception("clsEdex_dpinstanz::SelectAll::Error occured.", ex))
            Finally
                If m_bMainConnectionIsCreatedLocal = True Then
                    ' As elsewhere, only a connection this object created is closed, and the
                    ' command and adapter are disposed whether or not the call succeeded.
                    m_scoMainConnection.Close()
                End If
                scmCommand.Dispose()
                sdaAdapter.Dispose()
            End Try
        End Function
#End Region

#End Region


    End Class
End Namespace
