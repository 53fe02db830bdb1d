' Maps one row of the ParameterSetList table to typed fields and moves it to and from SQL Server
' through five stored procedures in the dbo schema: insert, update, delete, select-one and
' select-all. Callers set the properties and then call Insert or Update to write them, Delete or
' SelectOne to act on the list ID, or SelectAll to read the whole table. Each method builds a
' fresh SqlCommand on the connection inherited from clsDBInteractionBase. It opens that connection
' only if this object created it, and otherwise joins the provider's pending transaction. After
' the call it checks an @iErrorCode output, and any failure, including a non-zero code, reaches
' the caller wrapped in an exception that names the class and method.
Option Strict On
Option Explicit On

Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Imports ElneVex.edokadb

Namespace edokaDB

    ''' <summary>
    ''' Data-access class for a single ParameterSetList record. The connection, the connection
    ''' provider, the ownership flag and m_iErrorCode all come from clsDBInteractionBase; this class
    ''' adds only the record fields and the five overridden operations.
    ''' </summary>
    Public Class clsParameterSetList
        Inherits clsDBInteractionBase

#Region "Constructor"
#End Region 'Constructor

#Region "Public methods"

        ''' <summary>
        ''' Writes every field of the current object as a new row through
        ''' pr_ParameterSetList_Insert. The method returns True on success and never returns False,
        ''' because any database error or non-zero procedure code surfaces as an exception instead,
        ''' so callers must catch rather than test the result.
        ''' </summary>
        Public Overrides Function Insert() As Boolean
            Dim cmdInsert As SqlCommand = New SqlCommand
            cmdInsert.CommandText = "dbo.[pr_ParameterSetList_Insert]"
            cmdInsert.CommandType = CommandType.StoredProcedure
            ' The command runs on the shared connection; whether it gets opened here depends on
            ' m_bMainConnectionIsCreatedLocal below.
            cmdInsert.Connection = m_scoMainConnection

            Try
#Region "Parameters"

                ' The SqlParameter arguments are name, type, size, direction, nullability,
                ' precision, scale, source column, row version and value. Only the value matters
                ' here, since no DataAdapter update uses the source column. Precision 10 and scale
                ' 0 are SQL Server's figures for int. The ID is marked not nullable, matching its
                ' setter, which rejects Null.
                cmdInsert.Parameters.Add(New SqlParameter("@iParameterSetListID", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iParameterSetListID))
                ' Fields held as SqlTypes are passed as they are, so a field whose IsNull is true,
                ' for example an unset iParameterSetNameID, reaches the procedure as database
                ' NULL.
                cmdInsert.Parameters.Add(New SqlParameter("@iParameterSetNameID", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iParameterSetNameID))
                ' Marked not nullable like the ID, matching the setter of
                ' iReportReportfeldregelNr, which also rejects Null.
                cmdInsert.Parameters.Add(New SqlParameter("@iReportReportfeldregelNr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iReportReportfeldregelNr))
                ' VarChar size 255 bounds the value sent; SqlClient cuts a longer input string to
                ' this length. The @sdatenherkunft parameter below allows 2048 characters in the
                ' same way.
                cmdInsert.Parameters.Add(New SqlParameter("@sParameterDisplayValue", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sParameterDisplayValue))
                cmdInsert.Parameters.Add(New SqlParameter("@sdatenherkunft", SqlDbType.VarChar, 2048, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sDatenherkunft))
                cmdInsert.Parameters.Add(New SqlParameter("@ireihenfolge", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iReihenfolge))
                cmdInsert.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_bAktiv))
                ' Precision 23 and scale 3 are the figures SQL Server reports for its datetime
                ' type.
                cmdInsert.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daErstellt_am))
                cmdInsert.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daMutiert_am))
                cmdInsert.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMutierer))
                cmdInsert.Parameters.Add(New SqlParameter("@sParameterNavigationValue", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sParameterNavigationValue))
                cmdInsert.Parameters.Add(New SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMandantnr))

                ' Receives the procedure's status code. Because the direction is Output only, the
                ' m_iErrorCode value given here is not sent to the server.
                cmdInsert.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))
#End Region

                ' A connection this object created itself is opened here and closed again in
                ' Finally, so each call is a self-contained round trip.
                If (m_bMainConnectionIsCreatedLocal) Then
                    m_scoMainConnection.Open()
                Else
                    ' A provider-supplied connection is used as it is, without being opened. If
                    ' the provider has a transaction pending, the command must be attached to it,
                    ' because SqlClient refuses to execute a command that lacks the transaction on
                    ' a connection with a pending local transaction.
                    If m_cpMainConnectionProvider.bIsTransactionPending Then
                        cmdInsert.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                cmdInsert.ExecuteNonQuery()
                ' The output value is available only after the call completes. It is read as
                ' SqlInt32 and stored in the inherited m_iErrorCode, so the last code stays there
                ' after the method ends.
                m_iErrorCode = CType(CType(cmdInsert.Parameters("@iErrorCode").Value, System.Data.SqlTypes.SqlInt32), Integer)

                ' Zero means success. Any other code, for example 1, becomes an exception carrying
                ' the code in its message, and the Catch below wraps that exception again.
                If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                    Throw New Exception("Stored Procedure 'pr_ParameterSetList_Insert' reported the ErrorCode: " + m_iErrorCode.ToString)
                End If

                Return True

            Catch Ex As Exception
                ' Every failure, whether from SqlClient, the cast or the code check, is rethrown
                ' with this method's name and the original kept as InnerException. The outer
                ' message alone therefore does not tell which step failed.
                Dim exTemp As New Exception("clsParameterSetList::Insert::Error occured.", Ex)

                Throw exTemp
            Finally
                ' Only a locally created connection is closed; a provider-owned connection and its
                ' transaction stay open for the caller's further work. The command is disposed on
                ' every path.
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Close()
                End If
                cmdInsert.Dispose()
            End Try
        End Function

        ''' <summary>
        ''' Sends pr_ParameterSetList_Update the same twelve input values as Insert, key included,
        ''' so a caller changing one column must first load the others, for example by SelectOne, or
        ''' the fields' current contents go along. Success, the error code and exceptions follow the
        ''' same rules as Insert.
        ''' </summary>
        Public Overrides Function Update() As Boolean
            Dim cmdUpdate As SqlCommand = New SqlCommand
            cmdUpdate.CommandText = "dbo.[pr_ParameterSetList_Update]"
            cmdUpdate.CommandType = CommandType.StoredProcedure
            cmdUpdate.Connection = m_scoMainConnection

            Try
#Region "Parameters"

                cmdUpdate.Parameters.Add(New SqlParameter("@iParameterSetListID", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iParameterSetListID))
                cmdUpdate.Parameters.Add(New SqlParameter("@iParameterSetNameID", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iParameterSetNameID))
                cmdUpdate.Parameters.Add(New SqlParameter("@iReportReportfeldregelNr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iReportReportfeldregelNr))
                cmdUpdate.Parameters.Add(New SqlParameter("@sParameterDisplayValue", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sParameterDisplayValue))
                cmdUpdate.Parameters.Add(New SqlParameter("@sdatenherkunft", SqlDbType.VarChar, 2048, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sDatenherkunft))
                cmdUpdate.Parameters.Add(New SqlParameter("@ireihenfolge", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iReihenfolge))
                cmdUpdate.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_bAktiv))
                cmdUpdate.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daErstellt_am))
                cmdUpdate.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daMutiert_am))
                cmdUpdate.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMutierer))
                cmdUpdate.Parameters.Add(New SqlParameter("@sParameterNavigationValue", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sParameterNavigationValue))
                cmdUpdate.Parameters.Add(New SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMandantnr))

                cmdUpdate.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))
#End Region


                ' Same connection rule as Insert: an owned connection is opened, otherwise the
                ' command joins the provider's pending transaction.
                If (m_bMainConnectionIsCreatedLocal) Then
                    m_scoMainConnection.Open()
                Else
                    If m_cpMainConnectionProvider.bIsTransactionPending Then
                        cmdUpdate.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                cmdUpdate.ExecuteNonQuery()
                ' As in Insert, the status code is readable only after ExecuteNonQuery has
                ' returned.
                m_iErrorCode = CType(CType(cmdUpdate.Parameters("@iErrorCode").Value, System.Data.SqlTypes.SqlInt32), Integer)

                If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                    Throw New Exception("Stored Procedure 'pr_ParameterSetList_Update' reported the ErrorCode: " + m_iErrorCode.ToString)
                End If

                Return True

            Catch Ex As Exception
                Dim exTemp As New Exception("clsParameterSetList::Update::Error occured.", Ex)

                Throw exTemp
            Finally
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Close()
                End If
                cmdUpdate.Dispose()
            End Try
        End Function

        ''' <summary>
        ''' Deletes by iParameterSetListID alone. No other field is sent, so only the key needs
        ''' setting beforehand, and the in-memory fields keep their values after the call.
        ''' </summary>
        Public Overrides Function Delete() As Boolean
            Dim cmdDelete As SqlCommand = New SqlCommand
            cmdDelete.CommandText = "dbo.[pr_ParameterSetList_Delete]"
            cmdDelete.CommandType = CommandType.StoredProcedure
            cmdDelete.Connection = m_scoMainConnection

            Try
#Region "Parameters"

                ' Not nullable, matching the key setter; the error-code output follows it exactly
                ' as in Insert.
                cmdDelete.Parameters.Add(New SqlParameter("@iParameterSetListID", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iParameterSetListID))
                cmdDelete.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))
#End Region


                If (m_bMainConnectionIsCreatedLocal) Then
                    m_scoMainConnection.Open()
                Else
                    If m_cpMainConnectionProvider.bIsTransactionPending Then
                        cmdDelete.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                cmdDelete.ExecuteNonQuery()
                m_iErrorCode = CType(CType(cmdDelete.Parameters("@iErrorCode").Value, System.Data.SqlTypes.SqlInt32), Integer)

                If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                    Throw New Exception("Stored Procedure 'pr_ParameterSetList_Delete' reported the ErrorCode: " + m_iErrorCode.ToString)
                End If

                Return True

            Catch Ex As Exception
                Dim exTemp As New Exception("clsParameterSetList::Delete::Error occured.", Ex)

                Throw exTemp
            Finally
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Close()
                End If
                cmdDelete.Dispose()
            End Try
        End Function

        ''' <summary>
        ''' Loads the row for the current iParameterSetListID into a DataTable and also copies its
        ''' columns into the object's fields, so the properties reflect the database afterwards. The
        ''' table is returned as well, and it is empty if no row matched.
        ''' </summary>
        Public Overrides Function SelectOne() As DataTable
            Dim cmdSelectOne As SqlCommand = New SqlCommand
            cmdSelectOne.CommandText = "dbo.[pr_ParameterSetList_SelectOne]"
            cmdSelectOne.CommandType = CommandType.StoredProcedure
            ' The adapter wraps the command, so Fill below is what actually executes the
            ' procedure.
            Dim dstTemp As DataTable = New DataTable("ParameterSetList")
            Dim adpTemp As SqlDataAdapter = New SqlDataAdapter(cmdSelectOne)
            cmdSelectOne.Connection = m_scoMainConnection

            Try
#Region "Parameters"

                cmdSelectOne.Parameters.Add(New SqlParameter("@iParameterSetListID", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iParameterSetListID))
                cmdSelectOne.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))
#End Region


                If (m_bMainConnectionIsCreatedLocal) Then
                    m_scoMainConnection.Open()
                Else
                    If m_cpMainConnectionProvider.bIsTransactionPending Then
                        cmdSelectOne.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                ' Fill leaves an already open connection open. It also reads the whole result
                ' before returning, which is what makes the output parameter readable on the next
                ' line.
                adpTemp.Fill(dstTemp)
                m_iErrorCode = CType(CType(cmdSelectOne.Parameters("@iErrorCode").Value, System.Data.SqlTypes.SqlInt32), Integer)

                If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                    Throw New Exception("Stored Procedure 'pr_ParameterSetList_SelectOne' reported the ErrorCode: " + m_iErrorCode.ToString)
                End If

                ' With no matching row, the fields keep whatever values they held before. A caller
                ' learns whether the ID exists from the returned table's row count, not from the
                ' properties.
                If dstTemp.Rows.Count > 0 Then
                    ' Only the first row is read. The ID and ReportReportfeldregelNr are cast
                    ' without a DBNull check, matching their not-nullable setters, so a NULL in
                    ' either column makes the cast throw and the method fail.
                    m_iParameterSetListID = CType(dstTemp.Rows(0)("ParameterSetListID"), Integer)
                    ' Each nullable column is mapped separately: DBNull becomes the matching
                    ' SqlTypes Null, and any other value is cast to the CLR type and converted
                    ' implicitly. For example, a NULL reihenfolge sets m_iReihenfolge to
                    ' SqlInt32.Null, whose IsNull is true, while a 3 sets it to 3.
                    If dstTemp.Rows(0)("ParameterSetNameID") Is DBNull.Value Then
                        m_iParameterSetNameID = SqlInt32.Null
                    Else
                        m_iParameterSetNameID = CType(dstTemp.Rows(0)("ParameterSetNameID"), Integer)
                    End If
                    m_iReportReportfeldregelNr = CType(dstTemp.Rows(0)("ReportReportfeldregelNr"), Integer)
                    If dstTemp.Rows(0)("ParameterDisplayValue") Is DBNull.Value Then
                        m_sParameterDisplayValue = SqlString.Null
                    Else
                        m_sParameterDisplayValue = CType(dstTemp.Rows(0)("ParameterDisplayValue"), String)
                    End If
                    If dstTemp.Rows(0)("datenherkunft") Is DBNull.Value Then
                        m_sDatenherkunft = SqlString.Null
                    Else
                        m_sDatenherkunft = CType(dstTemp.Rows(0)("datenherkunft"), String)
                    End If
                    If dstTemp.Rows(0)("reihenfolge") Is DBNull.Value Then
                        m_iReihenfolge = SqlInt32.Null
                    Else
                        m_iReihenfolge = CType(dstTemp.Rows(0)("reihenfolge"), Integer)
                    End If
                    ' SqlBoolean keeps three states here: True, False and Null for a NULL aktiv
                    ' column.
                    If dstTemp.Rows(0)("aktiv") Is DBNull.Value Then
                        m_bAktiv = SqlBoolean.Null
                    Else
                        m_bAktiv = CType(dstTemp.Rows(0)("aktiv"), Boolean)
                    End If
                    If dstTemp.Rows(0)("erstellt_am") Is DBNull.Value Then
                        m_daErstellt_am = SqlDateTime.Null
                    Else
                        m_daErstellt_am = CType(dstTemp.Rows(0)("erstellt_am"), Date)
                    End If
                    If dstTemp.Rows(0)("mutiert_am") Is DBNull.Value Then
                        m_daMutiert_am = SqlDateTime.Null
                    Else
                        m_daMutiert_am = CType(dstTemp.Rows(0)("mutiert_am"), Date)
                    End If
                    If dstTemp.Rows(0)("mutierer") Is DBNull.Value Then
                        m_iMutierer = SqlInt32.Null
                    Else
                        m_iMutierer = CType(dstTemp.Rows(0)("mutierer"), Integer)
                    End If
                    If dstTemp.Rows(0)("ParameterNavigationValue") Is DBNull.Value Then
                        m_sParameterNavigationValue = SqlString.Null
                    Else
                        m_sParameterNavigationValue = CType(dstTemp.Rows(0)("ParameterNavigationValue"), String)
                    End If
                    If dstTemp.Rows(0)("mandantnr") Is DBNull.Value Then
                        m_iMandantnr = SqlInt32.Null
                    Else
                        m_iMandantnr = CType(dstTemp.Rows(0)("mandantnr"), Integer)
                    End If
                End If

                ' Returns the filled table, which still holds the row whose values were just
                ' copied into the fields.
                Return dstTemp

            Catch Ex As Exception
                Dim exTemp As New Exception("clsParameterSetList::SelectOne::Error occured.", Ex)

                Throw exTemp
            Finally
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Close()
                End If
                cmdSelectOne.Dispose()
                adpTemp.Dispose()
            End Try
        End Function

        ''' <summary>
        ''' Returns every row from pr_ParameterSetList_SelectAll without changing any field of this
        ''' object; the procedure takes no key or filter parameter.
        ''' </summary>
        Public Overrides Function SelectAll() As DataTable
            Dim cmdSelectAll As SqlCommand = New SqlCommand
            cmdSelectAll.CommandText = "dbo.[pr_ParameterSetList_SelectAll]"
            cmdSelectAll.CommandType = CommandType.StoredProcedure
            Dim dstTemp As DataTable = New DataTable("ParameterSetList")
            Dim adpTemp As SqlDataAdapter = New SqlDataAdapter(cmdSelectAll)
            cmdSelectAll.Connection = m_scoMainConnection

            Try
#Region "Parameters"

                ' The status code is the only parameter, and the same zero-or-throw rule applies
                ' after Fill.
                cmdSelectAll.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))
#End Region


                If (m_bMainConnectionIsCreatedLocal) Then
                    m_scoMainConnection.Open()
                Else
                    If m_cpMainConnectionProvider.bIsTransactionPending Then
                        cmdSelectAll.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                adpTemp.Fill(dstTemp)
                m_iErrorCode = CType(CType(cmdSelectAll.Parameters("@iErrorCode").Value, System.Data.SqlTypes.SqlInt32), Integer)

                If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                    Throw New Exception("Stored Procedure 'pr_ParameterSetList_SelectAll' reported the ErrorCode: " + m_iErrorCode.ToString)
                End If

                ' An empty table is a valid result when the procedure returns no rows together
                ' with code 0.
                Return dstTemp

            Catch Ex As Exception
                Dim exTemp As New Exception("clsParameterSetList::SelectAll::Error occured.", Ex)

                Throw exTemp
            Finally
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Close()
                End If
                cmdSelectAll.Dispose()
                ' The adapter is disposed along with its command whether Fill succeeded or not.
                adpTemp.Dispose()
            End Try
        End Function

#End Region 'Public methods

#Region "Public properties"

        ''' <summary>
        ''' The key that Update, Delete and SelectOne send, and that SelectOne overwrites from the
        ''' row it reads.
        ''' </summary>
        Public Property iParameterSetListID() As SqlInt32
            Get
                Return m_iParameterSetListID
            End Get
            Set(ByVal Value As SqlInt32)
                ' Null is refused at assignment with an ArgumentOutOfRangeException naming the
                ' property, matching the not-nullable key parameter.
                If (Value.IsNull) Then
                    Throw New ArgumentOutOfRangeException("iParameterSetListID", "iParameterSetListID can't be NULL")
                End If
                m_iParameterSetListID = Value
            End Set
        End Property

        Public Property iParameterSetNameID() As SqlInt32
            Get
                Return m_iParameterSetNameID
            End Get
            Set(ByVal Value As SqlInt32)
                m_iParameterSetNameID = Value
            End Set
        End Property

        Public Property iReportReportfeldregelNr() As SqlInt32
            Get
                Return m_iReportReportfeldregelNr
            End Get
            Set(ByVal Value As SqlInt32)
                ' Same Null rule as the key, because @iReportReportfeldregelNr is also declared
                ' not nullable and SelectOne casts its column without a DBNull check.
                If (Value.IsNull) Then
                    Throw New ArgumentOutOfRangeException("iReportReportfeldregelNr", "iReportReportfeldregelNr can't be NULL")
                End If
                m_iReportReportfeldregelNr = Value
            End Set
        End Property

        Public Property sParameterDisplayValue() As SqlString
            Get
                Return m_sParameterDisplayValue
            End Get
            Set(ByVal Value As SqlString)
                m_sParameterDisplayValue = Value
            End Set
        End Property

        Public Property sDatenherkunft() As SqlString
            Get
                Return m_sDatenherkunft
            End Get
            Set(ByVal Value As SqlString)
                m_sDatenherkunft = Value
            End Set
        End Property

        Public Property iReihenfolge() As SqlInt32
            Get
                Return m_iReihenfolge
            End Get
            Set(ByVal Value As SqlInt32)
                m_iReihenfolge = Value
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
        ''' SqlDateTime accepts only SQL Server's datetime range, so a Date outside it fails when
        ''' converted to SqlDateTime, before this setter runs.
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

        Public Property sParameterNavigationValue() As SqlString
            Get
                Return m_sParameterNavigationValue
            End Get
            Set(ByVal Value As SqlString)
                m_sParameterNavigationValue = Value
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

#End Region 'Public properties

#Region "Class constants"
#End Region 'Class constants

#Region "Class members"

        'Objects for storing the values of the current record...
        Private m_bAktiv As SqlBoolean
        ''' <summary>
        ''' Record state shared by every method: the properties read and write it, Insert and Update
        ''' send it, and SelectOne overwrites it from the first returned row. Delete and SelectAll
        ''' leave it untouched.
        ''' </summary>
        Private m_daErstellt_am As SqlDateTime
        Private m_daMutiert_am As SqlDateTime
        Private m_iMandantnr As SqlInt32
        Private m_iMutierer As SqlInt32
        Private m_iReihenfolge As SqlInt32
        Private m_iParameterSetNameID As SqlInt32
        Private m_iParameterSetListID As SqlInt32
        Private m_iReportReportfeldregelNr As SqlInt32
        Private m_sDatenherkunft As SqlString
        Private m_sParameterNavigationValue As SqlString
        Private m_sParameterDisplayValue As SqlString

#End Region 'Class members

    End Class

End Namespace
