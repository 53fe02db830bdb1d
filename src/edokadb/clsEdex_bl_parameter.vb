' Maps one row of the edex_bl_parameter data to a set of SqlTypes fields and moves it to and from
' SQL Server through five stored procedures, one per method. Callers fill the fields through the
' properties and then call Insert, Update or Delete, or they set the key and call SelectOne to
' load a row back into the fields. SelectAll returns every row the procedure yields without
' touching the fields. Each method builds a new SqlCommand on the connection held by the base
' class and opens and closes that connection itself only when the base marks it as created
' locally. Otherwise the command joins the provider's transaction when one is pending. Every
' procedure reports a status through the @iErrorCode output, and a nonzero value becomes an
' exception.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Data.SqlTypes


Namespace edokadb


''' <summary>
''' Holds one row's values between calls. The key field is written by Insert and SelectOne and read
''' by Update, Delete and SelectOne. So one instance can insert a row and then change or remove it
''' without setting the key again.
''' </summary>
Public Class clsEdex_bl_parameter
  Inherits clsDBInteractionBase


#Region "defining members"

  ''' <summary>
  ''' A field that is never assigned keeps its structure default, which for these SqlTypes
  ''' structures is Null, so Insert and Update send it as database NULL.
  ''' </summary>
  Private m_bAktiv As SqlBoolean
  Private m_daErstellt_am As SqlDateTime
  Private m_daMutiert_am As SqlDateTime
  Private m_iMandantnr As SqlInt32
  Private m_iMutierer As SqlInt32
  ''' <summary>
  ''' Row key. Insert fills it from the procedure's output and SelectOne fills it from the result.
  ''' Update, Delete and SelectOne send it as the only selector.
  ''' </summary>
  Private m_iBlvparamnr As SqlInt32
  Private m_iBlvfunktion As SqlInt32
  Private m_iBlvdokumenttypnr As SqlInt32
  ''' <summary>
  ''' Text fields are sent as VarChar with size 255, and an input parameter declared with that size
  ''' cuts a longer value to 255 characters.
  ''' </summary>
  Private m_sTxtbeilage1 As SqlString
  Private m_sTxtForm2 As SqlString
  Private m_sTxtForm1 As SqlString
  Private m_sTxtQuittung2 As SqlString
  Private m_sTxtQuittung1 As SqlString
  Private m_sTxtbeilage2 As SqlString
  Private m_sTxtGrundlage3 As SqlString
  Private m_sTxtGrundlage2 As SqlString
  Private m_sTxtGrundlage1 As SqlString
  Private m_sTxtArt2 As SqlString
  Private m_sTxtArt1 As SqlString
  Private m_sTxtGrundlage4 As SqlString

#End Region

#Region "ctor's and dtor"

  ''' <summary>
  ''' Adds no setup of its own, so all fields start Null and the connection state the methods use
  ''' lives in the base class.
  ''' </summary>
  Public Sub New()
    MyBase.New()

  End Sub

#End Region

#Region "public Methods"


  ''' <summary>
  ''' Creates a row from the current field values and writes the key chosen by the procedure back
  ''' into the key field, so after success iBlvparamnr identifies the new row. Returns True on
  ''' success. Every failure, including a nonzero procedure status, surfaces as an exception rather
  ''' than as False.
  ''' </summary>
  Public Overrides Function Insert() As Boolean


    ' to be able to call: ExecuteNonQuery
    Dim cmdToExecute As SqlCommand = New SqlCommand

    ' The name of the stored procedure
    cmdToExecute.CommandText = "dbo.[pr_edex_bl_edex_bl_parameter_Insert]"

    ' The command-type. You can also use "Text", then you have to write transact-sql
    cmdToExecute.CommandType = System.Data.CommandType.StoredProcedure

    ' define the SqlConnection-Object, to open a connection to Sql-Server
    cmdToExecute.Connection = m_scoMainConnection

    ' Everything that can fail sits inside Try, so the Finally block closes a locally created
    ' connection and disposes the command on every path.
    Try

      ' The arguments before the value are size, direction, nullability, precision, scale, source
      ' column and row version. Precision 10 matches Int, 23 with scale 3 matches DateTime, and 1
      ' matches Bit. Source column and row version matter only to data adapters, not to this
      ' direct execution.
      cmdToExecute.Parameters.Add(New SqlParameter("@iblvfunktion", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, True, System.Convert.ToByte(10), System.Convert.ToByte(0), "", System.Data.DataRowVersion.Proposed, m_iBlvfunktion))
      cmdToExecute.Parameters.Add(New SqlParameter("@iblvdokumenttypnr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, True, System.Convert.ToByte(10), System.Convert.ToByte(0), "", System.Data.DataRowVersion.Proposed, m_iBlvdokumenttypnr))
      cmdToExecute.Parameters.Add(New SqlParameter("@daerstellt_am", System.Data.SqlDbType.DateTime, 8, System.Data.ParameterDirection.Input, True, System.Convert.ToByte(23), System.Convert.ToByte(3), "", System.Data.DataRowVersion.Proposed, m_daErstellt_am))
      cmdToExecute.Parameters.Add(New SqlParameter("@damutiert_am", System.Data.SqlDbType.DateTime, 8, System.Data.ParameterDirection.Input, True, System.Convert.ToByte(23), System.Convert.ToByte(3), "", System.Data.DataRowVersion.Proposed, m_daMutiert_am))
      cmdToExecute.Parameters.Add(New SqlParameter("@baktiv", System.Data.SqlDbType.Bit, 1, System.Data.ParameterDirection.Input, True, System.Convert.ToByte(1), System.Convert.ToByte(0), "", System.Data.DataRowVersion.Proposed, m_bAktiv))
      cmdToExecute.Parameters.Add(New SqlParameter("@imandantnr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, True, System.Convert.ToByte(10), System.Convert.ToByte(0), "", System.Data.DataRowVersion.Proposed, m_iMandantnr))
      cmdToExecute.Parameters.Add(New SqlParameter("@imutierer", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, True, System.Convert.ToByte(10), System.Convert.ToByte(0), "", System.Data.DataRowVersion.Proposed, m_iMutierer))
      ' A Null string field reaches the procedure as NULL, not as an empty string.
      cmdToExecute.Parameters.Add(New SqlParameter("@stxtGrundlage1", System.Data.SqlDbType.VarChar, 255, System.Data.ParameterDirection.Input, True, System.Convert.ToByte(0), System.Convert.ToByte(0), "", System.Data.DataRowVersion.Proposed, m_sTxtGrundlage1))
      cmdToExecute.Parameters.Add(New SqlParameter("@stxtGrundlage2", System.Data.SqlDbType.VarChar, 255, System.Data.ParameterDirection.Input, True, System.Convert.ToByte(0), System.Convert.ToByte(0), "", System.Data.DataRowVersion.Proposed, m_sTxtGrundlage2))
      cmdToExecute.Parameters.Add(New SqlParameter("@stxtGrundlage3", System.Data.SqlDbType.VarChar, 255, System.Data.ParameterDirection.Input, True, System.Convert.ToByte(0), System.Convert.ToByte(0), "", System.Data.DataRowVersion.Proposed, m_sTxtGrundlage3))
      cmdToExecute.Parameters.Add(New SqlParameter("@stxtGrundlage4", System.Data.SqlDbType.VarChar, 255, System.Data.ParameterDirection.Input, True, System.Convert.ToByte(0), System.Convert.ToByte(0), "", System.Data.DataRowVersion.Proposed, m_sTxtGrundlage4))
      cmdToExecute.Parameters.Add(New SqlParameter("@stxtArt1", System.Data.SqlDbType.VarChar, 255, System.Data.ParameterDirection.Input, True, System.Convert.ToByte(0), System.Convert.ToByte(0), "", System.Data.DataRowVersion.Proposed, m_sTxtArt1))
      cmdToExecute.Parameters.Add(New SqlParameter("@stxtArt2", System.Data.SqlDbType.VarChar, 255, System.Data.ParameterDirection.Input, True, System.Convert.ToByte(0), System.Convert.ToByte(0), "", System.Data.DataRowVersion.Proposed, m_sTxtArt2))
      cmdToExecute.Parameters.Add(New SqlParameter("@stxtForm1", System.Data.SqlDbType.VarChar, 255, System.Data.ParameterDirection.Input, True, System.Convert.ToByte(0), System.Convert.ToByte(0), "", System.Data.DataRowVersion.Proposed, m_sTxtForm1))
      cmdToExecute.Parameters.Add(New SqlParameter("@stxtForm2", System.Data.SqlDbType.VarChar, 255, System.Data.ParameterDirection.Input, True, System.Convert.ToByte(0), System.Convert.ToByte(0), "", System.Data.DataRowVersion.Proposed, m_sTxtForm2))
      cmdToExecute.Parameters.Add(New SqlParameter("@stxtbeilage1", System.Data.SqlDbType.VarChar, 255, System.Data.ParameterDirection.Input, True, System.Convert.ToByte(0), System.Convert.ToByte(0), "", System.Data.DataRowVersion.Proposed, m_sTxtbeilage1))
      cmdToExecute.Parameters.Add(New SqlParameter("@stxtbeilage2", System.Data.SqlDbType.VarChar, 255, System.Data.ParameterDirection.Input, True, System.Convert.ToByte(0), System.Convert.ToByte(0), "", System.Data.DataRowVersion.Proposed, m_sTxtbeilage2))
      cmdToExecute.Parameters.Add(New SqlParameter("@stxtQuittung1", System.Data.SqlDbType.VarChar, 255, System.Data.ParameterDirection.Input, True, System.Convert.ToByte(0), System.Convert.ToByte(0), "", System.Data.DataRowVersion.Proposed, m_sTxtQuittung1))
      cmdToExecute.Parameters.Add(New SqlParameter("@stxtQuittung2", System.Data.SqlDbType.VarChar, 255, System.Data.ParameterDirection.Input, True, System.Convert.ToByte(0), System.Convert.ToByte(0), "", System.Data.DataRowVersion.Proposed, m_sTxtQuittung2))
      ' Output only: the procedure supplies the key, and the value is read back after execution.
      cmdToExecute.Parameters.Add(New SqlParameter("@iblvparamnr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Output, True, System.Convert.ToByte(10), System.Convert.ToByte(0), "", System.Data.DataRowVersion.Proposed, m_iBlvparamnr))
      ' Each method in this class adds this status output and reads it back after execution.
      cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Output, True, System.Convert.ToByte(10), System.Convert.ToByte(0), "", System.Data.DataRowVersion.Proposed, m_iErrorCode))

      ' When this object owns its connection, it opens the connection here and closes it in
      ' Finally. A provider connection is used in the state the provider left it, and
      ' ExecuteNonQuery needs it to be open already.
      If m_bMainConnectionIsCreatedLocal = True Then
        ' The Sql-Server-Connection has to be opened
        m_scoMainConnection.Open()
      Else
        ' SqlClient refuses to run a command on a connection with an open transaction unless the
        ' command is enlisted in it, so the provider's current transaction is attached. The work
        ' then commits or rolls back with that transaction, not here.
        If m_cpMainConnectionProvider.bIsTransactionPending Then cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
      End If

      ' Executing the SqlCommand
      cmdToExecute.ExecuteNonQuery()
      ' Storing the returned key lets a later Update, Delete or SelectOne on this instance target
      ' the row just created.
      m_iBlvparamnr = CInt(CType(cmdToExecute.Parameters("@iblvparamnr").Value, SqlInt32))

      ' Output values are available only once execution has finished, so the status is read after
      ' ExecuteNonQuery.
      m_iErrorCode = CInt(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlInt32))

      ' Only zero counts as success. For example, a status of 1 produces a message ending in
      ' "ErrorCode: 1", which the Catch below then wraps.
      If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
        Throw New Exception("Stored Procedure 'pr_edex_bl_edex_bl_parameter_Insert' reported the ErrorCode: " + m_iErrorCode.ToString)
      End If

      Return True

    Catch ex As Exception

      ' Wraps every failure, whether from SqlClient or from the status check above. Callers see
      ' this method's name in the outer message and the original cause as InnerException.
      Throw New Exception("clsEdex_bl_parameter::Insert::Error occured.", ex)

    Finally
      ' Runs after success and after an exception. A provider-owned connection is left open for
      ' the provider to manage.
      If m_bMainConnectionIsCreatedLocal = True Then
        ' The Sql-Server-Connection has to be closed
        m_scoMainConnection.Close()
      End If

      ' Clean up
      cmdToExecute.Dispose()
    End Try

  End Function


  ''' <summary>
  ''' Overwrites the row selected by the key field with the current value of every field, including
  ''' fields the caller never set, which go as NULL. To change only some columns, load the row with
  ''' SelectOne first. Like Insert, it returns True or throws.
  ''' </summary>
  Public Overrides Function Update() As Boolean

    ' to be able to call: ExecuteNonQuery
    Dim cmdToExecute As SqlCommand = New SqlCommand

    ' The name of the stored procedure
    cmdToExecute.CommandText = "dbo.[pr_edex_bl_edex_bl_parameter_Update]"

    ' The command-type. You can also use "Text", then you have to write transact-sql
    cmdToExecute.CommandType = System.Data.CommandType.StoredProcedure

    ' define the SqlConnection-Object, to open a connection to Sql-Server
    cmdToExecute.Connection = m_scoMainConnection

    Try

      ' The key selects the row and is declared non-nullable. A value set through the iBlvparamnr
      ' property always has a value, because the setter rejects Null.
      cmdToExecute.Parameters.Add(New SqlParameter("@iblvparamnr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, System.Convert.ToByte(10), System.Convert.ToByte(0), "", System.Data.DataRowVersion.Proposed, m_iBlvparamnr))
      cmdToExecute.Parameters.Add(New SqlParameter("@iblvfunktion", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, True, System.Convert.ToByte(10), System.Convert.ToByte(0), "", System.Data.DataRowVersion.Proposed, m_iBlvfunktion))
      cmdToExecute.Parameters.Add(New SqlParameter("@iblvdokumenttypnr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, True, System.Convert.ToByte(10), System.Convert.ToByte(0), "", System.Data.DataRowVersion.Proposed, m_iBlvdokumenttypnr))
      cmdToExecute.Parameters.Add(New SqlParameter("@daerstellt_am", System.Data.SqlDbType.DateTime, 8, System.Data.ParameterDirection.Input, True, System.Convert.ToByte(23), System.Convert.ToByte(3), "", System.Data.DataRowVersion.Proposed, m_daErstellt_am))
      cmdToExecute.Parameters.Add(New SqlParameter("@damutiert_am", System.Data.SqlDbType.DateTime, 8, System.Data.ParameterDirection.Input, True, System.Convert.ToByte(23), System.Convert.ToByte(3), "", System.Data.DataRowVersion.Proposed, m_daMutiert_am))
      cmdToExecute.Parameters.Add(New SqlParameter("@baktiv", System.Data.SqlDbType.Bit, 1, System.Data.ParameterDirection.Input, True, System.Convert.ToByte(1), System.Convert.ToByte(0), "", System.Data.DataRowVersion.Proposed, m_bAktiv))
      cmdToExecute.Parameters.Add(New SqlParameter("@imandantnr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, True, System.Convert.ToByte(10), System.Convert.ToByte(0), "", System.Data.DataRowVersion.Proposed, m_iMandantnr))
      cmdToExecute.Parameters.Add(New SqlParameter("@imutierer", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, True, System.Convert.ToByte(10), System.Convert.ToByte(0), "", System.Data.DataRowVersion.Proposed, m_iMutierer))
      cmdToExecute.Parameters.Add(New SqlParameter("@stxtGrundlage1", System.Data.SqlDbType.VarChar, 255, System.Data.ParameterDirection.Input, True, System.Convert.ToByte(0), System.Convert.ToByte(0), "", System.Data.DataRowVersion.Proposed, m_sTxtGrundlage1))
      cmdToExecute.Parameters.Add(New SqlParameter("@stxtGrundlage2", System.Data.SqlDbType.VarChar, 255, System.Data.ParameterDirection.Input, True, System.Convert.ToByte(0), System.Convert.ToByte(0), "", System.Data.DataRowVersion.Proposed, m_sTxtGrundlage2))
      cmdToExecute.Parameters.Add(New SqlParameter("@stxtGrundlage3", System.Data.SqlDbType.VarChar, 255, System.Data.ParameterDirection.Input, True, System.Convert.ToByte(0), System.Convert.ToByte(0), "", System.Data.DataRowVersion.Proposed, m_sTxtGrundlage3))
      cmdToExecute.Parameters.Add(New SqlParameter("@stxtGrundlage4", System.Data.SqlDbType.VarChar, 255, System.Data.ParameterDirection.Input, True, System.Convert.ToByte(0), System.Convert.ToByte(0), "", System.Data.DataRowVersion.Proposed, m_sTxtGrundlage4))
      cmdToExecute.Parameters.Add(New SqlParameter("@stxtArt1", System.Data.SqlDbType.VarChar, 255, System.Data.ParameterDirection.Input, True, System.Convert.ToByte(0), System.Convert.ToByte(0), "", System.Data.DataRowVersion.Proposed, m_sTxtArt1))
      cmdToExecute.Parameters.Add(New SqlParameter("@stxtArt2", System.Data.SqlDbType.VarChar, 255, System.Data.ParameterDirection.Input, True, System.Convert.ToByte(0), System.Convert.ToByte(0), "", System.Data.DataRowVersion.Proposed, m_sTxtArt2))
      cmdToExecute.Parameters.Add(New SqlParameter("@stxtForm1", System.Data.SqlDbType.VarChar, 255, System.Data.ParameterDirection.Input, True, System.Convert.ToByte(0), System.Convert.ToByte(0), "", System.Data.DataRowVersion.Proposed, m_sTxtForm1))
      cmdToExecute.Parameters.Add(New SqlParameter("@stxtForm2", System.Data.SqlDbType.VarChar, 255, System.Data.ParameterDirection.Input, True, System.Convert.ToByte(0), System.Convert.ToByte(0), "", System.Data.DataRowVersion.Proposed, m_sTxtForm2))
      cmdToExecute.Parameters.Add(New SqlParameter("@stxtbeilage1", System.Data.SqlDbType.VarChar, 255, System.Data.ParameterDirection.Input, True, System.Convert.ToByte(0), System.Convert.ToByte(0), "", System.Data.DataRowVersion.Proposed, m_sTxtbeilage1))
      cmdToExecute.Parameters.Add(New SqlParameter("@stxtbeilage2", System.Data.SqlDbType.VarChar, 255, System.Data.ParameterDirection.Input, True, System.Convert.ToByte(0), System.Convert.ToByte(0), "", System.Data.DataRowVersion.Proposed, m_sTxtbeilage2))
      cmdToExecute.Parameters.Add(New SqlParameter("@stxtQuittung1", System.Data.SqlDbType.VarChar, 255, System.Data.ParameterDirection.Input, True, System.Convert.ToByte(0), System.Convert.ToByte(0), "", System.Data.DataRowVersion.Proposed, m_sTxtQuittung1))
      cmdToExecute.Parameters.Add(New SqlParameter("@stxtQuittung2", System.Data.SqlDbType.VarChar, 255, System.Data.ParameterDirection.Input, True, System.Convert.ToByte(0), System.Convert.ToByte(0), "", System.Data.DataRowVersion.Proposed, m_sTxtQuittung2))
      ' Unlike Insert, no key output is added, because the key does not change.
      cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Output, True, System.Convert.ToByte(10), System.Convert.ToByte(0), "", System.Data.DataRowVersion.Proposed, m_iErrorCode))

      If m_bMainConnectionIsCreatedLocal = True Then
        ' The Sql-Server-Connection has to be opened
        m_scoMainConnection.Open()
      Else
        If m_cpMainConnectionProvider.bIsTransactionPending Then cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
      End If
      ' Executing the SqlCommand
      cmdToExecute.ExecuteNonQuery()
      m_iErrorCode = CInt(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlInt32))

      ' Same rule as Insert: only 0 is success, and the exception thrown here is wrapped by the
      ' Catch below.
      If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
        Throw New Exception("Stored Procedure 'pr_edex_bl_edex_bl_parameter_Update' reported the ErrorCode: " + m_iErrorCode.ToString)
      End If

      Return True

    Catch ex As Exception

      Throw New Exception("clsEdex_bl_parameter::Update::Error occured.", ex)

    Finally
      If m_bMainConnectionIsCreatedLocal = True Then
        ' The Sql-Server-Connection has to be closed
        m_scoMainConnection.Close()
      End If

      ' Clean up
      cmdToExecute.Dispose()
    End Try

  End Function


  ''' <summary>
  ''' Removes the row selected by the key field, sending only the key and reading only the status.
  ''' The other fields of this instance keep their values afterwards.
  ''' </summary>
  Public Overrides Function Delete() As Boolean

    ' to be able to call: ExecuteNonQuery
    Dim cmdToExecute As SqlCommand = New SqlCommand

    ' The name of the stored procedure
    cmdToExecute.CommandText = "dbo.[pr_edex_bl_edex_bl_parameter_Delete]"

    ' The command-type. You can also use "Text", then you have to write transact-sql
    cmdToExecute.CommandType = System.Data.CommandType.StoredProcedure

    ' define the SqlConnection-Object, to open a connection to Sql-Server
    cmdToExecute.Connection = m_scoMainConnection

    Try

      ' Only the key is needed, so setting iBlvparamnr alone is enough before calling Delete.
      cmdToExecute.Parameters.Add(New SqlParameter("@iblvparamnr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, System.Convert.ToByte(10), System.Convert.ToByte(0), "", System.Data.DataRowVersion.Proposed, m_iBlvparamnr))
      cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Output, True, System.Convert.ToByte(10), System.Convert.ToByte(0), "", System.Data.DataRowVersion.Proposed, m_iErrorCode))

      If m_bMainConnectionIsCreatedLocal = True Then
        ' The Sql-Server-Connection has to be opened
        m_scoMainConnection.Open()
      Else
        ' Without a pending transaction, the command runs on its own and SQL Server commits it
        ' immediately.
        If m_cpMainConnectionProvider.bIsTransactionPending Then cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
      End If

      ' Executing the SqlCommand
      cmdToExecute.ExecuteNonQuery()
      m_iErrorCode = CInt(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlInt32))

      If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
        Throw New Exception("Stored Procedure 'pr_edex_bl_edex_bl_parameter_Delete' reported the ErrorCode: " + m_iErrorCode.ToString)
      End If

      Return True

    Catch ex As Exception

      Throw New Exception("clsEdex_bl_parameter::Delete::Error occured.", ex)

    Finally
      If m_bMainConnectionIsCreatedLocal = True Then
        ' The Sql-Server-Connection has to be closed
        m_scoMainConnection.Close()
      End If

      ' Clean up
      cmdToExecute.Dispose()
    End Try

  End Function


  ''' <summary>
  ''' Loads the row selected by the key field into this instance's fields and also returns the
  ''' fetched rows as a DataTable named edex_bl_parameter. If no row comes back, the fields keep
  ''' their previous values and the table is empty. Callers must check Rows.Count to learn whether
  ''' the row exists.
  ''' </summary>
  Public Overrides Function SelectOne() As DataTable

    ' to be able to call: ExecuteNonQuery
    Dim cmdToExecute As SqlCommand = New SqlCommand

    ' The name of the stored procedure
    cmdToExecute.CommandText = "dbo.[pr_edex_bl_edex_bl_parameter_SelectOne]"

    ' The command-type. You can also use "Text", then you have to write transact-sql
    cmdToExecute.CommandType = System.Data.CommandType.StoredProcedure

    ' to get the records invoked.
    Dim resultDataTable As New Data.DataTable("edex_bl_parameter")

    ' to fetch and fill the records into a DataTable-Object
    Dim sdaFillingDataAdapter As New SqlDataAdapter(cmdToExecute)

    ' define the SqlConnection-Object, to open a connection to Sql-Server
    cmdToExecute.Connection = m_scoMainConnection

    Try

      ' Only the key goes in; every other field is filled from the result.
      cmdToExecute.Parameters.Add(New SqlParameter("@iblvparamnr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, System.Convert.ToByte(10), System.Convert.ToByte(0), "", System.Data.DataRowVersion.Proposed, m_iBlvparamnr))


      cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Output, True, System.Convert.ToByte(10), System.Convert.ToByte(0), "", System.Data.DataRowVersion.Proposed, m_iErrorCode))


      ' Fill opens and closes a closed connection by itself and leaves an open one open. Opening
      ' it here keeps it open until the Finally block closes it.
      If m_bMainConnectionIsCreatedLocal = True Then
        ' The Sql-Server-Connection has to be opened
        m_scoMainConnection.Open()
      Else
        If m_cpMainConnectionProvider.bIsTransactionPending Then cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
      End If

      ' Fill runs the procedure and closes its reader before returning. Output parameters are set
      ' only after the reader closes, which is why @iErrorCode is read after this line.
      sdaFillingDataAdapter.[Fill](resultDataTable)

      ' iErrorCode
      m_iErrorCode = CInt(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlInt32))
      If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
        Throw New Exception("Stored Procedure 'pr_edex_bl_edex_bl_parameter_SelectOne' reported the ErrorCode: " + m_iErrorCode.ToString)
      End If

      ' Only the first row is copied into the fields. Any further rows appear only in the returned
      ' table.
      If resultDataTable.Rows.Count > 0 Then

        ' The key is converted without a DBNull test, in line with the setter's rule that the key
        ' is never Null.
        m_iBlvparamnr = CInt(resultDataTable.Rows(0)("blvparamnr"))

        ' Each nullable column follows the same pattern. DBNull becomes the Null of the field's
        ' SqlTypes structure. Anything else is converted with CInt, CDate, CBool or CStr and then
        ' converted implicitly into that structure.
        If resultDataTable.Rows(0)("blvfunktion") Is DBNull.Value Then
          m_iBlvfunktion = SqlInt32.Null
        Else
          m_iBlvfunktion = CInt(resultDataTable.Rows(0)("blvfunktion"))
        End If

        If resultDataTable.Rows(0)("blvdokumenttypnr") Is DBNull.Value Then
          m_iBlvdokumenttypnr = SqlInt32.Null
        Else
          m_iBlvdokumenttypnr = CInt(resultDataTable.Rows(0)("blvdokumenttypnr"))
        End If

        If resultDataTable.Rows(0)("erstellt_am") Is DBNull.Value Then
          m_daErstellt_am = SqlDateTime.Null
        Else
          m_daErstellt_am = CDate(resultDataTable.Rows(0)("erstellt_am"))
        End If

        If resultDataTable.Rows(0)("mutiert_am") Is DBNull.Value Then
          m_daMutiert_am = SqlDateTime.Null
        Else
          m_daMutiert_am = CDate(resultDataTable.Rows(0)("mutiert_am"))
        End If

        If resultDataTable.Rows(0)("aktiv") Is DBNull.Value Then
          m_bAktiv = SqlBoolean.Null
        Else
          ' A stored NULL stays SqlBoolean.Null instead of becoming False, so the field keeps
          ' three states.
          m_bAktiv = CBool(resultDataTable.Rows(0)("aktiv"))
        End If

        If resultDataTable.Rows(0)("mandantnr") Is DBNull.Value Then
          m_iMandantnr = SqlInt32.Null
        Else
          m_iMandantnr = CInt(resultDataTable.Rows(0)("mandantnr"))
        End If

        If resultDataTable.Rows(0)("mutierer") Is DBNull.Value Then
          m_iMutierer = SqlInt32.Null
        Else
          m_iMutierer = CInt(resultDataTable.Rows(0)("mutierer"))
        End If

        ' An empty string stays distinct from Null here, because only DBNull maps to
        ' SqlString.Null.
        If resultDataTable.Rows(0)("txtGrundlage1") Is DBNull.Value Then
          m_sTxtGrundlage1 = SqlString.Null
        Else
          m_sTxtGrundlage1 = CStr(resultDataTable.Rows(0)("txtGrundlage1"))
        End If

        If resultDataTable.Rows(0)("txtGrundlage2") Is DBNull.Value Then
          m_sTxtGrundlage2 = SqlString.Null
        Else
          m_sTxtGrundlage2 = CStr(resultDataTable.Rows(0)("txtGrundlage2"))
        End If

        If resultDataTable.Rows(0)("txtGrundlage3") Is DBNull.Value Then
          m_sTxtGrundlage3 = SqlString.Null
        Else
          m_sTxtGrundlage3 = CStr(resultDataTable.Rows(0)("txtGrundlage3"))
        End If

        If resultDataTable.Rows(0)("txtGrundlage4") Is DBNull.Value Then
          m_sTxtGrundlage4 = SqlString.Null
        Else
          m_sTxtGrundlage4 = CStr(resultDataTable.Rows(0)("txtGrundlage4"))
        End If

        If resultDataTable.Rows(0)("txtArt1") Is DBNull.Value Then
          m_sTxtArt1 = SqlString.Null
        Else
          m_sTxtArt1 = CStr(resultDataTable.Rows(0)("txtArt1"))
        End If

        If resultDataTable.Rows(0)("txtArt2") Is DBNull.Value Then
          m_sTxtArt2 = SqlString.Null
        Else
          m_sTxtArt2 = CStr(resultDataTable.Rows(0)("txtArt2"))
        End If

        If resultDataTable.Rows(0)("txtForm1") Is DBNull.Value Then
          m_sTxtForm1 = SqlString.Null
        Else
          m_sTxtForm1 = CStr(resultDataTable.Rows(0)("txtForm1"))
        End If

        If resultDataTable.Rows(0)("txtForm2") Is DBNull.Value Then
          m_sTxtForm2 = SqlString.Null
        Else
          m_sTxtForm2 = CStr(resultDataTable.Rows(0)("txtForm2"))
        End If

        If resultDataTable.Rows(0)("txtbeilage1") Is DBNull.Value Then
          m_sTxtbeilage1 = SqlString.Null
        Else
          m_sTxtbeilage1 = CStr(resultDataTable.Rows(0)("txtbeilage1"))
        End If

        If resultDataTable.Rows(0)("txtbeilage2") Is DBNull.Value Then
          m_sTxtbeilage2 = SqlString.Null
        Else
          m_sTxtbeilage2 = CStr(resultDataTable.Rows(0)("txtbeilage2"))
        End If

        If resultDataTable.Rows(0)("txtQuittung1") Is DBNull.Value Then
          m_sTxtQuittung1 = SqlString.Null
        Else
          m_sTxtQuittung1 = CStr(resultDataTable.Rows(0)("txtQuittung1"))
        End If

        If resultDataTable.Rows(0)("txtQuittung2") Is DBNull.Value Then
          m_sTxtQuittung2 = SqlString.Null
        Else
          m_sTxtQuittung2 = CStr(resultDataTable.Rows(0)("txtQuittung2"))
        End If

      End If

      ' Return the result as DataTable
      SelectOne = resultDataTable

    Catch ex As Exception
      ' Wrapped like the other methods. If the failure happens partway through the copy, the
      ' fields already assigned keep their new values.
      Throw New Exception("clsEdex_bl_parameter::SelectOne::Error occured.", ex)

    Finally
      If m_bMainConnectionIsCreatedLocal = True Then
        ' The Sql-Server-Connection has to be closed
        m_scoMainConnection.Close()
      End If

      ' Clean up
      cmdToExecute.Dispose()
      ' The adapter and the command are both disposed, after the connection has been closed.
      sdaFillingDataAdapter.Dispose()
    End Try

  End Function


  ''' <summary>
  ''' Returns every row the procedure yields as a DataTable. All fields of this instance, including
  ''' the key, stay unchanged.
  ''' </summary>
  Public Overrides Function SelectAll() As DataTable

    ' to be able to call: ExecuteNonQuery
    Dim cmdToExecute As SqlCommand = New SqlCommand

    ' The name of the stored procedure
    cmdToExecute.CommandText = "dbo.[pr_edex_bl_edex_bl_parameter_SelectAll]"

    ' The command-type. You can also use "Text", then you have to write transact-sql
    cmdToExecute.CommandType = System.Data.CommandType.StoredProcedure

    ' to get the records invoked.
    Dim resultDataTable As New Data.DataTable("edex_bl_parameter")

    ' to fetch and fill the records into a DataTable-Object
    Dim sdaFillingDataAdapter As New SqlDataAdapter(cmdToExecute)

    ' define the SqlConnection-Object, to open a connection to Sql-Server
    cmdToExecute.Connection = m_scoMainConnection

    Try

      ' The status is the only parameter; no filter is passed, so the procedure alone decides
      ' which rows come back.
      cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Output, True, System.Convert.ToByte(10), System.Convert.ToByte(0), "", System.Data.DataRowVersion.Proposed, m_iErrorCode))

      If m_bMainConnectionIsCreatedLocal = True Then
        ' The Sql-Server-Connection has to be opened
        m_scoMainConnection.Open()
      Else
        If m_cpMainConnectionProvider.bIsTransactionPending Then cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
      End If

      ' Same order as SelectOne: the status can be read only after Fill has closed its reader.
      sdaFillingDataAdapter.[Fill](resultDataTable)
      m_iErrorCode = CInt(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlInt32))

      If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
        Throw New Exception("Stored Procedure 'pr_edex_bl_edex_bl_parameter_SelectAll' reported the ErrorCode: " + m_iErrorCode.ToString)
      End If

      ' An empty table is a valid result and is returned, not treated as an error.
      Return resultDataTable

    Catch ex As Exception
      Throw New Exception("clsEdex_bl_parameter::SelectAll::Error occured.", ex)

    Finally
      If m_bMainConnectionIsCreatedLocal = True Then
        ' The Sql-Server-Connection has to be closed
        m_scoMainConnection.Close()
      End If

      ' Clean up
      cmdToExecute.Dispose()
      sdaFillingDataAdapter.Dispose()
    End Try

  End Function


#End Region

#Region "properties"


  ''' <summary>
  ''' The only property with a guard. Update, Delete and SelectOne declare the key non-nullable and
  ''' use it to pick the row, so SqlInt32.Null throws ArgumentOutOfRangeException. Any non-null
  ''' value, including 0 or a negative number, is accepted.
  ''' </summary>
  Public Property iBlvparamnr() As SqlInt32
    Get
      Return m_iBlvparamnr
    End Get
    Set(ByVal Value As SqlInt32)
      If Value.IsNull Then
        Throw New ArgumentOutOfRangeException("iBlvparamnr", "iBlvparamnr can't be NULL")
      Else
        m_iBlvparamnr = Value
      End If
    End Set
  End Property

  ''' <summary>
  ''' This and the remaining properties pass values straight through without checks. Null is allowed
  ''' and is sent to the procedures as NULL.
  ''' </summary>
  Public Property iBlvfunktion() As SqlInt32
    Get
      Return m_iBlvfunktion
    End Get
    Set(ByVal Value As SqlInt32)
      m_iBlvfunktion = Value
    End Set
  End Property

  Public Property iBlvdokumenttypnr() As SqlInt32
    Get
      Return m_iBlvdokumenttypnr
    End Get
    Set(ByVal Value As SqlInt32)
      m_iBlvdokumenttypnr = Value
    End Set
  End Property

  ''' <summary>
  ''' This class never sets either timestamp itself; Insert and Update send whatever the caller puts
  ''' here.
  ''' </summary>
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

  ''' <summary>
  ''' SqlBoolean has three states, and leaving it Null sends NULL rather than False.
  ''' </summary>
  Public Property bAktiv() As SqlBoolean
    Get
      Return m_bAktiv
    End Get
    Set(ByVal Value As SqlBoolean)
      m_bAktiv = Value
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

  Public Property iMutierer() As SqlInt32
    Get
      Return m_iMutierer
    End Get
    Set(ByVal Value As SqlInt32)
      m_iMutierer = Value
    End Set
  End Property

  ''' <summary>
  ''' The string properties accept any length, but Insert and Update declare these parameters with
  ''' size 255, so longer text is cut there.
  ''' </summary>
  Public Property sTxtGrundlage1() As SqlString
    Get
      Return m_sTxtGrundlage1
    End Get
    Set(ByVal Value As SqlString)
      m_sTxtGrundlage1 = Value
    End Set
  End Property

  Public Property sTxtGrundlage2() As SqlString
    Get
      Return m_sTxtGrundlage2
    End Get
    Set(ByVal Value As SqlString)
      m_sTxtGrundlage2 = Value
    End Set
  End Property

  Public Property sTxtGrundlage3() As SqlString
    Get
      Return m_sTxtGrundlage3
    End Get
    Set(ByVal Value As SqlString)
      m_sTxtGrundlage3 = Value
    End Set
  End Property

  Public Property sTxtGrundlage4() As SqlString
    Get
      Return m_sTxtGrundlage4
    End Get
    Set(ByVal Value As SqlString)
      m_sTxtGrundlage4 = Value
    End Set
  End Property

  Public Property sTxtArt1() As SqlString
    Get
      Return m_sTxtArt1
    End Get
    Set(ByVal Value As SqlString)
      m_sTxtArt1 = Value
    End Set
  End Property

  Public Property sTxtArt2() As SqlString
    Get
      Return m_sTxtArt2
    End Get
    Set(ByVal Value As SqlString)
      m_sTxtArt2 = Value
    End Set
  End Property

  Public Property sTxtForm1() As SqlString
    Get
      Return m_sTxtForm1
    End Get
    Set(ByVal Value As SqlString)
      m_sTxtForm1 = Value
    End Set
  End Property

  Public Property sTxtForm2() As SqlString
    Get
      Return m_sTxtForm2
    End Get
    Set(ByVal Value As SqlString)
      m_sTxtForm2 = Value
    End Set
  End Property

  Public Property sTxtbeilage1() As SqlString
    Get
      Return m_sTxtbeilage1
    End Get
    Set(ByVal Value As SqlString)
      m_sTxtbeilage1 = Value
    End Set
  End Property

  Public Property sTxtbeilage2() As SqlString
    Get
      Return m_sTxtbeilage2
    End Get
    Set(ByVal Value As SqlString)
      m_sTxtbeilage2 = Value
    End Set
  End Property

  Public Property sTxtQuittung1() As SqlString
    Get
      Return m_sTxtQuittung1
    End Get
    Set(ByVal Value As SqlString)
      m_sTxtQuittung1 = Value
    End Set
  End Property

  Public Property sTxtQuittung2() As SqlString
    Get
      Return m_sTxtQuittung2
    End Get
    Set(ByVal Value As SqlString)
      m_sTxtQuittung2 = Value
    End Set
  End Property

#End Region

End Class
End Namespace
