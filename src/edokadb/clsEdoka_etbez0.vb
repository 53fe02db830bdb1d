' Maps one row of the edoka_etbez0 table onto typed SQL fields and moves it to and from SQL Server
' through five stored procedures named dbo.pr_edoka_etbez0_*. Insert and Update send every field,
' while Delete and SelectOne send only m_iNRBEZ00 as the key. SelectOne copies the first returned
' row back into the fields, and SelectAll returns all rows without touching them. Each call
' follows the same path: build a command, add parameters plus an @iErrorCode output, open the
' connection only if it is owned locally or else join the provider's pending transaction, run it,
' then treat any nonzero @iErrorCode as failure. The properties reject SQL NULL for the
' non-nullable columns when a value is set.
Imports ElneVex.edokadb.classbase
Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Namespace edokadb

''' <summary>
''' Relies on m_scoMainConnection, m_cpMainConnectionProvider, m_bMainConnectionIsCreatedLocal and
''' m_iErrorCode, which are not declared in this class and are shared by all five methods.
''' </summary>
Public Class clsEdoka_etbez0
    Inherits clsDBInteractionBase

#Region " Fields "

    'This area is for declarations of property fields

    Private m_sCDMUTER As SqlString
    ''' <summary>
    ''' Each field holds one column of the row, named by the column after its type prefix. The
    ''' values persist between calls, so a SelectOne followed by Update writes back what was read
    ''' unless a property changed it in between.
    ''' </summary>
    Private m_sSAREC00 As SqlString
    Private m_daTSMUT00 As SqlDateTime
    Private m_daDMERF00 As SqlDateTime
    ''' <summary>
    ''' m_iNRVVG00, m_iNRPAR00, m_iNRBEU02 and m_siNRPDM00 are the fields that may hold SQL NULL:
    ''' their parameters are marked nullable, SelectOne maps DBNull to Null for them, and their
    ''' setters have no null check.
    ''' </summary>
    Private m_iNRVVG00 As SqlInt32
    Private m_iNRPAR00 As SqlInt32
    Private m_iNRBEU01 As SqlInt32
    Private m_iNRBEZ00 As SqlInt32
    Private m_iNRBEU02 As SqlInt32
    Private m_siNRBEO00 As SqlInt16
    Private m_siNRVRN00 As SqlInt16
    Private m_siNRPDM00 As SqlInt16

#End Region    'Fields

#Region " Public Overrides Functions "

    Public Overrides Function Insert() As Boolean

        Dim comInsert As New SqlCommand

        comInsert.CommandText = "dbo.[pr_edoka_etbez0_Insert]"
        comInsert.CommandType = CommandType.StoredProcedure
        comInsert.Connection = m_scoMainConnection

        Try
            ' Arguments are name, type, size, direction, nullable flag, precision, scale, source
            ' column, row version and value. Sizes follow the column types, e.g. 4 bytes and
            ' precision 10 for Int, 8 characters for CDMUTER, and 8 bytes with precision 23 and
            ' scale 3 for DateTime.
            comInsert.Parameters.Add(New SqlParameter("@iNRBEZ00", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iNRBEZ00))
            comInsert.Parameters.Add(New SqlParameter("@siNRVRN00", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, 5, 0, "", DataRowVersion.Proposed, m_siNRVRN00))
            comInsert.Parameters.Add(New SqlParameter("@iNRBEU01", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iNRBEU01))
            comInsert.Parameters.Add(New SqlParameter("@iNRBEU02", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iNRBEU02))
            comInsert.Parameters.Add(New SqlParameter("@siNRBEO00", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, 5, 0, "", DataRowVersion.Proposed, m_siNRBEO00))
            comInsert.Parameters.Add(New SqlParameter("@iNRPAR00", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iNRPAR00))
            comInsert.Parameters.Add(New SqlParameter("@iNRVVG00", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iNRVVG00))
            comInsert.Parameters.Add(New SqlParameter("@siNRPDM00", SqlDbType.SmallInt, 2, ParameterDirection.Input, True, 5, 0, "", DataRowVersion.Proposed, m_siNRPDM00))
            comInsert.Parameters.Add(New SqlParameter("@sCDMUTER", SqlDbType.Char, 8, ParameterDirection.Input, False, 0, 0, "", DataRowVersion.Proposed, m_sCDMUTER))
            comInsert.Parameters.Add(New SqlParameter("@daTSMUT00", SqlDbType.DateTime, 8, ParameterDirection.Input, False, 23, 3, "", DataRowVersion.Proposed, m_daTSMUT00))
            comInsert.Parameters.Add(New SqlParameter("@daDMERF00", SqlDbType.DateTime, 8, ParameterDirection.Input, False, 23, 3, "", DataRowVersion.Proposed, m_daDMERF00))
            comInsert.Parameters.Add(New SqlParameter("@sSAREC00", SqlDbType.Char, 1, ParameterDirection.Input, False, 0, 0, "", DataRowVersion.Proposed, m_sSAREC00))
            ' The output parameter starts with the current m_iErrorCode as its value, but only the
            ' value the procedure sets is read afterwards.
            comInsert.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            ' A locally owned connection is opened here and closed in Finally. A provider
            ' connection is neither opened nor closed here, so it must already be open. The
            ' command joins the provider's transaction only while one is pending, and otherwise
            ' runs outside any transaction.
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    comInsert.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            comInsert.ExecuteNonQuery()

            ' The output value is cast to SqlInt32 and kept in m_iErrorCode, so callers can still
            ' inspect the code after the method returns or throws.
            m_iErrorCode = New SqlInt32(CType(comInsert.Parameters.Item("@iErrorCode").Value, SqlInt32))

            ' A nonzero code, e.g. 2, raises an exception naming the procedure and the code. The
            ' Catch below wraps that exception again, so callers receive it as the InnerException
            ' of the method-level message.
            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_edoka_etbez0_Insert' reported the ErrorCode: " & m_iErrorCode.ToString)
            Else
                Return True
            End If
        Catch exc As Exception
            ' Any failure, including database errors and the error-code exception above, is
            ' rethrown with the class and method name and the original exception as
            ' InnerException.
            Throw New Exception("clsEdoka_etbez0::Insert::Error occured.", exc)
        Finally
            ' Runs on success and failure alike, so a locally opened connection is never left open
            ' and the command is always disposed.
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Close()
            End If
            comInsert.Dispose()
        End Try

    End Function    'Insert


    ''' <summary>
    ''' Same flow as Insert, but against pr_edoka_etbez0_Update. It sends every field, and the
    ''' nullable ones go as SQL NULL whenever they hold Null.
    ''' </summary>
    Public Overrides Function Update() As Boolean

        Dim comUpdate As New SqlCommand

        comUpdate.CommandText = "dbo.[pr_edoka_etbez0_Update]"
        comUpdate.CommandType = CommandType.StoredProcedure
        comUpdate.Connection = m_scoMainConnection

        Try
            comUpdate.Parameters.Add(New SqlParameter("@iNRBEZ00", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iNRBEZ00))
            comUpdate.Parameters.Add(New SqlParameter("@siNRVRN00", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, 5, 0, "", DataRowVersion.Proposed, m_siNRVRN00))
            comUpdate.Parameters.Add(New SqlParameter("@iNRBEU01", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iNRBEU01))
            comUpdate.Parameters.Add(New SqlParameter("@iNRBEU02", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iNRBEU02))
            comUpdate.Parameters.Add(New SqlParameter("@siNRBEO00", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, 5, 0, "", DataRowVersion.Proposed, m_siNRBEO00))
            comUpdate.Parameters.Add(New SqlParameter("@iNRPAR00", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iNRPAR00))
            comUpdate.Parameters.Add(New SqlParameter("@iNRVVG00", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iNRVVG00))
            comUpdate.Parameters.Add(New SqlParameter("@siNRPDM00", SqlDbType.SmallInt, 2, ParameterDirection.Input, True, 5, 0, "", DataRowVersion.Proposed, m_siNRPDM00))
            comUpdate.Parameters.Add(New SqlParameter("@sCDMUTER", SqlDbType.Char, 8, ParameterDirection.Input, False, 0, 0, "", DataRowVersion.Proposed, m_sCDMUTER))
            comUpdate.Parameters.Add(New SqlParameter("@daTSMUT00", SqlDbType.DateTime, 8, ParameterDirection.Input, False, 23, 3, "", DataRowVersion.Proposed, m_daTSMUT00))
            comUpdate.Parameters.Add(New SqlParameter("@daDMERF00", SqlDbType.DateTime, 8, ParameterDirection.Input, False, 23, 3, "", DataRowVersion.Proposed, m_daDMERF00))
            comUpdate.Parameters.Add(New SqlParameter("@sSAREC00", SqlDbType.Char, 1, ParameterDirection.Input, False, 0, 0, "", DataRowVersion.Proposed, m_sSAREC00))
            comUpdate.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    comUpdate.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            comUpdate.ExecuteNonQuery()

            ' m_iErrorCode is overwritten on every call, so it reflects only the most recent
            ' procedure run.
            m_iErrorCode = New SqlInt32(CType(comUpdate.Parameters.Item("@iErrorCode").Value, SqlInt32))

            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_edoka_etbez0_Update' reported the ErrorCode: " & m_iErrorCode.ToString)
            Else
                Return True
            End If
        Catch exc As Exception
            Throw New Exception("clsEdoka_etbez0::Update::Error occured.", exc)
        Finally
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Close()
            End If
            comUpdate.Dispose()
        End Try

    End Function    'Update


    ''' <summary>
    ''' Sends only m_iNRBEZ00 to pr_edoka_etbez0_Delete, so that field alone decides what is
    ''' removed. The other fields are not sent and keep their values after the delete.
    ''' </summary>
    Public Overrides Function Delete() As Boolean

        Dim comDelete As New SqlCommand

        comDelete.CommandText = "dbo.[pr_edoka_etbez0_Delete]"
        comDelete.CommandType = CommandType.StoredProcedure
        comDelete.Connection = m_scoMainConnection

        Try
            comDelete.Parameters.Add(New SqlParameter("@iNRBEZ00", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iNRBEZ00))
            comDelete.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    comDelete.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            comDelete.ExecuteNonQuery()

            m_iErrorCode = New SqlInt32(CType(comDelete.Parameters.Item("@iErrorCode").Value, SqlInt32))

            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_edoka_etbez0_Delete' reported the ErrorCode: " & m_iErrorCode.ToString)
            Else
                Return True
            End If
        Catch exc As Exception
            Throw New Exception("clsEdoka_etbez0::Delete::Error occured.", exc)
        Finally
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Close()
            End If
            comDelete.Dispose()
        End Try

    End Function    'Delete


    ''' <summary>
    ''' Fetches by m_iNRBEZ00 through a data adapter, loads the first row into the fields and
    ''' returns the whole table. With no matching row, the fields keep their previous values and an
    ''' empty table comes back, so callers must check Rows.Count rather than trust the fields.
    ''' </summary>
    Public Overrides Function SelectOne() As DataTable

        Dim comSelectOne As New SqlCommand

        comSelectOne.CommandText = "dbo.[pr_edoka_etbez0_SelectOne]"
        comSelectOne.CommandType = CommandType.StoredProcedure
        Dim dt As New DataTable("edoka_etbez0")
        Dim da As New SqlDataAdapter(comSelectOne)
        comSelectOne.Connection = m_scoMainConnection

        Try
            comSelectOne.Parameters.Add(New SqlParameter("@iNRBEZ00", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iNRBEZ00))
            comSelectOne.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    comSelectOne.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' Fill runs the procedure and closes its reader before returning, which is what makes
            ' the @iErrorCode output readable on the next line.
            da.Fill(dt)

            m_iErrorCode = New SqlInt32(CType(comSelectOne.Parameters.Item("@iErrorCode").Value, SqlInt32))

            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_edoka_etbez0_SelectOne' reported the ErrorCode: " & m_iErrorCode.ToString)
            Else
                ' Only row 0 is copied into the fields; any further rows remain only in the
                ' returned table.
                If dt.Rows.Count > 0 Then
                    ' Non-nullable columns are cast directly, so a DBNull in one of them makes the
                    ' cast throw, and that error surfaces through the Catch below.
                    m_iNRBEZ00 = New SqlInt32(CType(dt.Rows(0)("NRBEZ00"), Integer))
                    m_siNRVRN00 = New SqlInt16(CType(dt.Rows(0)("NRVRN00"), Short))
                    m_iNRBEU01 = New SqlInt32(CType(dt.Rows(0)("NRBEU01"), Integer))
                    ' Nullable columns are tested for DBNull first and map to SqlInt32.Null or
                    ' SqlInt16.Null instead of failing the cast.
                    If dt.Rows(0)("NRBEU02") Is DBNull.Value Then
                        m_iNRBEU02 = SqlInt32.Null
                    Else
                        m_iNRBEU02 = New SqlInt32(CType(dt.Rows(0)("NRBEU02"), Integer))
                    End If
                    m_siNRBEO00 = New SqlInt16(CType(dt.Rows(0)("NRBEO00"), Short))
                    If dt.Rows(0)("NRPAR00") Is DBNull.Value Then
                        m_iNRPAR00 = SqlInt32.Null
                    Else
                        m_iNRPAR00 = New SqlInt32(CType(dt.Rows(0)("NRPAR00"), Integer))
                    End If
                    If dt.Rows(0)("NRVVG00") Is DBNull.Value Then
                        m_iNRVVG00 = SqlInt32.Null
                    Else
                        m_iNRVVG00 = New SqlInt32(CType(dt.Rows(0)("NRVVG00"), Integer))
                    End If
                    If dt.Rows(0)("NRPDM00") Is DBNull.Value Then
                        m_siNRPDM00 = SqlInt16.Null
                    Else
                        m_siNRPDM00 = New SqlInt16(CType(dt.Rows(0)("NRPDM00"), Short))
                    End If
                    ' Strings are stored as read, and fixed-length CHAR columns come back padded,
                    ' e.g. a three-letter value in the eight-character CDMUTER arrives with five
                    ' trailing spaces.
                    m_sCDMUTER = New SqlString(CType(dt.Rows(0)("CDMUTER"), String))
                    m_daTSMUT00 = New SqlDateTime(CType(dt.Rows(0)("TSMUT00"), Date))
                    m_daDMERF00 = New SqlDateTime(CType(dt.Rows(0)("DMERF00"), Date))
                    m_sSAREC00 = New SqlString(CType(dt.Rows(0)("SAREC00"), String))
                End If
                Return dt
            End If
        Catch exc As Exception
            Throw New Exception("clsEdoka_etbez0::SelectOne::Error occured.", exc)
        Finally
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Close()
            End If
            ' Both the adapter and the command are disposed here; the returned DataTable stays
            ' usable because Fill copied the rows into it.
            comSelectOne.Dispose()
            da.Dispose()
        End Try

    End Function    'SelectOne


    Public Overrides Function SelectAll() As DataTable

        Dim comSelectAll As New SqlCommand

        comSelectAll.CommandText = "dbo.[pr_edoka_etbez0_SelectAll]"
        comSelectAll.CommandType = CommandType.StoredProcedure
        Dim dt As New DataTable("edoka_etbez0")
        Dim da As New SqlDataAdapter(comSelectAll)
        comSelectAll.Connection = m_scoMainConnection

        Try
            comSelectAll.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    comSelectAll.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            da.Fill(dt)

            m_iErrorCode = New SqlInt32(CType(comSelectAll.Parameters.Item("@iErrorCode").Value, SqlInt32))

            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_edoka_etbez0_SelectAll' reported the ErrorCode: " & m_iErrorCode.ToString)
            Else
                Return dt
            End If
        Catch exc As Exception
            Throw New Exception("clsEdoka_etbez0::SelectAll::Error occured.", exc)
        Finally
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Close()
            End If
            comSelectAll.Dispose()
            da.Dispose()
        End Try

    End Function    'SelectAll

#End Region    'Public Overrides Functions

#Region " Properties "

    ''' <summary>
    ''' Setters of non-nullable columns throw ArgumentOutOfRangeException on SQL NULL. A null can
    ''' therefore reach these columns' parameters only if the field was never set through its
    ''' property or loaded by SelectOne.
    ''' </summary>
    Public Property iNRBEZ00() As SqlInt32
        Get
            Return m_iNRBEZ00
        End Get
        Set(ByVal Value As SqlInt32)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("iNRBEZ00", "iNRBEZ00 can't be NULL")
            End If

            m_iNRBEZ00 = Value
        End Set
    End Property

    Public Property siNRVRN00() As SqlInt16
        Get
            Return m_siNRVRN00
        End Get
        Set(ByVal Value As SqlInt16)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("siNRVRN00", "siNRVRN00 can't be NULL")
            End If

            m_siNRVRN00 = Value
        End Set
    End Property

    Public Property iNRBEU01() As SqlInt32
        Get
            Return m_iNRBEU01
        End Get
        Set(ByVal Value As SqlInt32)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("iNRBEU01", "iNRBEU01 can't be NULL")
            End If

            m_iNRBEU01 = Value
        End Set
    End Property

    ''' <summary>
    ''' No null check here: SqlInt32.Null is accepted and passed by Insert and Update to the
    ''' parameter declared nullable.
    ''' </summary>
    Public Property iNRBEU02() As SqlInt32
        Get
            Return m_iNRBEU02
        End Get
        Set(ByVal Value As SqlInt32)
            m_iNRBEU02 = Value
        End Set
    End Property

    Public Property siNRBEO00() As SqlInt16
        Get
            Return m_siNRBEO00
        End Get
        Set(ByVal Value As SqlInt16)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("siNRBEO00", "siNRBEO00 can't be NULL")
            End If

            m_siNRBEO00 = Value
        End Set
    End Property

    Public Property iNRPAR00() As SqlInt32
        Get
            Return m_iNRPAR00
        End Get
        Set(ByVal Value As SqlInt32)
            m_iNRPAR00 = Value
        End Set
    End Property

    Public Property iNRVVG00() As SqlInt32
        Get
            Return m_iNRVVG00
        End Get
        Set(ByVal Value As SqlInt32)
            m_iNRVVG00 = Value
        End Set
    End Property

    Public Property siNRPDM00() As SqlInt16
        Get
            Return m_siNRPDM00
        End Get
        Set(ByVal Value As SqlInt16)
            m_siNRPDM00 = Value
        End Set
    End Property

    ''' <summary>
    ''' Only null is rejected here. Length is not checked, although the parameter is declared as
    ''' Char with size 8.
    ''' </summary>
    Public Property sCDMUTER() As SqlString
        Get
            Return m_sCDMUTER
        End Get
        Set(ByVal Value As SqlString)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("sCDMUTER", "sCDMUTER can't be NULL")
            End If

            m_sCDMUTER = Value
        End Set
    End Property

    ''' <summary>
    ''' Only null is rejected; any other value is taken as given, within the range that SqlDateTime
    ''' itself can hold.
    ''' </summary>
    Public Property daTSMUT00() As SqlDateTime
        Get
            Return m_daTSMUT00
        End Get
        Set(ByVal Value As SqlDateTime)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("daTSMUT00", "daTSMUT00 can't be NULL")
            End If

            m_daTSMUT00 = Value
        End Set
    End Property

    ''' <summary>
    ''' Same rule as daTSMUT00: null throws, and any non-null SqlDateTime is stored unchanged for
    ''' the next Insert or Update.
    ''' </summary>
    Public Property daDMERF00() As SqlDateTime
        Get
            Return m_daDMERF00
        End Get
        Set(ByVal Value As SqlDateTime)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("daDMERF00", "daDMERF00 can't be NULL")
            End If

            m_daDMERF00 = Value
        End Set
    End Property

    ''' <summary>
    ''' Only null is rejected; the setter does not check length, although the parameter is declared
    ''' as Char with size 1.
    ''' </summary>
    Public Property sSAREC00() As SqlString
        Get
            Return m_sSAREC00
        End Get
        Set(ByVal Value As SqlString)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("sSAREC00", "sSAREC00 can't be NULL")
            End If

            m_sSAREC00 = Value
        End Set
    End Property

#End Region    'Properties

End Class 'clsEdoka_etbez0
End Namespace
