' Maps rows of the vorlagenfeldbezeichnung table to an object by calling one stored procedure per
' operation: Insert, Update and Delete send the private fields as parameters, SelectOne reads one
' row by its key back into those fields, and SelectAll returns the rows as a DataTable without
' touching the fields. Callers set the key and other values through the properties before calling
' a method, and after SelectOne they read the loaded values from the same properties. Every method
' follows one sequence with the inherited connection state: open the connection only when it was
' created locally, otherwise join a pending transaction, run the procedure, read @iErrorCode and
' throw on any value other than zero. Each failure leaves a method as an exception wrapped with
' the class and method name, so the Boolean results are never False.
Option Strict On
Option Explicit On 

Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlTypes


Namespace edokadb
    ''' <summary>
    ''' Relies on the base class for m_scoMainConnection, m_bMainConnectionIsCreatedLocal,
    ''' m_cpMainConnectionProvider and m_iErrorCode, and every database method here uses all of them
    ''' in the same way.
    ''' </summary>
    Public Class clsVorlagenfeldbezeichnung
        Inherits clsDBInteractionBase



        ''' <summary>
        ''' Backing fields for the seven columns; as SqlTypes structures they start out Null, so a
        ''' column never assigned is sent to the procedures as NULL.
        ''' </summary>
        Private m_daErstellt_am As SqlDateTime
        Private m_daMutiert_am As SqlDateTime
        Private m_iMutierer As SqlInt32
        ''' <summary>
        ''' Key of the row; the only value passed to Delete and SelectOne, and the only field whose
        ''' property refuses Null.
        ''' </summary>
        Private m_iVorlagenfeldbezeichnungnr As SqlInt32
        Private m_iVorlagenfeld As SqlInt32
        Private m_iSprache As SqlInt32
        Private m_sBezeichnung As SqlString


        ''' <summary>
        ''' Does nothing itself, so a new instance has every field Null until the properties or
        ''' SelectOne fill them.
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' Sends all seven fields to pr_vorlagenfeldbezeichnung_Insert and returns True only after
        ''' the procedure reports error code 0.
        ''' </summary>
        Public Overrides Function Insert() As Boolean

            Dim command As New SqlCommand()


            command.CommandText = "dbo.[pr_vorlagenfeldbezeichnung_Insert]"


            command.CommandType = CommandType.StoredProcedure

            ' The connection comes from the base class and is opened further down only when it was
            ' created locally.
            command.Connection = Me.m_scoMainConnection

            Try
                ' Arguments are name, type, size, direction, nullable flag, precision, scale,
                ' source column, row version and value; only the key is marked not nullable,
                ' integers use precision 10, and the empty source column matters only to
                ' DataAdapter updates, which do not use these parameters.
                command.Parameters.Add(New SqlParameter("@ivorlagenfeldbezeichnungnr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iVorlagenfeldbezeichnungnr))
                command.Parameters.Add(New SqlParameter("@ivorlagenfeld", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iVorlagenfeld))
                command.Parameters.Add(New SqlParameter("@isprache", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iSprache))
                ' Size 255 on a VarChar input parameter means a longer sBezeichnung is cut to 255
                ' characters before it reaches the procedure.
                command.Parameters.Add(New SqlParameter("@sbezeichnung", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sBezeichnung))
                command.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, Me.m_daErstellt_am))
                command.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, Me.m_daMutiert_am))
                command.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iMutierer))
                ' Output parameter through which the procedure reports its result, 0 meaning
                ' success; its starting value is the previous m_iErrorCode and is replaced when
                ' the command runs.
                command.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iErrorCode))

                '
                ' Open the main connection, if it is not open or there is no transaction pending
                '
                ' Set a reference to the sql transaction, if one is pending
                '    
                If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                    ' A locally created connection is opened for this call only and closed again
                    ' in Finally.
                    Me.m_scoMainConnection.Open()
                Else
                    ' A shared connection is expected to be open already, since it is not opened
                    ' here; a pending transaction must be attached because SqlCommand refuses to
                    ' run on a connection with an open local transaction unless the command
                    ' carries it.
                    If Me.m_cpMainConnectionProvider.bIsTransactionPending = True Then
                        command.Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                ' SQL errors raised while the procedure runs also end in the Catch below.
                command.ExecuteNonQuery()


                ' Reads the output back as SqlInt32 and converts it through Integer; if the
                ' procedure leaves it NULL, CInt throws, which ends in the same wrapped exception
                ' as a reported error.
                Me.m_iErrorCode = New SqlInt32(CInt(CType(command.Parameters("@iErrorCode").Value, SqlInt32)))
                If Me.m_iErrorCode.Equals(New SqlInt32(0)) = False Then
                    ' Thrown inside Try, so the Catch wraps this too: a code of 3, say, reaches
                    ' the caller as the outer ::Insert:: message with this text as its inner
                    ' exception.
                    Throw New Exception("Stored Procedure 'pr_vorlagenfeldbezeichnung_Insert' reported the ErrorCode: " & Me.m_iErrorCode.ToString)
                End If

                Return True


            Catch excep As Exception

                ' Every exception, including those from opening the connection and from the
                ' error-code check, is wrapped with the class and method name; the original stays
                ' in InnerException.
                Throw New Exception("clsVorlagenfeldbezeichnung" & "::Insert::Error occured.", excep)

            Finally


                ' Only a locally created connection is closed; a shared one stays open for its
                ' provider and for any transaction still running.
                If Me.m_bMainConnectionIsCreatedLocal = True Then
                    Me.m_scoMainConnection.Close()
                End If

                command.Dispose()

            End Try

        End Function
        ''' <summary>
        ''' Same sequence as Insert against pr_vorlagenfeldbezeichnung_Update with all seven fields;
        ''' on a fresh instance where only key 5 and sBezeichnung are set, the other five go out as
        ''' NULL, so loading the row with SelectOne first puts its stored values into the
        ''' parameters.
        ''' </summary>
        Public Overrides Function Update() As Boolean

            Dim command As New SqlCommand()


            command.CommandText = "dbo.[pr_vorlagenfeldbezeichnung_Update]"


            command.CommandType = CommandType.StoredProcedure

            command.Connection = Me.m_scoMainConnection

            Try
                command.Parameters.Add(New SqlParameter("@ivorlagenfeldbezeichnungnr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iVorlagenfeldbezeichnungnr))
                command.Parameters.Add(New SqlParameter("@ivorlagenfeld", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iVorlagenfeld))
                command.Parameters.Add(New SqlParameter("@isprache", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iSprache))
                command.Parameters.Add(New SqlParameter("@sbezeichnung", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sBezeichnung))
                command.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, Me.m_daErstellt_am))
                command.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, Me.m_daMutiert_am))
                command.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iMutierer))
                command.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iErrorCode))

                '
                ' Open the main connection, if it is not open or there is no transaction pending
                '
                ' Set a reference to the sql transaction, if one is pending
                '    
                If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                    Me.m_scoMainConnection.Open()
                Else
                    ' Same transaction rule as in Insert, so an update inside the provider's
                    ' transaction is rolled back with it.
                    If Me.m_cpMainConnectionProvider.bIsTransactionPending = True Then
                        command.Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                command.ExecuteNonQuery()


                ' Same conversion as in Insert; a nonzero code is wrapped again by the Catch
                ' below.
                Me.m_iErrorCode = New SqlInt32(CInt(CType(command.Parameters("@iErrorCode").Value, SqlInt32)))
                If Me.m_iErrorCode.Equals(New SqlInt32(0)) = False Then
                    Throw New Exception("Stored Procedure 'pr_vorlagenfeldbezeichnung_Update' reported the ErrorCode: " & Me.m_iErrorCode.ToString)
                End If

                Return True


            Catch excep As Exception

                Throw New Exception("clsVorlagenfeldbezeichnung" & "::Update::Error occured.", excep)

            Finally


                If Me.m_bMainConnectionIsCreatedLocal = True Then
                    Me.m_scoMainConnection.Close()
                End If

                command.Dispose()

            End Try

        End Function
        ''' <summary>
        ''' Passes only the key to pr_vorlagenfeldbezeichnung_Delete; the other fields of this
        ''' object keep their values after the call.
        ''' </summary>
        Public Overrides Function Delete() As Boolean

            Dim command As New SqlCommand()


            command.CommandText = "dbo.[pr_vorlagenfeldbezeichnung_Delete]"


            command.CommandType = CommandType.StoredProcedure

            command.Connection = Me.m_scoMainConnection

            Try
                command.Parameters.Add(New SqlParameter("@ivorlagenfeldbezeichnungnr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iVorlagenfeldbezeichnungnr))
                command.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iErrorCode))

                '
                ' Open the main connection, if it is not open or there is no transaction pending
                '
                ' Set a reference to the sql transaction, if one is pending
                '    
                If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                    Me.m_scoMainConnection.Open()
                Else
                    If Me.m_cpMainConnectionProvider.bIsTransactionPending = True Then
                        command.Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                command.ExecuteNonQuery()


                ' A nonzero code from the delete procedure surfaces as a wrapped ::Delete::
                ' exception, never as a False result.
                Me.m_iErrorCode = New SqlInt32(CInt(CType(command.Parameters("@iErrorCode").Value, SqlInt32)))
                If Me.m_iErrorCode.Equals(New SqlInt32(0)) = False Then
                    Throw New Exception("Stored Procedure 'pr_vorlagenfeldbezeichnung_Delete' reported the ErrorCode: " & Me.m_iErrorCode.ToString)
                End If

                Return True


            Catch excep As Exception

                Throw New Exception("clsVorlagenfeldbezeichnung" & "::Delete::Error occured.", excep)

            Finally


                If Me.m_bMainConnectionIsCreatedLocal = True Then
                    Me.m_scoMainConnection.Close()
                End If

                command.Dispose()

            End Try

        End Function
        ''' <summary>
        ''' Fills a DataTable from pr_vorlagenfeldbezeichnung_SelectOne for the current key, copies
        ''' its first row into the fields and returns the table as well.
        ''' </summary>
        Public Overrides Function SelectOne() As DataTable

            Dim command As New SqlCommand()
            Dim returnValue As New DataTable("vorlagenfeldbezeichnung")
            ' The adapter wraps this command, so the connection and transaction set on the command
            ' afterwards are the ones Fill uses.
            Dim adapter As New SqlDataAdapter(command)

            command.CommandText = "dbo.[pr_vorlagenfeldbezeichnung_SelectOne]"
            command.CommandType = CommandType.StoredProcedure


            command.Connection = Me.m_scoMainConnection

            Try
                command.Parameters.Add(New SqlParameter("@ivorlagenfeldbezeichnungnr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iVorlagenfeldbezeichnungnr))
                command.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iErrorCode))

                '
                ' Open the main connection, if it is not open or there is no transaction pending
                '
                ' Set a reference to the sql transaction, if one is pending
                '    
                If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                    Me.m_scoMainConnection.Open()
                Else
                    If Me.m_cpMainConnectionProvider.bIsTransactionPending = True Then
                        command.Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                ' Fill runs the procedure and reads all results; the output parameter is read only
                ' after that, once its value is available.
                adapter.Fill(returnValue)


                Me.m_iErrorCode = New SqlInt32(CInt(CType(command.Parameters("@iErrorCode").Value, SqlInt32)))
                If Me.m_iErrorCode.Equals(New SqlInt32(0)) = False Then
                    Throw New Exception("Stored Procedure 'pr_vorlagenfeldbezeichnung_SelectOne' reported the ErrorCode: " & Me.m_iErrorCode.ToString)
                End If
                ' With no row found the fields keep their previous values and the empty table is
                ' returned, so callers check Rows.Count to tell a miss from a hit.
                If returnValue.Rows.Count > 0 Then
                    ' The key column is converted without a DBNull check, so the row must carry
                    ' it; every other column maps DBNull to the Null of its SqlType.
                    Me.m_iVorlagenfeldbezeichnungnr = New SqlInt32(CType(returnValue.Rows(0)("vorlagenfeldbezeichnungnr"), Integer))
                    If (returnValue.Rows(0)("vorlagenfeld") Is DBNull.Value) Then
                        Me.m_iVorlagenfeld = SqlInt32.Null
                    Else
                        Me.m_iVorlagenfeld = New SqlInt32(CType(returnValue.Rows(0)("vorlagenfeld"), Integer))
                    End If
                    If (returnValue.Rows(0)("sprache") Is DBNull.Value) Then
                        Me.m_iSprache = SqlInt32.Null
                    Else
                        Me.m_iSprache = New SqlInt32(CType(returnValue.Rows(0)("sprache"), Integer))
                    End If
                    If (returnValue.Rows(0)("bezeichnung") Is DBNull.Value) Then
                        Me.m_sBezeichnung = SqlString.Null
                    Else
                        Me.m_sBezeichnung = New SqlString(CType(returnValue.Rows(0)("bezeichnung"), String))
                    End If

                    ' Date columns follow the same pattern, converting through Date before
                    ' building the SqlDateTime.
                    If (returnValue.Rows(0)("erstellt_am") Is DBNull.Value) Then
                        Me.m_daErstellt_am = SqlDateTime.Null
                    Else
                        Me.m_daErstellt_am = New SqlDateTime(CType(returnValue.Rows(0)("erstellt_am"), Date))
                    End If
                    If (returnValue.Rows(0)("mutiert_am") Is DBNull.Value) Then
                        Me.m_daMutiert_am = SqlDateTime.Null
                    Else
                        Me.m_daMutiert_am = New SqlDateTime(CType(returnValue.Rows(0)("mutiert_am"), Date))
                    End If
                    If (returnValue.Rows(0)("mutierer") Is DBNull.Value) Then
                        Me.m_iMutierer = SqlInt32.Null
                    Else
                        Me.m_iMutierer = New SqlInt32(CType(returnValue.Rows(0)("mutierer"), Integer))
                    End If
                End If

                Return returnValue

            Catch excep As Exception
                Throw New Exception("clsVorlagenfeldbezeichnung" & "::SelectOne::Error occured.", excep)

            Finally
                If Me.m_bMainConnectionIsCreatedLocal = True Then
                    Me.m_scoMainConnection.Close()
                End If
                command.Dispose()
                ' The adapter is disposed along with the command; the returned DataTable remains
                ' usable because it holds its own rows.
                adapter.Dispose()

            End Try


        End Function
        ''' <summary>
        ''' Takes no input parameters, returns all rows the procedure yields in a table named
        ''' vorlagenfeldbezeichnung and, unlike SelectOne, leaves the fields unchanged.
        ''' </summary>
        Public Overrides Function SelectAll() As DataTable

            Dim command As New SqlCommand()
            Dim returnValue As New DataTable("vorlagenfeldbezeichnung")
            Dim adapter As New SqlDataAdapter(command)

            command.CommandText = "dbo.[pr_vorlagenfeldbezeichnung_SelectAll]"
            command.CommandType = CommandType.StoredProcedure


            command.Connection = Me.m_scoMainConnection

            Try
                command.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iErrorCode))

                '
                ' Open the main connection, if it is not open or there is no transaction pending
                '
                ' Set a reference to the sql transaction, if one is pending
                '    
                If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                    Me.m_scoMainConnection.Open()
                Else
                    If Me.m_cpMainConnectionProvider.bIsTransactionPending = True Then
                        command.Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                adapter.Fill(returnValue)


                Me.m_iErrorCode = New SqlInt32(CInt(CType(command.Parameters("@iErrorCode").Value, SqlInt32)))
                If Me.m_iErrorCode.Equals(New SqlInt32(0)) = False Then
                    Throw New Exception("Stored Procedure 'pr_vorlagenfeldbezeichnung_SelectAll' reported the ErrorCode: " & Me.m_iErrorCode.ToString)
                End If

                Return returnValue

            Catch excep As Exception
                Throw New Exception("clsVorlagenfeldbezeichnung" & "::SelectAll::Error occured.", excep)

            Finally
                If Me.m_bMainConnectionIsCreatedLocal = True Then
                    Me.m_scoMainConnection.Close()
                End If
                command.Dispose()
                adapter.Dispose()

            End Try


        End Function

        ''' <summary>
        ''' Setting Null throws ArgumentOutOfRangeException; the getter returns Null only on an
        ''' instance whose key was never set, since SelectOne never stores a null key.
        ''' </summary>
        Public Property iVorlagenfeldbezeichnungnr() As SqlInt32
            Set(ByVal Value As SqlInt32)

                If Value.IsNull = True Then
                    Throw New System.ArgumentOutOfRangeException("iVorlagenfeldbezeichnungnr", "iVorlagenfeldbezeichnungnr can't be NULL")
                Else

                    Me.m_iVorlagenfeldbezeichnungnr = Value

                End If

            End Set
            Get

                Return Me.m_iVorlagenfeldbezeichnungnr

            End Get
        End Property
        ''' <summary>
        ''' Accepts Null without a check, as do the remaining properties; a Null value reaches the
        ''' procedures as a NULL parameter.
        ''' </summary>
        Public Property iVorlagenfeld() As SqlInt32
            Set(ByVal Value As SqlInt32)

                Me.m_iVorlagenfeld = Value


            End Set
            Get

                Return Me.m_iVorlagenfeld

            End Get
        End Property
        Public Property iSprache() As SqlInt32
            Set(ByVal Value As SqlInt32)

                Me.m_iSprache = Value


            End Set
            Get

                Return Me.m_iSprache

            End Get
        End Property
        ''' <summary>
        ''' No length check here; the 255 limit applies only when the parameter is built.
        ''' </summary>
        Public Property sBezeichnung() As SqlString
            Set(ByVal Value As SqlString)

                Me.m_sBezeichnung = Value


            End Set
            Get

                Return Me.m_sBezeichnung

            End Get
        End Property
        ''' <summary>
        ''' Filled by SelectOne from erstellt_am and sent unchanged by Insert and Update; nothing in
        ''' this class sets it on its own.
        ''' </summary>
        Public Property daErstellt_am() As SqlDateTime
            Set(ByVal Value As SqlDateTime)

                Me.m_daErstellt_am = Value


            End Set
            Get

                Return Me.m_daErstellt_am

            End Get
        End Property
        Public Property daMutiert_am() As SqlDateTime
            Set(ByVal Value As SqlDateTime)

                Me.m_daMutiert_am = Value


            End Set
            Get

                Return Me.m_daMutiert_am

            End Get
        End Property
        ''' <summary>
        ''' Like daMutiert_am, a plain pass-through: this class never fills in modification data
        ''' itself, so callers set it before Update.
        ''' </summary>
        Public Property iMutierer() As SqlInt32
            Set(ByVal Value As SqlInt32)

                Me.m_iMutierer = Value


            End Set
            Get

                Return Me.m_iMutierer

            End Get
        End Property
    End Class
End Namespace
