' Maps one row of the Tempdokumentzuordnungen table onto private fields and moves it to and from
' the database through stored procedures. Insert and Update send every field as a parameter,
' Delete and SelectOne send only the m_iNreintrag key, and SelectAll sends none; SelectOne also
' copies the first returned row back into the fields. Each method either opens and closes the
' inherited connection itself or, when the connection comes from a provider, joins that provider's
' pending transaction. Each procedure reports through an @iErrorCode output parameter, and a
' nonzero code is raised as an exception. Every exception is wrapped in a generic one, with the
' original kept as InnerException.
Option Strict On

Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Namespace edokadb

  Public Class clsTempdokumentzuordnungen
    Inherits clsDBInteractionBase

    ''' <summary>
    ''' Every field is a System.Data.SqlTypes structure, whose default value is Null, so an unset
    ''' field starts as Null. SqlClient sends a Null SqlType parameter value as a database NULL. The
    ''' setters that reject Null only guard assignments, not this initial Null state.
    ''' </summary>
    Private m_bAktiv As SqlBoolean
    Private m_bUntergeordnet As SqlBoolean
    Private m_bZugeordnet As SqlBoolean
    Private m_daMutiert_am As SqlDateTime
    Private m_daErstellt_am As SqlDateTime
    Private m_iMutierer As SqlInt32
    ''' <summary>
    ''' This is the key for SelectOne and Delete, so it must be set through iNreintrag before either
    ''' is called.
    ''' </summary>
    Private m_iNreintrag As SqlInt32
    Private m_iMandantnr As SqlInt32
    ''' <summary>
    ''' Insert and Update send m_sDokumentid1 and m_sDokumentid2 as VarChar(20) and m_sDokumentid as
    ''' VarChar(255).
    ''' </summary>
    Private m_sDokumentid2 As SqlString
    Private m_sDokumentid As SqlString
    Private m_sDokumentid1 As SqlString

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Returns True on success and otherwise throws; it never returns False. The procedure receives
    ''' all eleven field values plus the error-code output.
    ''' </summary>
    Public Overrides Function Insert() As Boolean
      Dim sqlcmd As SqlCommand = New SqlCommand
      sqlcmd.CommandText = "dbo.[pr_Tempdokumentzuordnungen_Insert]"
      sqlcmd.CommandType = CommandType.StoredProcedure
      sqlcmd.Connection = m_scoMainConnection

      Try
        ' The SqlParameter arguments are type, size, direction, IsNullable, precision, scale,
        ' source column, row version and value. IsNullable is False only for nreintrag,
        ' untergeordnet and zugeordnet, the three properties whose setters reject Null. The key is
        ' sent as input only, so nothing is read back into m_iNreintrag.
        sqlcmd.Parameters.Add(New SqlParameter("@inreintrag", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iNreintrag))
        sqlcmd.Parameters.Add(New SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMandantnr))
        sqlcmd.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAktiv))
        sqlcmd.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daErstellt_am))
        sqlcmd.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daMutiert_am))
        sqlcmd.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMutierer))
        sqlcmd.Parameters.Add(New SqlParameter("@buntergeordnet", SqlDbType.Bit, 1, ParameterDirection.Input, False, 1, 0, "", DataRowVersion.Proposed, m_bUntergeordnet))
        sqlcmd.Parameters.Add(New SqlParameter("@bzugeordnet", SqlDbType.Bit, 1, ParameterDirection.Input, False, 1, 0, "", DataRowVersion.Proposed, m_bZugeordnet))
        sqlcmd.Parameters.Add(New SqlParameter("@sdokumentid1", SqlDbType.VarChar, 20, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sDokumentid1))
        sqlcmd.Parameters.Add(New SqlParameter("@sdokumentid", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sDokumentid))
        sqlcmd.Parameters.Add(New SqlParameter("@sdokumentid2", SqlDbType.VarChar, 20, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sDokumentid2))
        ' m_iErrorCode supplies only the starting value; the procedure's output replaces it after
        ' execution.
        sqlcmd.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

        ' A locally created connection is opened here and closed in Finally. A provider's
        ' connection is used as it stands, and the command must be given the pending transaction,
        ' because SqlClient refuses to run a command without its Transaction on a connection that
        ' has an open local transaction.
        If m_bMainConnectionIsCreatedLocal Then
          m_scoMainConnection.Open()
        Else
          If Me.m_cpMainConnectionProvider.bIsTransactionPending = True Then
            sqlcmd.Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
          End If
        End If

        sqlcmd.ExecuteNonQuery()
        ' The cast assumes the output Value holds a SqlInt32. If the procedure leaves it NULL,
        ' CInt on a Null SqlInt32 throws, and the Catch below wraps that error.
        Me.m_iErrorCode = New SqlInt32(CInt(CType(sqlcmd.Parameters("@iErrorCode").Value, SqlInt32)))

        ' A nonzero code, for example 5, becomes an exception whose message ends in 5. Because it
        ' is thrown inside Try, it is wrapped again, so callers find that message in
        ' InnerException.
        If Not Me.m_iErrorCode.Equals(New SqlInt32(0)) Then
          Throw New Exception("Stored Procedure 'pr_Tempdokumentzuordnungen_Insert' reported the ErrorCode: " & m_iErrorCode.ToString)
        End If

        Return True
      Catch ex As Exception
        ' The catch also wraps the procedure-error exception above, so callers must read
        ' InnerException for the real cause.
        Throw New Exception("clsTempdokumentzuordnungen::Insert::Error occured.", ex)
      Finally
        ' The connection is closed only when this object opened it. A provider connection stays
        ' open so further commands can run in the same transaction.
        If m_bMainConnectionIsCreatedLocal Then
          m_scoMainConnection.Close()
        End If
        sqlcmd.Dispose()
      End Try
    End Function

    ''' <summary>
    ''' Sends the same eleven values as Insert. Any field the caller never set or loaded goes to the
    ''' procedure as NULL, so fields are normally filled by SelectOne or the setters first.
    ''' </summary>
    Public Overrides Function Update() As Boolean
      Dim sqlcmd As SqlCommand = New SqlCommand
      sqlcmd.CommandText = "dbo.[pr_Tempdokumentzuordnungen_Update]"
      sqlcmd.CommandType = CommandType.StoredProcedure
      sqlcmd.Connection = m_scoMainConnection

      Try
        sqlcmd.Parameters.Add(New SqlParameter("@inreintrag", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iNreintrag))
        sqlcmd.Parameters.Add(New SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMandantnr))
        sqlcmd.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAktiv))
        sqlcmd.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daErstellt_am))
        sqlcmd.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daMutiert_am))
        sqlcmd.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMutierer))
        sqlcmd.Parameters.Add(New SqlParameter("@buntergeordnet", SqlDbType.Bit, 1, ParameterDirection.Input, False, 1, 0, "", DataRowVersion.Proposed, m_bUntergeordnet))
        sqlcmd.Parameters.Add(New SqlParameter("@bzugeordnet", SqlDbType.Bit, 1, ParameterDirection.Input, False, 1, 0, "", DataRowVersion.Proposed, m_bZugeordnet))
        sqlcmd.Parameters.Add(New SqlParameter("@sdokumentid1", SqlDbType.VarChar, 20, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sDokumentid1))
        sqlcmd.Parameters.Add(New SqlParameter("@sdokumentid", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sDokumentid))
        sqlcmd.Parameters.Add(New SqlParameter("@sdokumentid2", SqlDbType.VarChar, 20, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sDokumentid2))
        sqlcmd.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

        If m_bMainConnectionIsCreatedLocal Then
          m_scoMainConnection.Open()
        Else
          If Me.m_cpMainConnectionProvider.bIsTransactionPending = True Then
            sqlcmd.Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
          End If
        End If

        sqlcmd.ExecuteNonQuery()
        Me.m_iErrorCode = New SqlInt32(CInt(CType(sqlcmd.Parameters("@iErrorCode").Value, SqlInt32)))

        If Not Me.m_iErrorCode.Equals(New SqlInt32(0)) Then
          Throw New Exception("Stored Procedure 'pr_Tempdokumentzuordnungen_Update' reported the ErrorCode: " & m_iErrorCode.ToString)
        End If

        Return True
      Catch ex As Exception
        Throw New Exception("clsTempdokumentzuordnungen::Update::Error occured.", ex)
      Finally
        If m_bMainConnectionIsCreatedLocal Then
          m_scoMainConnection.Close()
        End If
        sqlcmd.Dispose()
      End Try
    End Function

    ''' <summary>
    ''' Only the key and the error-code output are passed, so m_iNreintrag alone identifies what the
    ''' procedure acts on.
    ''' </summary>
    Public Overrides Function Delete() As Boolean
      Dim sqlcmd As SqlCommand = New SqlCommand
      sqlcmd.CommandText = "dbo.[pr_Tempdokumentzuordnungen_Delete]"
      sqlcmd.CommandType = CommandType.StoredProcedure
      sqlcmd.Connection = m_scoMainConnection

      Try
        sqlcmd.Parameters.Add(New SqlParameter("@inreintrag", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iNreintrag))
        sqlcmd.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

        If m_bMainConnectionIsCreatedLocal Then
          m_scoMainConnection.Open()
        Else
          If Me.m_cpMainConnectionProvider.bIsTransactionPending = True Then
            sqlcmd.Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
          End If
        End If

        sqlcmd.ExecuteNonQuery()
        Me.m_iErrorCode = New SqlInt32(CInt(CType(sqlcmd.Parameters("@iErrorCode").Value, SqlInt32)))

        If Not Me.m_iErrorCode.Equals(New SqlInt32(0)) Then
          Throw New Exception("Stored Procedure 'pr_Tempdokumentzuordnungen_Delete' reported the ErrorCode: " & m_iErrorCode.ToString)
        End If

        Return True
      Catch ex As Exception
        Throw New Exception("clsTempdokumentzuordnungen::Delete::Error occured.", ex)
      Finally
        If m_bMainConnectionIsCreatedLocal Then
          m_scoMainConnection.Close()
        End If
        sqlcmd.Dispose()
      End Try
    End Function

    ''' <summary>
    ''' Returns the filled table and, if it has at least one row, copies row 0 into the fields. With
    ''' zero rows the fields keep their previous values and an empty table is returned, so callers
    ''' must check Rows.Count to detect a missing record.
    ''' </summary>
    Public Overrides Function SelectOne() As DataTable
      Dim sqlcmd As SqlCommand = New SqlCommand
      sqlcmd.CommandText = "dbo.[pr_Tempdokumentzuordnungen_SelectOne]"
      sqlcmd.CommandType = CommandType.StoredProcedure
      Dim dt As DataTable = New DataTable("Tempdokumentzuordnungen")
      ' The adapter wraps sqlcmd, so parameters and the transaction set on sqlcmd below apply when
      ' Fill runs.
      Dim da As SqlDataAdapter = New SqlDataAdapter(sqlcmd)
      sqlcmd.Connection = m_scoMainConnection

      Try
        sqlcmd.Parameters.Add(New SqlParameter("@inreintrag", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iNreintrag))
        sqlcmd.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

        If m_bMainConnectionIsCreatedLocal Then
          m_scoMainConnection.Open()
        Else
          If Me.m_cpMainConnectionProvider.bIsTransactionPending = True Then
            sqlcmd.Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
          End If
        End If

        da.Fill(dt)
        ' SqlClient fills output parameters only after the result reader is closed. Fill closes
        ' it, which is why the error code is read after Fill and not before.
        Me.m_iErrorCode = New SqlInt32(CInt(CType(sqlcmd.Parameters("@iErrorCode").Value, SqlInt32)))

        If Not Me.m_iErrorCode.Equals(New SqlInt32(0)) Then
          Throw New Exception("Stored Procedure 'pr_Tempdokumentzuordnungen_SelectOne' reported the ErrorCode: " & m_iErrorCode.ToString)
        End If

        If dt.Rows.Count > 0 Then
          ' nreintrag, untergeordnet and zugeordnet are cast without a DBNull check, matching the
          ' setters that forbid Null. A NULL in those columns would make CType throw, and that
          ' error is wrapped like any other.
          Me.m_iNreintrag = CType(dt.Rows(0)("nreintrag"), Int32)
          ' Each nullable column maps DBNull to the SqlType's Null. Otherwise the CLR value is
          ' widened implicitly, for example a mandantnr of 7 becomes SqlInt32(7).
          If dt.Rows(0)("mandantnr") Is DBNull.Value Then
            Me.m_iMandantnr = SqlInt32.Null
          Else
            Me.m_iMandantnr = CType(dt.Rows(0)("mandantnr"), Int32)
          End If
          If dt.Rows(0)("aktiv") Is DBNull.Value Then
            Me.m_bAktiv = SqlBoolean.Null
          Else
            Me.m_bAktiv = CType(dt.Rows(0)("aktiv"), Boolean)
          End If
          If dt.Rows(0)("erstellt_am") Is DBNull.Value Then
            Me.m_daErstellt_am = SqlDateTime.Null
          Else
            Me.m_daErstellt_am = CType(dt.Rows(0)("erstellt_am"), Date)
          End If
          If dt.Rows(0)("mutiert_am") Is DBNull.Value Then
            Me.m_daMutiert_am = SqlDateTime.Null
          Else
            Me.m_daMutiert_am = CType(dt.Rows(0)("mutiert_am"), Date)
          End If
          If dt.Rows(0)("mutierer") Is DBNull.Value Then
            Me.m_iMutierer = SqlInt32.Null
          Else
            Me.m_iMutierer = CType(dt.Rows(0)("mutierer"), Int32)
          End If
          ' These two flags are the only columns besides the key read without a null branch.
          Me.m_bUntergeordnet = CType(dt.Rows(0)("untergeordnet"), Boolean)
          Me.m_bZugeordnet = CType(dt.Rows(0)("zugeordnet"), Boolean)
          If dt.Rows(0)("dokumentid1") Is DBNull.Value Then
            Me.m_sDokumentid1 = SqlString.Null
          Else
            Me.m_sDokumentid1 = CType(dt.Rows(0)("dokumentid1"), String)
          End If
          If dt.Rows(0)("dokumentid") Is DBNull.Value Then
            Me.m_sDokumentid = SqlString.Null
          Else
            Me.m_sDokumentid = CType(dt.Rows(0)("dokumentid"), String)
          End If
          If dt.Rows(0)("dokumentid2") Is DBNull.Value Then
            Me.m_sDokumentid2 = SqlString.Null
          Else
            Me.m_sDokumentid2 = CType(dt.Rows(0)("dokumentid2"), String)
          End If
        End If

        ' The whole table is returned, including any rows beyond the first, which are not copied
        ' into the fields.
        Return dt
      Catch ex As Exception
        Throw New Exception("clsTempdokumentzuordnungen::SelectOne::Error occured.", ex)
      Finally
        If m_bMainConnectionIsCreatedLocal Then
          m_scoMainConnection.Close()
        End If
        sqlcmd.Dispose()
        da.Dispose()
      End Try
    End Function

    ''' <summary>
    ''' Returns every row the procedure yields and leaves the fields untouched, so it can be called
    ''' without setting any property.
    ''' </summary>
    Public Overrides Function SelectAll() As DataTable
      Dim sqlcmd As SqlCommand = New SqlCommand
      sqlcmd.CommandText = "dbo.[pr_Tempdokumentzuordnungen_SelectAll]"
      sqlcmd.CommandType = CommandType.StoredProcedure
      Dim dt As DataTable = New DataTable("Tempdokumentzuordnungen")
      Dim da As SqlDataAdapter = New SqlDataAdapter(sqlcmd)
      sqlcmd.Connection = m_scoMainConnection

      Try
        ' Only the error-code output is sent; no filter parameter exists.
        sqlcmd.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

        If m_bMainConnectionIsCreatedLocal Then
          m_scoMainConnection.Open()
        Else
          If Me.m_cpMainConnectionProvider.bIsTransactionPending = True Then
            sqlcmd.Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
          End If
        End If

        da.Fill(dt)
        Me.m_iErrorCode = New SqlInt32(CInt(CType(sqlcmd.Parameters("@iErrorCode").Value, SqlInt32)))

        If Not Me.m_iErrorCode.Equals(New SqlInt32(0)) Then
          Throw New Exception("Stored Procedure 'pr_Tempdokumentzuordnungen_SelectAll' reported the ErrorCode: " & m_iErrorCode.ToString)
        End If

        Return dt
      Catch ex As Exception
        Throw New Exception("clsTempdokumentzuordnungen::SelectAll::Error occured.", ex)
      Finally
        If m_bMainConnectionIsCreatedLocal Then
          m_scoMainConnection.Close()
        End If
        sqlcmd.Dispose()
        da.Dispose()
      End Try
    End Function


    ''' <summary>
    ''' The setter rejects Null with ArgumentOutOfRangeException. The private field can still be
    ''' Null until it is first set or loaded by SelectOne.
    ''' </summary>
    Public Property iNreintrag() As SqlInt32
      Get
        Return m_iNreintrag
      End Get
      Set(ByVal Value As SqlInt32)
        If Value.IsNull Then
          Throw New ArgumentOutOfRangeException("iNreintrag", "iNreintrag can't be NULL")
        End If
        m_iNreintrag = Value
      End Set
    End Property

    ''' <summary>
    ''' This setter and the other plain setters below accept any value, including Null, without
    ''' checks.
    ''' </summary>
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

    ''' <summary>
    ''' Like iNreintrag, this setter rejects Null because the column is read and sent as
    ''' non-nullable.
    ''' </summary>
    Public Property bUntergeordnet() As SqlBoolean
      Get
        Return m_bUntergeordnet
      End Get
      Set(ByVal Value As SqlBoolean)
        If Value.IsNull Then
          Throw New ArgumentOutOfRangeException("bUntergeordnet", "bUntergeordnet can't be NULL")
        End If
        m_bUntergeordnet = Value
      End Set
    End Property

    ''' <summary>
    ''' Null is rejected here for the same reason as bUntergeordnet.
    ''' </summary>
    Public Property bZugeordnet() As SqlBoolean
      Get
        Return m_bZugeordnet
      End Get
      Set(ByVal Value As SqlBoolean)
        If Value.IsNull Then
          Throw New ArgumentOutOfRangeException("bZugeordnet", "bZugeordnet can't be NULL")
        End If
        m_bZugeordnet = Value
      End Set
    End Property

    ''' <summary>
    ''' No length is checked here; Insert and Update declare this parameter with size 20.
    ''' </summary>
    Public Property sDokumentid1() As SqlString
      Get
        Return m_sDokumentid1
      End Get
      Set(ByVal Value As SqlString)
        m_sDokumentid1 = Value
      End Set
    End Property

    ''' <summary>
    ''' No length is checked; the parameter is declared as VarChar(255).
    ''' </summary>
    Public Property sDokumentid() As SqlString
      Get
        Return m_sDokumentid
      End Get
      Set(ByVal Value As SqlString)
        m_sDokumentid = Value
      End Set
    End Property

    ''' <summary>
    ''' No length is checked; the parameter is declared with size 20, the same as sDokumentid1.
    ''' </summary>
    Public Property sDokumentid2() As SqlString
      Get
        Return m_sDokumentid2
      End Get
      Set(ByVal Value As SqlString)
        m_sDokumentid2 = Value
      End Set
    End Property

  End Class
End Namespace
