' Holds one row of the Dokumentfavorithierarchie table as SqlTypes fields and sends it to stored
' procedures: Insert passes every field as a parameter, and SelectAll fills a DataTable. Callers
' set the fields through the properties and then call Insert; four of the setters refuse SQL NULL
' when assigned. Both methods handle the connection in the same way, using state from the base
' class. If the connection was created locally they open and close it themselves; otherwise they
' join the provider's pending transaction and leave the connection alone. After execution each
' method reads an output error code into the shared m_iErrorCode and turns any non-zero value into
' an exception, which is then wrapped with the class and method name.
Namespace edokadb


    ' -----------------------------------------------------------------------
    ' Tabellenname: Dokumentfavorithierarchie
    ' -----------------------------------------------------------------------
    Public Class clsDokumentfavorithierarchie
        Inherits clsDBInteractionBase

        ''' <summary>
        ''' The fields use SqlTypes so that a database NULL can be held and passed straight into the
        ''' command parameters; Insert reads the fields directly, not through the properties.
        ''' </summary>
        Private m_bAktiv As SqlTypes.SqlBoolean
        Private m_daMutiert_am As SqlTypes.SqlDateTime
        Private m_daErstellt_am As SqlTypes.SqlDateTime

        Private m_iMitarbeiternr As SqlTypes.SqlInt32
        Private m_iSprache As SqlTypes.SqlInt32
        Private m_iMandantnr As SqlTypes.SqlInt32
        Private m_iParentid As SqlTypes.SqlInt32
        Private m_iMutierer As SqlTypes.SqlInt32
        ''' <summary>
        ''' This is the row's key. Its setter refuses NULL, and Insert sends it as an input
        ''' parameter, so the caller supplies the key value.
        ''' </summary>
        Private m_iDokumentfavorithierarchinr As SqlTypes.SqlInt32
        Private m_iImageindexopen As SqlTypes.SqlInt32
        Private m_iImageindex As SqlTypes.SqlInt32
        Private m_iSort As SqlTypes.SqlInt32

        Private m_sBezeichnung As SqlTypes.SqlString
        Private m_sBeschreibung As SqlTypes.SqlString


        ''' <summary>
        ''' The constructor only delegates to the base. m_scoMainConnection,
        ''' m_bMainConnectionIsCreatedLocal, m_cpMainConnectionProvider and m_iErrorCode come from
        ''' there and must be set up before Insert or SelectAll runs.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ' -----------------------------------------------------------------------
        ' Member: Dokumentfavorithierarchie_Insert
        ' Stored Procedure:  pr_dokumentfavorithierarchie_Insert
        ' -----------------------------------------------------------------------
        Public Overrides Function Insert() As Boolean

            ' -----------------------------------------------------------------------
            ' definially
            ' -----------------------------------------------------------------------
            Dim scmCommand As SqlClient.SqlCommand

            ' The command is created before the Try, so the Finally block can always dispose it.
            scmCommand = New SqlClient.SqlCommand

            ' With CommandType StoredProcedure, each parameter added below binds by name to the
            ' procedure's parameter of the same name.
            scmCommand.CommandText = "dbo.[pr_dokumentfavorithierarchie_Insert]"
            scmCommand.CommandType = CommandType.StoredProcedure
            scmCommand.Connection = m_scoMainConnection

            ' -----------------------------------------------------------------------
            ' execute
            ' -----------------------------------------------------------------------

            Try
                ' -----------------------------------------------------------------------
                ' description parameter
                ' -----------------------------------------------------------------------
                scmCommand.Parameters.Add(New SqlClient.SqlParameter("@idokumentfavorithierarchinr", SqlDbType.Int, 4, ParameterDirection.Input, False, _
                                 CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iDokumentfavorithierarchinr))

                ' For VarChar the size of 50 limits what SqlClient sends, so a 60-character
                ' Bezeichnung reaches the procedure as its first 50 characters.
                scmCommand.Parameters.Add(New SqlClient.SqlParameter("@sbezeichnung", SqlDbType.VarChar, 50, ParameterDirection.Input, True, _
                                 CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sBezeichnung))

                scmCommand.Parameters.Add(New SqlClient.SqlParameter("@iparentid", SqlDbType.Int, 4, ParameterDirection.Input, True, _
                                 CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iParentid))

                scmCommand.Parameters.Add(New SqlClient.SqlParameter("@isort", SqlDbType.Int, 4, ParameterDirection.Input, True, _
                                 CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iSort))

                scmCommand.Parameters.Add(New SqlClient.SqlParameter("@iimageindex", SqlDbType.Int, 4, ParameterDirection.Input, True, _
                                 CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iImageindex))

                scmCommand.Parameters.Add(New SqlClient.SqlParameter("@iimageindexopen", SqlDbType.Int, 4, ParameterDirection.Input, True, _
                                 CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iImageindexopen))

                scmCommand.Parameters.Add(New SqlClient.SqlParameter("@sbeschreibung", SqlDbType.VarChar, 50, ParameterDirection.Input, True, _
                                 CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sBeschreibung))


                ' The False isNullable argument only describes the parameter and does not stop a
                ' NULL value; rejecting NULL happens in the property setters for Mitarbeiternr,
                ' Mandantnr, Sprache and the key.
                scmCommand.Parameters.Add(New SqlClient.SqlParameter("@imitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, False, _
                                 CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMitarbeiternr))

                scmCommand.Parameters.Add(New SqlClient.SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, False, _
                                 CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMandantnr))

                scmCommand.Parameters.Add(New SqlClient.SqlParameter("@isprache", SqlDbType.Int, 4, ParameterDirection.Input, False, _
                                 CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iSprache))

                ' -----------------------------------------------------------------------
                ' descriptions
                ' -----------------------------------------------------------------------
                scmCommand.Parameters.Add(New SqlClient.SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, _
                                 CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_bAktiv))

                ' Precision 23 and scale 3 describe a SQL datetime. This method does not fill
                ' either timestamp, so both are sent exactly as the caller set them, NULL
                ' included.
                scmCommand.Parameters.Add(New SqlClient.SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, _
                                 CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daErstellt_am))

                scmCommand.Parameters.Add(New SqlClient.SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, _
                                 CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daMutiert_am))

                scmCommand.Parameters.Add(New SqlClient.SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, _
                                 CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMutierer))

                ' This output parameter starts with the current m_iErrorCode; after execution it
                ' holds the value the procedure set and is read back by name.
                scmCommand.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, _
                                 CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))

                ' -----------------------------------------------------------------------
                ' open connection
                ' -----------------------------------------------------------------------
                If Me.m_bMainConnectionIsCreatedLocal = True Then
                    ' Only a connection that this object created is opened here. A shared
                    ' connection is not opened, so it must already be open or ExecuteNonQuery
                    ' fails.
                    Me.m_scoMainConnection.Open()
                Else
                    ' -----------------------------------------------------------------------
                    ' join transaction if pending
                    ' -----------------------------------------------------------------------
                    If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                        ' SqlClient rejects a command on a connection with a pending local
                        ' transaction unless Command.Transaction is set, so attaching it is
                        ' required, and it makes the insert commit or roll back with the
                        ' provider's other work.
                        scmCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                ' The affected-row count is discarded; success is judged only by the error code.
                scmCommand.ExecuteNonQuery()

                ' The code is stored in m_iErrorCode before the check below, so the caller can
                ' still read it after the method has thrown.
                Me.m_iErrorCode = New SqlTypes.SqlInt32(CType(scmCommand.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))

                ' Any non-zero code, for example 5, raises an exception whose message ends in
                ' "ErrorCode: 5"; the Catch below then wraps it.
                If m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) = False Then

                    Throw New System.Exception("Stored Procedure 'pr_dokumentfavorithierarchie_Insert' reported the ErrorCode: " + m_iErrorCode.ToString())
                End If

                Return True

            Catch ExcpError As System.Exception

                ' Every failure, including the error-code exception and connection or SQL errors,
                ' is rethrown wrapped, with the original as InnerException. Insert therefore
                ' either returns True or throws, and never returns False.
                Throw New System.Exception("clsDokumentfavorithierarchie::Insert::Error occured.", ExcpError)

            Finally
                ' Only a locally created connection is closed. A shared one stays open for further
                ' commands in the provider's transaction.
                If Me.m_bMainConnectionIsCreatedLocal = True Then
                    Me.m_scoMainConnection.Close()
                End If
                scmCommand.Dispose()

            End Try

        End Function

        ' -----------------------------------------------------------------------
        ' Member: Dokumentfavorithierarchie_SelectAll
        ' Stored Procedure: pr_dokumentfavorithierarchie_SelectAll
        ' -----------------------------------------------------------------------
        Public Overrides Function SelectAll() As DataTable

            ' -----------------------------------------------------------------------
            ' definially
            ' -----------------------------------------------------------------------
            Dim scmCommand As SqlClient.SqlCommand
            scmCommand = New SqlClient.SqlCommand
            scmCommand.CommandText = "dbo.[pr_dokumentfavorithierarchie_SelectAll]"
            scmCommand.CommandType = CommandType.StoredProcedure
            ' A new named DataTable is created on each call, so results from earlier calls are
            ' never mixed in.
            Dim dt As New DataTable("dokumentfavorithierarchie")
            ' The adapter wraps the same command, so the connection and transaction set on
            ' scmCommand below are the ones Fill uses.
            Dim sdaDataAdapter As New SqlClient.SqlDataAdapter(scmCommand)

            scmCommand.Connection = m_scoMainConnection
            ' -----------------------------------------------------------------------
            ' execute
            ' -----------------------------------------------------------------------

            Try

                ' The error code is the only parameter; the procedure receives no filter.
                scmCommand.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, _
                                 CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))

                ' -----------------------------------------------------------------------
                ' open connection
                ' -----------------------------------------------------------------------
                If Me.m_bMainConnectionIsCreatedLocal = True Then
                    ' Because the connection is already open when Fill runs, Fill leaves it open
                    ' and the Finally block closes it.
                    Me.m_scoMainConnection.Open()
                Else
                    ' -----------------------------------------------------------------------
                    ' join transaction if pending
                    ' -----------------------------------------------------------------------
                    If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                        scmCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                ' Fill reads and closes the result reader before it returns. Output parameters
                ' only carry their values once the reader is closed, which is why the error code
                ' is read after Fill and not before.
                sdaDataAdapter.Fill(dt)
                Me.m_iErrorCode = New SqlTypes.SqlInt32(CType(scmCommand.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))

                If m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) = False Then

                    Throw New System.Exception("Stored Procedure 'pr_dokumentfavorithierarchie_SelectAll' reported the ErrorCode: " + m_iErrorCode.ToString())
                End If

                ' The rows come back in whatever order the procedure produced them; if no rows
                ' match, an empty table with the procedure's columns is returned.
                Return dt

            Catch ExcpError As System.Exception

                ' As in Insert, the error-code exception and any SQL or connection error reach the
                ' caller wrapped, with the original as InnerException.
                Throw New System.Exception("clsDokumentfavorithierarchie::SelectAll::Error occured.", ExcpError)

            Finally
                If Me.m_bMainConnectionIsCreatedLocal = True Then
                    Me.m_scoMainConnection.Close()
                End If
                scmCommand.Dispose()
                ' The adapter is disposed together with the command, because both were created
                ' before the Try and are owned by this call.
                sdaDataAdapter.Dispose()
            End Try


        End Function


        ''' <summary>
        ''' The setter throws ArgumentOutOfRangeException for SqlInt32.Null and leaves the stored
        ''' key unchanged; the getter returns the field as it is.
        ''' </summary>
        Public Property iDokumentfavorithierarchinr() As SqlTypes.SqlInt32
            Get
                Return Me.m_iDokumentfavorithierarchinr
            End Get

            Set(ByVal Value As SqlTypes.SqlInt32)
                If Value.IsNull = True Then
                    Throw New ArgumentOutOfRangeException("iDokumentfavorithierarchinr", "iDokumentfavorithierarchinr can't be NULL")
                Else
                    Me.m_iDokumentfavorithierarchinr = Value
                End If
            End Set
        End Property

        ''' <summary>
        ''' There is no check here, so NULL and strings of any length are accepted; the 50-character
        ''' limit only applies when Insert sends the value.
        ''' </summary>
        Public Property sBezeichnung() As SqlTypes.SqlString
            Get
                Return Me.m_sBezeichnung
            End Get

            Set(ByVal Value As SqlTypes.SqlString)
                Me.m_sBezeichnung = Value
            End Set
        End Property

        ''' <summary>
        ''' Any value, NULL included, is stored, so a row can be inserted with no parent id.
        ''' </summary>
        Public Property iParentid() As SqlTypes.SqlInt32
            Get
                Return Me.m_iParentid
            End Get

            Set(ByVal Value As SqlTypes.SqlInt32)
                Me.m_iParentid = Value
            End Set
        End Property

        Public Property iSort() As SqlTypes.SqlInt32
            Get
                Return Me.m_iSort
            End Get

            Set(ByVal Value As SqlTypes.SqlInt32)
                Me.m_iSort = Value
            End Set
        End Property

        ''' <summary>
        ''' The two image indexes are stored unchecked and sent as separate parameters by Insert.
        ''' </summary>
        Public Property iImageindex() As SqlTypes.SqlInt32
            Get
                Return Me.m_iImageindex
            End Get

            Set(ByVal Value As SqlTypes.SqlInt32)
                Me.m_iImageindex = Value
            End Set
        End Property


        Public Property iImageindexopen() As SqlTypes.SqlInt32
            Get
                Return Me.m_iImageindexopen
            End Get

            Set(ByVal Value As SqlTypes.SqlInt32)
                Me.m_iImageindexopen = Value
            End Set
        End Property

        ''' <summary>
        ''' Like sBezeichnung, this is unchecked here and cut to 50 characters only when Insert
        ''' sends it.
        ''' </summary>
        Public Property sBeschreibung() As SqlTypes.SqlString
            Get
                Return Me.m_sBeschreibung
            End Get

            Set(ByVal Value As SqlTypes.SqlString)
                Me.m_sBeschreibung = Value
            End Set
        End Property

        ''' <summary>
        ''' This uses the same NULL guard as the key, so an assignment of SqlInt32.Null throws and
        ''' the previous value is kept.
        ''' </summary>
        Public Property iMitarbeiternr() As SqlTypes.SqlInt32
            Get
                Return Me.m_iMitarbeiternr
            End Get

            Set(ByVal Value As SqlTypes.SqlInt32)
                If Value.IsNull = True Then
                    Throw New ArgumentOutOfRangeException("iMitarbeiternr", "iMitarbeiternr can't be NULL")
                Else
                    Me.m_iMitarbeiternr = Value
                End If
            End Set
        End Property

        ''' <summary>
        ''' A NULL assignment throws here as well, and the previous value is kept.
        ''' </summary>
        Public Property iMandantnr() As SqlTypes.SqlInt32
            Get
                Return Me.m_iMandantnr
            End Get

            Set(ByVal Value As SqlTypes.SqlInt32)
                If Value.IsNull = True Then
                    Throw New ArgumentOutOfRangeException("iMandantnr", "iMandantnr can't be NULL")
                Else
                    Me.m_iMandantnr = Value
                End If
            End Set
        End Property

        ''' <summary>
        ''' A NULL assignment throws here as well, and the previous value is kept.
        ''' </summary>
        Public Property iSprache() As SqlTypes.SqlInt32
            Get
                Return Me.m_iSprache
            End Get

            Set(ByVal Value As SqlTypes.SqlInt32)
                If Value.IsNull = True Then
                    Throw New ArgumentOutOfRangeException("iSprache", "iSprache can't be NULL")
                Else
                    Me.m_iSprache = Value
                End If
            End Set
        End Property

        ' -----------------------------------------------------------------------
        ' descriptions
        ' -----------------------------------------------------------------------
        Public Property bAktiv() As SqlTypes.SqlBoolean
            Get
                ' The active flag is unchecked, so SqlBoolean.Null is passed through to @baktiv.
                Return Me.m_bAktiv
            End Get

            Set(ByVal Value As SqlTypes.SqlBoolean)
                Me.m_bAktiv = Value
            End Set
        End Property

        Public Property daErstellt_am() As SqlTypes.SqlDateTime
            Get
                Return Me.m_daErstellt_am
            End Get

            Set(ByVal Value As SqlTypes.SqlDateTime)
                Me.m_daErstellt_am = Value
            End Set
        End Property

        Public Property daMutiert_am() As SqlTypes.SqlDateTime
            Get
                Return Me.m_daMutiert_am
            End Get

            Set(ByVal Value As SqlTypes.SqlDateTime)
                Me.m_daMutiert_am = Value
            End Set
        End Property

        Public Property iMutierer() As SqlTypes.SqlInt32
            Get
                Return Me.m_iMutierer
            End Get

            Set(ByVal Value As SqlTypes.SqlInt32)
                Me.m_iMutierer = Value
            End Set
        End Property


    End Class
    '---------------------------------------------------------------------------------------------------------
End Namespace
