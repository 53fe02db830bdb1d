' Maps one row of the EDEX_Favoriten table to an object and moves it to and from SQL Server
' through five stored procedures: insert, update, delete, select-one and select-all. Callers set
' the public properties, which only store values in the private Sql-typed fields, and then call a
' method. Each method builds a SqlCommand from those fields, runs it on the connection held by the
' base class, reads the @iErrorCode output and turns any non-zero code into an exception. Insert
' writes the generated key back into the key field, and SelectOne copies the first returned row
' into the fields, so both change the object's state for later calls. Update, Delete and SelectOne
' look the row up by that key, so it must be set first, by Insert, SelectOne or the property.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Namespace edokadb

    ''' <summary>
    ''' Inherits the main connection, the flag that says whether that connection was created
    ''' locally, the connection provider and the error code field from clsDBInteractionBase. All
    ''' five data methods override members declared there and follow one pattern: add parameters,
    ''' open the connection or enlist in a transaction, execute, check the error code, then clean up
    ''' in Finally.
    ''' </summary>
    Public Class clsEDEX_Favoriten
        Inherits clsDBInteractionBase
#Region "Member variables"
        ' Primary Members
        Private m_bStddp As SqlBoolean
        ''' <summary>
        ''' The fields use Sql types rather than plain .NET types so that each column can hold Null.
        ''' A field that is never assigned stays at the structure's default, which is the Null
        ''' value, and is sent to the procedures as database NULL.
        ''' </summary>
        Private m_bDp As SqlBoolean
        Private m_bStrukturelement As SqlBoolean
        Private m_bAktiv As SqlBoolean
        Private m_daMutiert_am As SqlDateTime
        Private m_daErstellt_am As SqlDateTime
        Private m_iNreintrag As SqlInt32
        Private m_iMandantnr As SqlInt32
        Private m_iSprache As SqlInt32
        Private m_iMutierer As SqlInt32
        Private m_iDtnr_dpnr As SqlInt32
        Private m_iImageindexopen As SqlInt32
        Private m_iImageindex As SqlInt32
        Private m_iMitarbeiternr As SqlInt32
        Private m_iParentid As SqlInt32
        Private m_iSort As SqlInt32
        ''' <summary>
        ''' Sent as VarChar with Size 50, so SqlClient transmits at most 50 characters of this
        ''' value.
        ''' </summary>
        Private m_sBezeichnung As SqlString
#End Region
#Region "Methods"

        ''' <summary>
        ''' Sends every field except the key to the insert procedure and, on success, stores the key
        ''' the procedure generates in m_iNreintrag. The method either returns True or throws; no
        ''' path returns False, so callers learn of a failure only through the exception.
        ''' </summary>
        Public Overrides Function Insert() As Boolean
            Dim cmdToExecute As SqlCommand
            cmdToExecute = New SqlCommand
            With cmdToExecute
                ' With CommandType.StoredProcedure, SqlClient binds parameters by name. The order
                ' of the Add calls below therefore does not have to match the procedure's
                ' parameter list, but each name must match.
                .CommandText = "dbo.[edex_pr_EDEX_Favoriten_Insert]"
                .CommandType = CommandType.StoredProcedure
                .Connection = m_scoMainConnection
                Dim prmToInsert As SqlParameter
                Try

                    'Setup parameter @sBezeichnung
                    prmToInsert = New SqlParameter("@sbezeichnung", SqlDbType.VarChar, 50, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sBezeichnung)
                    ' The Sql-typed field is passed as the value. When the field is Null, the
                    ' parameter goes out as database NULL.
                    .Parameters.Add(prmToInsert)

                    'Setup parameter @iParentid
                    prmToInsert = New SqlParameter("@iparentid", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iParentid)
                    .Parameters.Add(prmToInsert)

                    'Setup parameter @iSort
                    prmToInsert = New SqlParameter("@isort", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iSort)
                    .Parameters.Add(prmToInsert)

                    'Setup parameter @iImageindex
                    prmToInsert = New SqlParameter("@iimageindex", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iImageindex)
                    .Parameters.Add(prmToInsert)

                    'Setup parameter @iImageindexopen
                    prmToInsert = New SqlParameter("@iimageindexopen", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iImageindexopen)
                    .Parameters.Add(prmToInsert)

                    'Setup parameter @iDtnr_dpnr
                    prmToInsert = New SqlParameter("@idtnr_dpnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iDtnr_dpnr)
                    .Parameters.Add(prmToInsert)

                    'Setup parameter @bDp
                    prmToInsert = New SqlParameter("@bdp", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_bDp)
                    ' Bit parameters take the SqlBoolean directly, so True, False and Null can all
                    ' be sent.
                    .Parameters.Add(prmToInsert)

                    'Setup parameter @bStddp
                    prmToInsert = New SqlParameter("@bstddp", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_bStddp)
                    .Parameters.Add(prmToInsert)

                    'Setup parameter @iMitarbeiternr
                    prmToInsert = New SqlParameter("@imitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMitarbeiternr)
                    .Parameters.Add(prmToInsert)

                    'Setup parameter @bAktiv
                    prmToInsert = New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_bAktiv)
                    .Parameters.Add(prmToInsert)

                    'Setup parameter @daErstellt_am
                    prmToInsert = New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daErstellt_am)
                    ' Precision 23 and scale 3 are the metadata of SQL Server datetime. The value
                    ' itself comes only from the field.
                    .Parameters.Add(prmToInsert)

                    'Setup parameter @daMutiert_am
                    prmToInsert = New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daMutiert_am)
                    .Parameters.Add(prmToInsert)

                    'Setup parameter @iMutierer
                    prmToInsert = New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMutierer)
                    .Parameters.Add(prmToInsert)

                    'Setup parameter @iSprache
                    prmToInsert = New SqlParameter("@isprache", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iSprache)
                    .Parameters.Add(prmToInsert)

                    'Setup parameter @iMandantnr
                    prmToInsert = New SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMandantnr)
                    .Parameters.Add(prmToInsert)

                    'Setup parameter @bStrukturelement
                    prmToInsert = New SqlParameter("@bstrukturelement", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_bStrukturelement)
                    .Parameters.Add(prmToInsert)

                    'Setup parameter @iNreintrag
                    prmToInsert = New SqlParameter("@inreintrag", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iNreintrag)
                    ' Declared as Output, so whatever m_iNreintrag held before is not sent. The
                    ' procedure supplies the new key, which is read back after execution.
                    .Parameters.Add(prmToInsert)

                    'Setup parameter @iErrorCode
                    prmToInsert = New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode)
                    ' Also an Output parameter. The value read back replaces m_iErrorCode, so the
                    ' field reflects the latest call that reached execution.
                    .Parameters.Add(prmToInsert)

                    ' When this object created its own connection, it opens the connection here
                    ' and closes it in Finally. Otherwise the connection is not opened here and
                    ' must already be open, and the command enlists in the provider's transaction
                    ' only when one is pending.
                    If m_bMainConnectionIsCreatedLocal Then
                        'open connection
                        m_scoMainConnection.Open()
                    Else
                        ' Enlisting is required because SqlClient refuses to run a command on a
                        ' connection with an open transaction unless the command's Transaction is
                        ' set to that transaction. Without it, the insert would also not roll back
                        ' together with the caller's other work.
                        If Me.m_cpMainConnectionProvider.bIsTransactionPending Then .Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
                    End If

                    'Execute cmd
                    .ExecuteNonQuery()

                    ' The output arrives as an SqlInt32 because the parameter value was one.
                    ' Converting it to Int32 throws SqlNullValueException if the procedure left it
                    ' NULL, and that exception surfaces through the Catch below inside the
                    ' wrapping exception.
                    m_iNreintrag = New SqlInt32(CType(CType(.Parameters("@inreintrag").Value, SqlInt32), Int32))
                    ' The error code is read after the key but before the check. If the procedure
                    ' reports an error, m_iNreintrag may already hold whatever the procedure
                    ' returned.
                    m_iErrorCode = New SqlInt32(CType(CType(.Parameters("@iErrorCode").Value, SqlInt32), Int32))

                    'check ErrorCode does not equals 0
                    If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                        ' This throw is caught by the method's own Catch. The caller therefore
                        ' receives the generic wrapper message, with this text and the code in
                        ' InnerException.
                        Throw New System.Exception("Stored Procedure 'edex_pr_EDEX_Favoriten_Insert' reported the ErrorCode: " + m_iErrorCode.ToString())
                    End If

                    Return True

                Catch ex As System.Exception
                    ' Every failure, whether from parameter setup, the connection, execution or
                    ' the error-code check, is rethrown under one message that names the class and
                    ' method. The original exception and its stack trace stay in InnerException.
                    Throw New System.Exception("clsEDEX_Favoriten::Insert::Error occured.", ex)
                Finally
                    ' Runs on success and on failure alike. A shared connection is left open for
                    ' its owner; only a locally created one is closed.
                    If m_bMainConnectionIsCreatedLocal Then
                        m_scoMainConnection.Close()
                    End If
                    ' Disposes the command the With block refers to. The connection itself is not
                    ' disposed here.
                    .Dispose()
                End Try
            End With
        End Function

        ''' <summary>
        ''' Follows the same flow as Insert, but here the key is an input that identifies the row,
        ''' and every other field is sent as it stands. A field that was neither loaded by SelectOne
        ''' nor set through its property is still Null and reaches the procedure as NULL, so load
        ''' the row first when changing only some columns.
        ''' </summary>
        Public Overrides Function Update() As Boolean
            Dim cmdToExecute As SqlCommand
            cmdToExecute = New SqlCommand
            With cmdToExecute
                .CommandText = "dbo.[edex_pr_EDEX_Favoriten_Update]"
                .CommandType = CommandType.StoredProcedure
                .Connection = m_scoMainConnection
                Dim prmToInsert As SqlParameter
                Try

                    'Setup parameter @iNreintrag
                    prmToInsert = New SqlParameter("@inreintrag", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iNreintrag)
                    ' Declared as not nullable, unlike the data columns. The property setter
                    ' blocks Null, but a field that was never assigned or loaded is still Null and
                    ' would be sent that way.
                    .Parameters.Add(prmToInsert)

                    'Setup parameter @sBezeichnung
                    prmToInsert = New SqlParameter("@sbezeichnung", SqlDbType.VarChar, 50, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sBezeichnung)
                    .Parameters.Add(prmToInsert)

                    'Setup parameter @iParentid
                    prmToInsert = New SqlParameter("@iparentid", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iParentid)
                    .Parameters.Add(prmToInsert)

                    'Setup parameter @iSort
                    prmToInsert = New SqlParameter("@isort", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iSort)
                    .Parameters.Add(prmToInsert)

                    'Setup parameter @iImageindex
                    prmToInsert = New SqlParameter("@iimageindex", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iImageindex)
                    .Parameters.Add(prmToInsert)

                    'Setup parameter @iImageindexopen
                    prmToInsert = New SqlParameter("@iimageindexopen", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iImageindexopen)
                    .Parameters.Add(prmToInsert)

                    'Setup parameter @iDtnr_dpnr
                    prmToInsert = New SqlParameter("@idtnr_dpnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iDtnr_dpnr)
                    .Parameters.Add(prmToInsert)

                    'Setup parameter @bDp
                    prmToInsert = New SqlParameter("@bdp", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_bDp)
                    .Parameters.Add(prmToInsert)

                    'Setup parameter @bStddp
                    prmToInsert = New SqlParameter("@bstddp", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_bStddp)
                    .Parameters.Add(prmToInsert)

                    'Setup parameter @iMitarbeiternr
                    prmToInsert = New SqlParameter("@imitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMitarbeiternr)
                    .Parameters.Add(prmToInsert)

                    'Setup parameter @bAktiv
                    prmToInsert = New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_bAktiv)
                    .Parameters.Add(prmToInsert)

                    'Setup parameter @daErstellt_am
                    prmToInsert = New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daErstellt_am)
                    .Parameters.Add(prmToInsert)

                    'Setup parameter @daMutiert_am
                    prmToInsert = New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daMutiert_am)
                    .Parameters.Add(prmToInsert)

                    'Setup parameter @iMutierer
                    prmToInsert = New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMutierer)
                    .Parameters.Add(prmToInsert)

                    'Setup parameter @iSprache
                    prmToInsert = New SqlParameter("@isprache", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iSprache)
                    .Parameters.Add(prmToInsert)

                    'Setup parameter @iMandantnr
                    prmToInsert = New SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMandantnr)
                    .Parameters.Add(prmToInsert)

                    'Setup parameter @bStrukturelement
                    prmToInsert = New SqlParameter("@bstrukturelement", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_bStrukturelement)
                    .Parameters.Add(prmToInsert)

                    'Setup parameter @iErrorCode
                    prmToInsert = New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode)
                    ' The only output of this command. Update returns no key and leaves
                    ' m_iNreintrag unchanged.
                    .Parameters.Add(prmToInsert)

                    If m_bMainConnectionIsCreatedLocal Then
                        'open connection
                        m_scoMainConnection.Open()
                    Else
                        If Me.m_cpMainConnectionProvider.bIsTransactionPending Then .Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
                    End If

                    'Execute cmd
                    .ExecuteNonQuery()

                    ' The error code is the only value read back here, so m_iErrorCode is the only
                    ' field that changes after the call.
                    m_iErrorCode = New SqlInt32(CType(CType(.Parameters("@iErrorCode").Value, SqlInt32), Int32))

                    'check ErrorCode does not equals 0
                    If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                        Throw New System.Exception("Stored Procedure 'edex_pr_EDEX_Favoriten_Update' reported the ErrorCode: " + m_iErrorCode.ToString())
                    End If

                    Return True

                Catch ex As System.Exception
                    Throw New System.Exception("clsEDEX_Favoriten::Update::Error occured.", ex)
                Finally
                    If m_bMainConnectionIsCreatedLocal Then
                        m_scoMainConnection.Close()
                    End If
                    .Dispose()
                End Try
            End With
        End Function

        ''' <summary>
        ''' Removes the row whose key is in m_iNreintrag; only the key and the error code are
        ''' exchanged. The object's fields keep their values afterwards, so calling Insert on the
        ''' same object would send the same data again.
        ''' </summary>
        Public Overrides Function Delete() As Boolean
            Dim cmdToExecute As SqlCommand
            cmdToExecute = New SqlCommand
            With cmdToExecute
                .CommandText = "dbo.[edex_pr_EDEX_Favoriten_Delete]"
                .CommandType = CommandType.StoredProcedure
                .Connection = m_scoMainConnection
                Dim prmToInsert As SqlParameter
                Try

                    'Setup parameter @iNreintrag
                    prmToInsert = New SqlParameter("@inreintrag", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iNreintrag)
                    ' A key that matches no row is not detected by this code. The outcome depends
                    ' only on the error code the procedure reports.
                    .Parameters.Add(prmToInsert)

                    'Setup parameter @iErrorCode
                    prmToInsert = New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode)
                    .Parameters.Add(prmToInsert)

                    If m_bMainConnectionIsCreatedLocal Then
                        'open connection
                        m_scoMainConnection.Open()
                    Else
                        If Me.m_cpMainConnectionProvider.bIsTransactionPending Then .Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
                    End If

                    'Execute cmd
                    .ExecuteNonQuery()

                    m_iErrorCode = New SqlInt32(CType(CType(.Parameters("@iErrorCode").Value, SqlInt32), Int32))

                    'check ErrorCode does not equals 0
                    If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                        Throw New System.Exception("Stored Procedure 'edex_pr_EDEX_Favoriten_Delete' reported the ErrorCode: " + m_iErrorCode.ToString())
                    End If

                    Return True

                Catch ex As System.Exception
                    Throw New System.Exception("clsEDEX_Favoriten::Delete::Error occured.", ex)
                Finally
                    If m_bMainConnectionIsCreatedLocal Then
                        m_scoMainConnection.Close()
                    End If
                    .Dispose()
                End Try
            End With
        End Function

        ''' <summary>
        ''' Fetches the row for m_iNreintrag, copies its first row into the fields, and also returns
        ''' the whole table. If no row matches, the table is empty and every field keeps its
        ''' previous value, so an object reused for another key may still hold the earlier row's
        ''' data. Check Rows.Count on the result.
        ''' </summary>
        Public Overrides Function SelectOne() As DataTable
            Dim dtToReturn As DataTable
            Dim cmdToExecute As SqlCommand
            cmdToExecute = New SqlCommand
            With cmdToExecute
                .CommandText = "dbo.[edex_pr_EDEX_Favoriten_SelectOne]"
                .CommandType = CommandType.StoredProcedure
                ' The name labels the returned DataTable; its columns come from the procedure's
                ' result set.
                dtToReturn = New DataTable("EDEX_Favoriten")
                Dim adpToFill As SqlDataAdapter
                ' The adapter keeps a reference to this command, so the connection and parameters
                ' set after this line are still used when Fill runs.
                adpToFill = New SqlDataAdapter(cmdToExecute)
                .Connection = m_scoMainConnection
                Dim prmToAdd As SqlParameter
                Try

                    'Setup parameter @iNreintrag
                    prmToAdd = New SqlParameter("@inreintrag", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iNreintrag)
                    .Parameters.Add(prmToAdd)

                    'Setup parameter for Returnvalue
                    prmToAdd = New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode)
                    .Parameters.Add(prmToAdd)

                    ' If the connection is opened here, Fill leaves it open, because
                    ' SqlDataAdapter only closes connections it opened itself; Finally closes it
                    ' instead.
                    If m_bMainConnectionIsCreatedLocal Then
                        'open connection
                        m_scoMainConnection.Open()
                    Else
                        If Me.m_cpMainConnectionProvider.bIsTransactionPending Then .Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
                    End If

                    'Execute cmd
                    adpToFill.Fill(dtToReturn)

                    ' A procedure's output parameters are filled only after its result set has
                    ' been read to the end. Fill has done that by this point, which is why the
                    ' error code is read after Fill and not before.
                    m_iErrorCode = New SqlInt32(CType(CType(.Parameters("@iErrorCode").Value, SqlInt32), Int32))

                    'check ErrorCode does not equals 0
                    If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                        Throw New System.Exception("Stored Procedure 'edex_pr_EDEX_Favoriten_SelectOne' reported the ErrorCode: " + m_iErrorCode.ToString())
                    End If

                    ' Only the first row is copied into the fields. Any further rows appear only
                    ' in the returned table.
                    If dtToReturn.Rows.Count > 0 Then
                        ' The key column is cast without a DBNull check, so a NULL key throws
                        ' InvalidCastException, which the Catch wraps. The Int32 is widened to
                        ' SqlInt32 implicitly.
                        m_iNreintrag = CType(dtToReturn.Rows(0)("nreintrag"), Int32)
                        ' Every remaining column follows the same rule: DBNull becomes the Sql
                        ' type's Null, and anything else is cast to the .NET type and converted
                        ' implicitly to the Sql field. A NULL column therefore goes back as NULL
                        ' in a later Update.
                        If dtToReturn.Rows(0)("bezeichnung") Is System.DBNull.Value Then
                            m_sBezeichnung = System.Data.SqlTypes.SqlString.Null
                        Else
                            m_sBezeichnung = CType(dtToReturn.Rows(0)("bezeichnung"), String)
                        End If
                        If dtToReturn.Rows(0)("parentid") Is System.DBNull.Value Then
                            m_iParentid = System.Data.SqlTypes.SqlInt32.Null
                        Else
                            m_iParentid = CType(dtToReturn.Rows(0)("parentid"), Int32)
                        End If
                        If dtToReturn.Rows(0)("sort") Is System.DBNull.Value Then
                            m_iSort = System.Data.SqlTypes.SqlInt32.Null
                        Else
                            m_iSort = CType(dtToReturn.Rows(0)("sort"), Int32)
                        End If
                        If dtToReturn.Rows(0)("imageindex") Is System.DBNull.Value Then
                            m_iImageindex = System.Data.SqlTypes.SqlInt32.Null
                        Else
                            m_iImageindex = CType(dtToReturn.Rows(0)("imageindex"), Int32)
                        End If
                        If dtToReturn.Rows(0)("imageindexopen") Is System.DBNull.Value Then
                            m_iImageindexopen = System.Data.SqlTypes.SqlInt32.Null
                        Else
                            m_iImageindexopen = CType(dtToReturn.Rows(0)("imageindexopen"), Int32)
                        End If
                        If dtToReturn.Rows(0)("dtnr_dpnr") Is System.DBNull.Value Then
                            m_iDtnr_dpnr = System.Data.SqlTypes.SqlInt32.Null
                        Else
                            m_iDtnr_dpnr = CType(dtToReturn.Rows(0)("dtnr_dpnr"), Int32)
                        End If
                        If dtToReturn.Rows(0)("dp") Is System.DBNull.Value Then
                            m_bDp = System.Data.SqlTypes.SqlBoolean.Null
                        Else
                            ' Bit columns arrive as Boolean and become SqlBoolean True or False.
                            m_bDp = CType(dtToReturn.Rows(0)("dp"), Boolean)
                        End If
                        If dtToReturn.Rows(0)("stddp") Is System.DBNull.Value Then
                            m_bStddp = System.Data.SqlTypes.SqlBoolean.Null
                        Else
                            m_bStddp = CType(dtToReturn.Rows(0)("stddp"), Boolean)
                        End If
                        If dtToReturn.Rows(0)("mitarbeiternr") Is System.DBNull.Value Then
                            m_iMitarbeiternr = System.Data.SqlTypes.SqlInt32.Null
                        Else
                            m_iMitarbeiternr = CType(dtToReturn.Rows(0)("mitarbeiternr"), Int32)
                        End If
                        If dtToReturn.Rows(0)("aktiv") Is System.DBNull.Value Then
                            m_bAktiv = System.Data.SqlTypes.SqlBoolean.Null
                        Else
                            m_bAktiv = CType(dtToReturn.Rows(0)("aktiv"), Boolean)
                        End If
                        If dtToReturn.Rows(0)("erstellt_am") Is System.DBNull.Value Then
                            m_daErstellt_am = System.Data.SqlTypes.SqlDateTime.Null
                        Else
                            m_daErstellt_am = CType(dtToReturn.Rows(0)("erstellt_am"), Date)
                        End If
                        If dtToReturn.Rows(0)("mutiert_am") Is System.DBNull.Value Then
                            m_daMutiert_am = System.Data.SqlTypes.SqlDateTime.Null
                        Else
                            m_daMutiert_am = CType(dtToReturn.Rows(0)("mutiert_am"), Date)
                        End If
                        If dtToReturn.Rows(0)("mutierer") Is System.DBNull.Value Then
                            m_iMutierer = System.Data.SqlTypes.SqlInt32.Null
                        Else
                            m_iMutierer = CType(dtToReturn.Rows(0)("mutierer"), Int32)
                        End If
                        If dtToReturn.Rows(0)("sprache") Is System.DBNull.Value Then
                            m_iSprache = System.Data.SqlTypes.SqlInt32.Null
                        Else
                            m_iSprache = CType(dtToReturn.Rows(0)("sprache"), Int32)
                        End If
                        If dtToReturn.Rows(0)("mandantnr") Is System.DBNull.Value Then
                            m_iMandantnr = System.Data.SqlTypes.SqlInt32.Null
                        Else
                            m_iMandantnr = CType(dtToReturn.Rows(0)("mandantnr"), Int32)
                        End If
                        If dtToReturn.Rows(0)("strukturelement") Is System.DBNull.Value Then
                            m_bStrukturelement = System.Data.SqlTypes.SqlBoolean.Null
                        Else
                            m_bStrukturelement = CType(dtToReturn.Rows(0)("strukturelement"), Boolean)
                        End If
                    End If
                    ' Returned whether or not a row was found. An empty table means the key
                    ' matched nothing and the fields were not touched.
                    Return dtToReturn

                Catch ex As System.Exception
                    Throw New System.Exception("clsEDEX_Favoriten::SelectOne::Error occured.", ex)
                Finally
                    ' Cleanup mirrors the other methods, except that the adapter is disposed as
                    ' well as the command.
                    If m_bMainConnectionIsCreatedLocal Then
                        m_scoMainConnection.Close()
                    End If
                    .Dispose()
                    adpToFill.Dispose()
                End Try
            End With
        End Function

        ''' <summary>
        ''' Returns every row the select-all procedure yields as a DataTable without touching any
        ''' data field; only m_iErrorCode changes. No key or filter is sent, so the size of the
        ''' result depends on the procedure and the table alone.
        ''' </summary>
        Public Overrides Function SelectAll() As DataTable
            Dim dtToReturn As DataTable
            Dim cmdToExecute As SqlCommand
            cmdToExecute = New SqlCommand
            With cmdToExecute
                .CommandText = "dbo.[edex_pr_EDEX_Favoriten_SelectAll]"
                .CommandType = CommandType.StoredProcedure
                dtToReturn = New DataTable("EDEX_Favoriten")
                Dim adpToFill As SqlDataAdapter
                adpToFill = New SqlDataAdapter(cmdToExecute)
                .Connection = m_scoMainConnection
                Dim prmToAdd As SqlParameter
                Try

                    'Setup parameter for Returnvalue
                    prmToAdd = New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode)
                    ' The only parameter. Fill runs the procedure before the code is checked, so a
                    ' non-zero code throws and discards the rows already loaded.
                    .Parameters.Add(prmToAdd)

                    If m_bMainConnectionIsCreatedLocal Then
                        'open connection
                        m_scoMainConnection.Open()
                    Else
                        If Me.m_cpMainConnectionProvider.bIsTransactionPending Then .Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
                    End If

                    'Execute cmd
                    adpToFill.Fill(dtToReturn)

                    m_iErrorCode = New SqlInt32(CType(CType(.Parameters("@iErrorCode").Value, SqlInt32), Int32))

                    'check ErrorCode does not equals 0
                    If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                        Throw New System.Exception("Stored Procedure 'edex_pr_EDEX_Favoriten_SelectAll' reported the ErrorCode: " + m_iErrorCode.ToString())
                    End If

                    ' An empty table is a valid result and is returned as is, not treated as an
                    ' error.
                    Return dtToReturn

                Catch ex As System.Exception
                    Throw New System.Exception("clsEDEX_Favoriten::SelectAll::Error occured.", ex)
                Finally
                    If m_bMainConnectionIsCreatedLocal Then
                        m_scoMainConnection.Close()
                    End If
                    .Dispose()
                    ' Disposing the adapter does not dispose the returned DataTable, which belongs
                    ' to the caller.
                    adpToFill.Dispose()
                End Try
            End With
        End Function
#End Region
#Region "Public properties"
        ''' <summary>
        ''' The only property with validation: setting Null throws ArgumentOutOfRangeException
        ''' naming iNreintrag. Update, Delete and SelectOne all look rows up by this value.
        ''' </summary>
        Public Property iNreintrag() As SqlInt32
            Get
                Return m_iNreintrag
            End Get
            Set(ByVal Value As SqlInt32)
                If Value.IsNull Then
                    Throw New ArgumentOutOfRangeException("iNreintrag", "iNreintrag can't be NULL")
                Else
                    m_iNreintrag = Value
                End If
            End Set
        End Property
        ''' <summary>
        ''' This setter and the setters below store the value unchecked, Null included. Nothing
        ''' reaches the database until one of the methods runs.
        ''' </summary>
        Public Property sBezeichnung() As SqlString
            Get
                Return m_sBezeichnung
            End Get
            Set(ByVal Value As SqlString)
                m_sBezeichnung = Value
            End Set
        End Property
        Public Property iParentid() As SqlInt32
            Get
                Return m_iParentid
            End Get
            Set(ByVal Value As SqlInt32)
                m_iParentid = Value
            End Set
        End Property
        Public Property iSort() As SqlInt32
            Get
                Return m_iSort
            End Get
            Set(ByVal Value As SqlInt32)
                m_iSort = Value
            End Set
        End Property
        Public Property iImageindex() As SqlInt32
            Get
                Return m_iImageindex
            End Get
            Set(ByVal Value As SqlInt32)
                m_iImageindex = Value
            End Set
        End Property
        Public Property iImageindexopen() As SqlInt32
            Get
                Return m_iImageindexopen
            End Get
            Set(ByVal Value As SqlInt32)
                m_iImageindexopen = Value
            End Set
        End Property
        Public Property iDtnr_dpnr() As SqlInt32
            Get
                Return m_iDtnr_dpnr
            End Get
            Set(ByVal Value As SqlInt32)
                m_iDtnr_dpnr = Value
            End Set
        End Property
        Public Property bDp() As SqlBoolean
            Get
                Return m_bDp
            End Get
            Set(ByVal Value As SqlBoolean)
                m_bDp = Value
            End Set
        End Property
        Public Property bStddp() As SqlBoolean
            Get
                Return m_bStddp
            End Get
            Set(ByVal Value As SqlBoolean)
                m_bStddp = Value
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
        Public Property bAktiv() As SqlBoolean
            Get
                Return m_bAktiv
            End Get
            Set(ByVal Value As SqlBoolean)
                m_bAktiv = Value
            End Set
        End Property
        ''' <summary>
        ''' Dates are only stored here. Within this class they are set only by the caller or loaded
        ''' by SelectOne, and Insert and Update send them exactly as they stand.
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
        Public Property iMutierer() As SqlInt32
            Get
                Return m_iMutierer
            End Get
            Set(ByVal Value As SqlInt32)
                m_iMutierer = Value
            End Set
        End Property
        Public Property iSprache() As SqlInt32
            Get
                Return m_iSprache
            End Get
            Set(ByVal Value As SqlInt32)
                m_iSprache = Value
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
        ''' <summary>
        ''' Last of the column properties. Each property corresponds to a lowercase parameter name
        ''' and a result column used in SelectOne, so renaming a column means changing all three
        ''' places.
        ''' </summary>
        Public Property bStrukturelement() As SqlBoolean
            Get
                Return m_bStrukturelement
            End Get
            Set(ByVal Value As SqlBoolean)
                m_bStrukturelement = Value
            End Set
        End Property
#End Region
    End Class

End Namespace
