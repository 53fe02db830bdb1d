' Reads and writes rows of the edoka_adressen table, where each row has an integer key and seven
' optional address lines, through the stored procedures pr_edoka_adressen_Insert, _Update,
' _Delete, _SelectOne and _SelectAll. Callers set the key and address lines through the
' properties, then call one of the command methods, which send those fields as parameters.
' SelectOne also copies the first returned row back into the same fields. Each method uses the
' connection, transaction provider and error-code field inherited from clsDBInteractionBase. It
' opens and closes the connection itself only when that connection was created locally; otherwise
' it joins the provider's pending transaction. A nonzero error code reported by a procedure is
' turned into an exception, so the Boolean methods either return True or throw.
Option Strict On
Option Explicit On
Option Compare Binary

Imports System.Data
Imports System.Data.SqlClient

Imports System.Data.SqlTypes

Namespace edokadb

    ''' <summary>
    ''' Holds one address row in memory as SqlTypes values, so that NULL columns can be told apart
    ''' from empty strings and sent back as NULL.
    ''' </summary>
    Public Class clsEdoka_adressen
        Inherits clsDBInteractionBase

        ''' <summary>
        ''' Key of the row. The Insert, Update, Delete and SelectOne calls all send it. A SqlInt32
        ''' that is never assigned is Null, so it must be set before those calls.
        ''' </summary>
        Dim m_iNrpar00 As SqlTypes.SqlInt32
        ''' <summary>
        ''' The seven address-line fields are declared out of order, but each is bound to its own
        ''' parameter and column by name. An unassigned SqlString is Null, so any line left unset is
        ''' sent as NULL.
        ''' </summary>
        Dim m_sAdresszeile5 As SqlTypes.SqlString
        Dim m_sAdresszeile6 As SqlTypes.SqlString
        Dim m_sAdresszeile7 As SqlTypes.SqlString
        Dim m_sAdresszeile4 As SqlTypes.SqlString
        Dim m_sAdresszeile1 As SqlTypes.SqlString
        Dim m_sAdresszeile2 As SqlTypes.SqlString
        Dim m_sAdresszeile3 As SqlTypes.SqlString


        ''' <summary>
        ''' Does nothing itself. The connection fields and connection flag used below come from
        ''' clsDBInteractionBase and must be prepared there before any command method is called.
        ''' </summary>
        Public Sub New()

        End Sub


        ''' <summary>
        ''' Adds one row built from the current field values. It returns True when the procedure
        ''' reports error code 0; in every other case it throws.
        ''' </summary>
        Public Overrides Function Insert() As Boolean

            Dim cmdInsert As New SqlClient.SqlCommand

            cmdInsert.CommandText = "dbo.[pr_edoka_adressen_Insert]"
            cmdInsert.CommandType = CommandType.StoredProcedure
            cmdInsert.Connection = m_scoMainConnection

            Try
                With cmdInsert
                    ' The key is an Int parameter with precision 10 and scale 0. Its value is
                    ' whatever m_iNrpar00 holds at call time, and the IsNullable False flag is
                    ' only metadata, so a Null key still reaches the procedure.
                    .Parameters.Add(New SqlClient.SqlParameter("@inrpar00", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_iNrpar00))
                    ' Each address line is a nullable VarChar of size 50. A SqlString.Null field
                    ' is passed to the procedure as a database NULL.
                    .Parameters.Add(New SqlClient.SqlParameter("@sadresszeile1", System.Data.SqlDbType.VarChar, 50, System.Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_sAdresszeile1))
                    .Parameters.Add(New SqlClient.SqlParameter("@sadresszeile2", System.Data.SqlDbType.VarChar, 50, System.Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_sAdresszeile2))
                    .Parameters.Add(New SqlClient.SqlParameter("@sadresszeile3", System.Data.SqlDbType.VarChar, 50, System.Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_sAdresszeile3))
                    .Parameters.Add(New SqlClient.SqlParameter("@sadresszeile4", System.Data.SqlDbType.VarChar, 50, System.Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_sAdresszeile4))
                    .Parameters.Add(New SqlClient.SqlParameter("@sadresszeile5", System.Data.SqlDbType.VarChar, 50, System.Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_sAdresszeile5))
                    .Parameters.Add(New SqlClient.SqlParameter("@sadresszeile6", System.Data.SqlDbType.VarChar, 50, System.Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_sAdresszeile6))
                    .Parameters.Add(New SqlClient.SqlParameter("@sadresszeile7", System.Data.SqlDbType.VarChar, 50, System.Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_sAdresszeile7))
                    ' m_iErrorCode is passed as the initial value, but because the direction is
                    ' Output, only the value the procedure writes back is used. Reusing a SqlTypes
                    ' value makes SqlClient return the output as a SqlInt32, which the cast
                    ' further down relies on.
                    .Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_iErrorCode))

                    ' A locally created connection is opened here and closed in Finally. A shared
                    ' connection is assumed to be open already, and the command is enlisted in the
                    ' provider's transaction if one is pending. Without that enlistment, SqlClient
                    ' would refuse to run the command on a connection that has an open
                    ' transaction.
                    If m_bMainConnectionIsCreatedLocal Then
                        m_scoMainConnection.Open()
                    ElseIf m_cpMainConnectionProvider.bIsTransactionPending Then
                        .Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If

                    .ExecuteNonQuery()

                    ' The output value is converted from SqlInt32 to Integer and back. A Null
                    ' output code makes that conversion throw, which ends in the same wrapped
                    ' exception as a nonzero code.
                    m_iErrorCode = New SqlTypes.SqlInt32(CType(CType(.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32), Integer))
                    If m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) = False Then
                        'wenn ein Fehler passiert ist, wird eine Exception ausgelöst
                        'damit würde auch eine Transaction zurück gerollt werden.
                        Throw New Exception("Stored Procedure 'pr_edoka_adressen_Insert' reported the ErrorCode: " & m_iErrorCode.ToString)
                    End If

                End With
                ' This point is reached only when the procedure ran and reported 0, so the
                ' function never returns False.
                Insert = True
            Catch ex As Exception
                ' Every failure, including the nonzero-code exception thrown above, is rethrown
                ' with the class and method name. The original exception is kept as
                ' InnerException.
                Throw New Exception("clsEdoka_adressen::Insert::Error occured.", ex)
            Finally
                ' Only a connection this method opened is closed. A shared connection stays open
                ' so that the provider's transaction can continue.
                If m_bMainConnectionIsCreatedLocal = True Then
                    m_scoMainConnection.Close()
                End If

                cmdInsert.Dispose()

            End Try

        End Function

        ''' <summary>
        ''' Rewrites the row identified by m_iNrpar00 with all seven current address lines. It
        ''' follows the same connection, error-code and exception steps as Insert.
        ''' </summary>
        Public Overrides Function Update() As Boolean

            Dim cmdUpdate As New SqlClient.SqlCommand

            cmdUpdate.CommandText = "dbo.[pr_edoka_adressen_Update]"
            cmdUpdate.CommandType = CommandType.StoredProcedure
            cmdUpdate.Connection = m_scoMainConnection

            Try
                With cmdUpdate
                    ' The key selects the row to change. The address-line parameters below are
                    ' always sent in full, so a line not loaded or set beforehand overwrites the
                    ' stored value with NULL.
                    .Parameters.Add(New SqlClient.SqlParameter("@inrpar00", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_iNrpar00))
                    .Parameters.Add(New SqlClient.SqlParameter("@sadresszeile1", System.Data.SqlDbType.VarChar, 50, System.Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_sAdresszeile1))
                    .Parameters.Add(New SqlClient.SqlParameter("@sadresszeile2", System.Data.SqlDbType.VarChar, 50, System.Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_sAdresszeile2))
                    .Parameters.Add(New SqlClient.SqlParameter("@sadresszeile3", System.Data.SqlDbType.VarChar, 50, System.Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_sAdresszeile3))
                    .Parameters.Add(New SqlClient.SqlParameter("@sadresszeile4", System.Data.SqlDbType.VarChar, 50, System.Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_sAdresszeile4))
                    .Parameters.Add(New SqlClient.SqlParameter("@sadresszeile5", System.Data.SqlDbType.VarChar, 50, System.Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_sAdresszeile5))
                    .Parameters.Add(New SqlClient.SqlParameter("@sadresszeile6", System.Data.SqlDbType.VarChar, 50, System.Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_sAdresszeile6))
                    .Parameters.Add(New SqlClient.SqlParameter("@sadresszeile7", System.Data.SqlDbType.VarChar, 50, System.Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_sAdresszeile7))
                    .Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_iErrorCode))

                    ' Same open-or-enlist rule as in Insert. With a shared connection and no
                    ' pending transaction, the command runs outside any transaction.
                    If m_bMainConnectionIsCreatedLocal Then
                        m_scoMainConnection.Open()
                    ElseIf m_cpMainConnectionProvider.bIsTransactionPending Then
                        .Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If

                    .ExecuteNonQuery()

                    m_iErrorCode = New SqlTypes.SqlInt32(CType(CType(.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32), Integer))
                    If m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) = False Then
                        'wenn ein Fehler passiert ist, wird eine Exception ausgelöst
                        'damit würde auch eine Transaction zurück gerollt werden.
                        Throw New Exception("Stored Procedure 'pr_edoka_adressen_Update' reported the ErrorCode: " & m_iErrorCode.ToString)
                    End If

                End With
                Update = True
            Catch ex As Exception
                Throw New Exception("clsEdoka_adressen::Update::Error occured.", ex)
            Finally
                If m_bMainConnectionIsCreatedLocal = True Then
                    m_scoMainConnection.Close()
                End If

                cmdUpdate.Dispose()

            End Try

        End Function

        ''' <summary>
        ''' Removes the row whose key is m_iNrpar00. Only the key and the error-code output are
        ''' sent; the address-line fields are ignored.
        ''' </summary>
        Public Overrides Function Delete() As Boolean

            Dim cmdDelete As New SqlClient.SqlCommand

            cmdDelete.CommandText = "dbo.[pr_edoka_adressen_Delete]"
            cmdDelete.CommandType = CommandType.StoredProcedure
            cmdDelete.Connection = m_scoMainConnection

            Try
                With cmdDelete
                    .Parameters.Add(New SqlClient.SqlParameter("@inrpar00", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_iNrpar00))
                    .Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_iErrorCode))

                    ' Same open-or-enlist rule as in Insert, so a delete inside the provider's
                    ' transaction is undone if that transaction rolls back.
                    If m_bMainConnectionIsCreatedLocal Then
                        m_scoMainConnection.Open()
                    ElseIf m_cpMainConnectionProvider.bIsTransactionPending Then
                        .Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If

                    .ExecuteNonQuery()

                    m_iErrorCode = New SqlTypes.SqlInt32(CType(CType(.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32), Integer))
                    If m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) = False Then
                        'wenn ein Fehler passiert ist, wird eine Exception ausgelöst
                        'damit würde auch eine Transaction zurück gerollt werden.
                        Throw New Exception("Stored Procedure 'pr_edoka_adressen_Delete' reported the ErrorCode: " & m_iErrorCode.ToString)
                    End If

                End With
                Delete = True
            Catch ex As Exception
                Throw New Exception("clsEdoka_adressen::Delete::Error occured.", ex)
            Finally
                If m_bMainConnectionIsCreatedLocal = True Then
                    m_scoMainConnection.Close()
                End If

                cmdDelete.Dispose()

            End Try


        End Function

        ''' <summary>
        ''' Loads the row for m_iNrpar00 and returns it as a DataTable named edoka_adressen. As a
        ''' side effect, it copies the first row's values into this object's fields.
        ''' </summary>
        Public Overrides Function SelectOne() As System.Data.DataTable

            Dim cmdSelectOne As New SqlClient.SqlCommand
            Dim dtReturnTable As New DataTable("edoka_adressen")
            ' The adapter is built around the command before the command's text and parameters are
            ' filled in. It reads those settings only when Fill runs.
            Dim adpAdapter As New SqlDataAdapter(cmdSelectOne)

            cmdSelectOne.CommandText = "dbo.[pr_edoka_adressen_SelectOne]"
            cmdSelectOne.CommandType = CommandType.StoredProcedure
            cmdSelectOne.Connection = m_scoMainConnection

            Try
                With cmdSelectOne
                    .Parameters.Add(New SqlClient.SqlParameter("@inrpar00", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_iNrpar00))
                    .Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_iErrorCode))

                    If m_bMainConnectionIsCreatedLocal Then
                        m_scoMainConnection.Open()
                    ElseIf m_cpMainConnectionProvider.bIsTransactionPending Then
                        .Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If

                    ' Fill runs the procedure and reads every result row into the table. The
                    ' output error code is read only after Fill completes, because output
                    ' parameters are available only once the result has been fully read.
                    adpAdapter.Fill(dtReturnTable)

                    m_iErrorCode = New SqlTypes.SqlInt32(CType(CType(.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32), Integer))
                    If m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) = False Then
                        'wenn ein Fehler passiert ist, wird eine Exception ausgelöst
                        'damit würde auch eine Transaction zurück gerollt werden.
                        Throw New Exception("Stored Procedure 'pr_edoka_adressen_SelectOne' reported the ErrorCode: " & m_iErrorCode.ToString)
                    End If

                End With

                ' With no matching row, the fields keep their previous values and an empty table
                ' is returned without an exception. Callers must check the row count to tell a
                ' missing key from a found one.
                If dtReturnTable.Rows.Count > 0 Then

                    ' Only row 0 is copied. For example, if two rows came back, the second would
                    ' be in the returned table but not in the fields.
                    m_iNrpar00 = CType(dtReturnTable.Rows(0)("nrpar00"), Integer)
                    ' A DBNull column is mapped to SqlString.Null because CType(DBNull.Value,
                    ' String) would throw. Keeping it as Null also means a later Update sends NULL
                    ' back instead of an empty string.
                    If dtReturnTable.Rows(0)("adresszeile1") Is System.DBNull.Value Then
                        m_sAdresszeile1 = System.Data.SqlTypes.SqlString.Null
                    Else
                        m_sAdresszeile1 = CType(dtReturnTable.Rows(0)("adresszeile1"), String)
                    End If
                    If dtReturnTable.Rows(0)("adresszeile2") Is System.DBNull.Value Then
                        m_sAdresszeile2 = System.Data.SqlTypes.SqlString.Null
                    Else
                        m_sAdresszeile2 = CType(dtReturnTable.Rows(0)("adresszeile2"), String)
                    End If
                    If dtReturnTable.Rows(0)("adresszeile3") Is System.DBNull.Value Then
                        m_sAdresszeile3 = System.Data.SqlTypes.SqlString.Null
                    Else
                        m_sAdresszeile3 = CType(dtReturnTable.Rows(0)("adresszeile3"), String)
                    End If
                    If dtReturnTable.Rows(0)("adresszeile4") Is System.DBNull.Value Then
                        m_sAdresszeile4 = System.Data.SqlTypes.SqlString.Null
                    Else
                        m_sAdresszeile4 = CType(dtReturnTable.Rows(0)("adresszeile4"), String)
                    End If
                    If dtReturnTable.Rows(0)("adresszeile5") Is System.DBNull.Value Then
                        m_sAdresszeile5 = System.Data.SqlTypes.SqlString.Null
                    Else
                        m_sAdresszeile5 = CType(dtReturnTable.Rows(0)("adresszeile5"), String)
                    End If
                    If dtReturnTable.Rows(0)("adresszeile6") Is System.DBNull.Value Then
                        m_sAdresszeile6 = System.Data.SqlTypes.SqlString.Null
                    Else
                        m_sAdresszeile6 = CType(dtReturnTable.Rows(0)("adresszeile6"), String)
                    End If
                    If dtReturnTable.Rows(0)("adresszeile7") Is System.DBNull.Value Then
                        m_sAdresszeile7 = System.Data.SqlTypes.SqlString.Null
                    Else
                        m_sAdresszeile7 = CType(dtReturnTable.Rows(0)("adresszeile7"), String)
                    End If

                End If

                ' Return inside Try still runs Finally first, so the locally created connection is
                ' closed and the command and adapter are disposed before the caller gets the
                ' table.
                Return dtReturnTable
            Catch ex As Exception
                Throw New Exception("clsEdoka_adressen::SelectOne::Error occured.", ex)
            Finally
                If m_bMainConnectionIsCreatedLocal = True Then
                    m_scoMainConnection.Close()
                End If

                cmdSelectOne.Dispose()
                adpAdapter.Dispose()

            End Try

        End Function

        ''' <summary>
        ''' Returns every row the procedure yields, in a table named edoka_adressen. It sends no key
        ''' and leaves all of this object's fields unchanged.
        ''' </summary>
        Public Overrides Function SelectAll() As System.Data.DataTable

            Dim cmdSelectAll As New SqlClient.SqlCommand
            Dim dtReturnTable As New DataTable("edoka_adressen")
            Dim adpAdapter As New SqlDataAdapter(cmdSelectAll)

            cmdSelectAll.CommandText = "dbo.[pr_edoka_adressen_SelectAll]"
            cmdSelectAll.CommandType = CommandType.StoredProcedure
            cmdSelectAll.Connection = m_scoMainConnection

            Try
                With cmdSelectAll
                    .Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_iErrorCode))

                    If m_bMainConnectionIsCreatedLocal Then
                        m_scoMainConnection.Open()
                    ElseIf m_cpMainConnectionProvider.bIsTransactionPending Then
                        .Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If

                    ' Fill behaves as in SelectOne. An empty result gives an empty table rather
                    ' than an error.
                    adpAdapter.Fill(dtReturnTable)

                    m_iErrorCode = New SqlTypes.SqlInt32(CType(CType(.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32), Integer))
                    If m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) = False Then
                        'wenn ein Fehler passiert ist, wird eine Exception ausgelöst
                        'damit würde auch eine Transaction zurück gerollt werden.
                        Throw New Exception("Stored Procedure 'pr_edoka_adressen_SelectAll' reported the ErrorCode: " & m_iErrorCode.ToString)
                    End If

                End With
                Return dtReturnTable
            Catch ex As Exception
                Throw New Exception("clsEdoka_adressen::SelectAll::Error occured.", ex)
            Finally
                If m_bMainConnectionIsCreatedLocal = True Then
                    m_scoMainConnection.Close()
                End If

                cmdSelectAll.Dispose()
                adpAdapter.Dispose()

            End Try

        End Function


        ''' <summary>
        ''' The setter rejects Null with ArgumentOutOfRangeException. This check covers only
        ''' assignments made through the property: a key that was never set is still Null and is
        ''' sent as such.
        ''' </summary>
        Property iNrpar00() As SqlTypes.SqlInt32
            Set(ByVal Value As SqlTypes.SqlInt32)
                If Value.IsNull = True Then
                    Throw New ArgumentOutOfRangeException _
                    ("iNrpar00", "iNrpar00 can't be NULL")
                End If
                'is a NOT NULLABLE field, so if dbnull there will be an SQLException
                m_iNrpar00 = Value
            End Set
            Get
                iNrpar00 = m_iNrpar00
            End Get
        End Property

        ''' <summary>
        ''' The address-line setters accept any value, including Null, with no length check. The
        ''' 50-character limit appears only in the parameter declarations.
        ''' </summary>
        Property sAdresszeile1() As SqlTypes.SqlString
            Set(ByVal Value As SqlTypes.SqlString)
                m_sAdresszeile1 = Value
            End Set
            Get
                sAdresszeile1 = m_sAdresszeile1
            End Get
        End Property

        Property sAdresszeile2() As SqlTypes.SqlString
            Set(ByVal Value As SqlTypes.SqlString)
                m_sAdresszeile2 = Value
            End Set
            Get
                sAdresszeile2 = m_sAdresszeile2
            End Get
        End Property

        Property sAdresszeile3() As SqlTypes.SqlString
            Set(ByVal Value As SqlTypes.SqlString)
                m_sAdresszeile3 = Value
            End Set
            Get
                sAdresszeile3 = m_sAdresszeile3
            End Get
        End Property

        Property sAdresszeile4() As SqlTypes.SqlString
            Set(ByVal Value As SqlTypes.SqlString)
                m_sAdresszeile4 = Value
            End Set
            Get
                sAdresszeile4 = m_sAdresszeile4
            End Get
        End Property

        Property sAdresszeile5() As SqlTypes.SqlString
            Set(ByVal Value As SqlTypes.SqlString)
                m_sAdresszeile5 = Value
            End Set
            Get
                sAdresszeile5 = m_sAdresszeile5
            End Get
        End Property

        Property sAdresszeile6() As SqlTypes.SqlString
            Set(ByVal Value As SqlTypes.SqlString)
                m_sAdresszeile6 = Value
            End Set
            Get
                sAdresszeile6 = m_sAdresszeile6
            End Get
        End Property

        Property sAdresszeile7() As SqlTypes.SqlString
            Set(ByVal Value As SqlTypes.SqlString)
                m_sAdresszeile7 = Value
            End Set
            Get
                sAdresszeile7 = m_sAdresszeile7
            End Get
        End Property

    End Class

End Namespace
