' Maps one row of EDEX_BL_Hostdokument data onto two stored procedures. Insert sends every field
' as a typed parameter, and SelectAll returns all rows as a DataTable. Callers fill the record
' through the properties, whose setters refuse SQL null for every column except iAuslieferungnr,
' and then call Insert. Both methods use the inherited connection state the same way: they open
' and close the main connection themselves when it was created locally, and otherwise join the
' provider's pending transaction. They then read the @iErrorCode output parameter and throw on a
' non-zero value, so every failure reaches the caller as an Exception wrapping the original one.
Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Namespace edokadb
''' <summary>
''' Each private field mirrors one column, with its SQL type, length and nullability recorded above
''' it. The same sizes reappear in the SqlParameter definitions in Insert, so both places must
''' change together when a column changes.
''' </summary>
Public Class clsEDEX_BL_Hostdokument
    Inherits clsDBInteractionBase

#Region "Membervariables"

    ' Type: DATETIME
    ' Length: 8
    ' Precision: 23
    ' Scale: 3
    ' Nullable: False
    Private m_daInserttimestamp As SqlDateTime
    ' Type: INT
    ' Length: 4
    ' Precision: 10
    ' Scale: 0
    ' Nullable: False
    Private m_iBl_status As SqlInt32
    ' Type: INT
    ' Length: 4
    ' Precision: 10
    ' Scale: 0
    ' Nullable: True
    Private m_iAuslieferungnr As SqlInt32
    ' Type: VARCHAR
    ' Length: 50
    ' Precision: 0
    ' Scale: 0
    ' Nullable: False
    Private m_sStandamdatum As SqlString
    ' Type: VARCHAR
    ' Length: 255
    ' Precision: 0
    ' Scale: 0
    ' Nullable: False
    Private m_sEx As SqlString
    ' Type: VARCHAR
    ' Length: 50
    ' Precision: 0
    ' Scale: 0
    ' Nullable: False
    Private m_sArchivdatum As SqlString
    ' Type: VARCHAR
    ' Length: 255
    ' Precision: 0
    ' Scale: 0
    ' Nullable: False
    Private m_sVvextern1 As SqlString
    ' Type: VARCHAR
    ' Length: 255
    ' Precision: 0
    ' Scale: 0
    ' Nullable: False
    Private m_sVvextern2 As SqlString
    ' Type: VARCHAR
    ' Length: 255
    ' Precision: 0
    ' Scale: 0
    ' Nullable: False
    Private m_sRes2 As SqlString
    ' Type: VARCHAR
    ' Length: 255
    ' Precision: 0
    ' Scale: 0
    ' Nullable: False
    Private m_sRes3 As SqlString
    ' Type: VARCHAR
    ' Length: 255
    ' Precision: 0
    ' Scale: 0
    ' Nullable: False
    Private m_sRes1 As SqlString
    ' Type: VARCHAR
    ' Length: 255
    ' Precision: 0
    ' Scale: 0
    ' Nullable: False
    Private m_sDokumenttypnr As SqlString
    ' Type: VARCHAR
    ' Length: 255
    ' Precision: 0
    ' Scale: 0
    ' Nullable: False
    Private m_sLoadid As SqlString
    ' Type: VARCHAR
    ' Length: 255
    ' Precision: 0
    ' Scale: 0
    ' Nullable: False
    Private m_sPartnername_zusteller As SqlString
    ' Type: VARCHAR
    ' Length: 255
    ' Precision: 0
    ' Scale: 0
    ' Nullable: False
    Private m_sReferenzzeile1 As SqlString
    ' Type: VARCHAR
    ' Length: 255
    ' Precision: 0
    ' Scale: 0
    ' Nullable: False
    Private m_sReferenzzeile2 As SqlString
    ' Type: VARCHAR
    ' Length: 255
    ' Precision: 0
    ' Scale: 0
    ' Nullable: False
    Private m_sPartnernr_inhaber As SqlString
    ' Type: VARCHAR
    ' Length: 255
    ' Precision: 0
    ' Scale: 0
    ' Nullable: False
    Private m_sPartnernr_zusteller As SqlString
    ' Type: VARCHAR
    ' Length: 255
    ' Precision: 0
    ' Scale: 0
    ' Nullable: False
    Private m_sPartnername_inhaber As SqlString
    ' Type: VARCHAR
    ' Length: 50
    ' Precision: 0
    ' Scale: 0
    ' Nullable: False
    Private m_sValutadatum As SqlString
    ' Type: VARCHAR
    ' Length: 255
    ' Precision: 0
    ' Scale: 0
    ' Nullable: False
    Private m_sDokumentid As SqlString
    ' Type: VARCHAR
    ' Length: 50
    ' Precision: 0
    ' Scale: 0
    ' Nullable: False
    Private m_sAnzahlseiten As SqlString
    ' Type: VARCHAR
    ' Length: 255
    ' Precision: 0
    ' Scale: 0
    ' Nullable: False
    Private m_sNachvollziehbarkeit As SqlString
    ' Type: VARCHAR
    ' Length: 50
    ' Precision: 0
    ' Scale: 0
    ' Nullable: False
    Private m_sValutadatum1 As SqlString
    ' Type: VARCHAR
    ' Length: 255
    ' Precision: 0
    ' Scale: 0
    ' Nullable: False
    Private m_sValorennr As SqlString
    ' Type: VARCHAR
    ' Length: 255
    ' Precision: 0
    ' Scale: 0
    ' Nullable: False
    Private m_sIsinnr As SqlString

#End Region

    ''' <summary>
    ''' Fields start at their type defaults, and for SqlString, SqlInt32 and SqlDateTime that
    ''' default is the null value. A column whose setter is never called therefore goes to Insert as
    ''' null, even though its setter would have rejected null.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Returns True when the procedure ran and reported error code 0. Every other outcome throws,
    ''' so the function never returns False. The main connection kept by the base class must be
    ''' assigned before the call.
    ''' </summary>
    Public Overrides Function Insert() As Boolean
        Dim cmdToExecute As SqlCommand = New SqlCommand
        cmdToExecute.CommandText = "dbo.[pr_edex_bl_EDEX_BL_Hostdokument_Insert]"
        ' With CommandType.StoredProcedure the parameters below bind by their @ names, so their
        ' order need not match the procedure's declaration, but each name must match exactly.
        cmdToExecute.CommandType = CommandType.StoredProcedure

        ' The connection comes from the base class; whether this method also opens it depends on
        ' m_bMainConnectionIsCreatedLocal further down.
        cmdToExecute.Connection = Me.m_scoMainConnection


        Try
            ' Each SqlParameter carries type, size, direction, nullability, precision and scale
            ' copied from the column headers; for VarChar the precision and scale are 0 and
            ' unused. The size also caps what is sent, because a longer input value is cut to it:
            ' a 300-character partner number arrives as its first 255 characters.
            cmdToExecute.Parameters.Add(New SqlParameter("@spartnernr_inhaber", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sPartnernr_inhaber))
            cmdToExecute.Parameters.Add(New SqlParameter("@spartnernr_zusteller", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sPartnernr_zusteller))
            cmdToExecute.Parameters.Add(New SqlParameter("@spartnername_inhaber", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sPartnername_inhaber))
            cmdToExecute.Parameters.Add(New SqlParameter("@spartnername_zusteller", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sPartnername_zusteller))
            cmdToExecute.Parameters.Add(New SqlParameter("@sreferenzzeile1", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sReferenzzeile1))
            cmdToExecute.Parameters.Add(New SqlParameter("@sreferenzzeile2", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sReferenzzeile2))
            ' Valutadatum, Valutadatum1, Anzahlseiten, Archivdatum and Standamdatum use size 50
            ' instead of 255. They are passed as plain text, and no format check happens in this
            ' class.
            cmdToExecute.Parameters.Add(New SqlParameter("@svalutadatum", SqlDbType.VarChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sValutadatum))
            cmdToExecute.Parameters.Add(New SqlParameter("@svalutadatum1", SqlDbType.VarChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sValutadatum1))
            cmdToExecute.Parameters.Add(New SqlParameter("@svalorennr", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sValorennr))
            cmdToExecute.Parameters.Add(New SqlParameter("@sisinnr", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sIsinnr))
            cmdToExecute.Parameters.Add(New SqlParameter("@sdokumentid", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sDokumentid))
            cmdToExecute.Parameters.Add(New SqlParameter("@sanzahlseiten", SqlDbType.VarChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sAnzahlseiten))
            cmdToExecute.Parameters.Add(New SqlParameter("@snachvollziehbarkeit", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sNachvollziehbarkeit))
            cmdToExecute.Parameters.Add(New SqlParameter("@sarchivdatum", SqlDbType.VarChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sArchivdatum))
            cmdToExecute.Parameters.Add(New SqlParameter("@svvextern1", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sVvextern1))
            cmdToExecute.Parameters.Add(New SqlParameter("@svvextern2", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sVvextern2))
            cmdToExecute.Parameters.Add(New SqlParameter("@sex", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sEx))
            cmdToExecute.Parameters.Add(New SqlParameter("@sstandamdatum", SqlDbType.VarChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sStandamdatum))
            cmdToExecute.Parameters.Add(New SqlParameter("@sdokumenttypnr", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sDokumenttypnr))
            cmdToExecute.Parameters.Add(New SqlParameter("@sloadid", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sLoadid))
            ' DateTime uses precision 23 and scale 3, matching the column header; SqlDateTime
            ' itself rounds times to the DATETIME resolution of one three-hundredth of a second.
            cmdToExecute.Parameters.Add(New SqlParameter("@dainserttimestamp", SqlDbType.DateTime, 8, ParameterDirection.Input, False, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, Me.m_daInserttimestamp))
            cmdToExecute.Parameters.Add(New SqlParameter("@ibl_status", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iBl_status))
            cmdToExecute.Parameters.Add(New SqlParameter("@sres1", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sRes1))
            cmdToExecute.Parameters.Add(New SqlParameter("@sres2", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sRes2))
            cmdToExecute.Parameters.Add(New SqlParameter("@sres3", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sRes3))
            ' This is the only input flagged nullable, in line with iAuslieferungnr being the one
            ' property whose setter accepts null.
            cmdToExecute.Parameters.Add(New SqlParameter("@iauslieferungnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iAuslieferungnr))
            ' The output parameter is seeded with the current m_iErrorCode, but only the value the
            ' procedure writes back is used, and it is read after execution.
            cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iErrorCode))

            ' A locally created connection is opened here and closed in Finally, so each call
            ' stands alone. A provider-owned connection is left as the provider has it. The
            ' command joins the provider's transaction when one is pending, because ADO.NET
            ' refuses to run a command on a connection with an active transaction unless the
            ' command is enlisted in it.
            If (m_bMainConnectionIsCreatedLocal = True) Then
                m_scoMainConnection.Open()
            Else
                If (Me.m_cpMainConnectionProvider.bIsTransactionPending) Then
                    cmdToExecute.Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' Output parameters hold their values only once the call has completed, so the error
            ' code is read right after this line.
            cmdToExecute.ExecuteNonQuery()

            ' The cast expects the output value as an SqlInt32. If it arrives in another form, the
            ' cast throws and the Catch wraps it like any other failure.
            Me.m_iErrorCode = New SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlInt32))
            ' Any non-zero code counts as failure. For example, a returned code of 3 raises an
            ' exception whose message ends in "reported the ErrorCode: 3", and the Catch below
            ' then wraps that exception again.
            If (Not (Me.m_iErrorCode.Equals(New SqlInt32(0)))) Then
                Throw New Exception("Stored Procedure 'pr_edex_bl_EDEX_BL_Hostdokument_Insert' reported the ErrorCode: " & Me.m_iErrorCode.ToString())
            End If

            Insert = True

        Catch ex As Exception
            ' Every exception, including the error-code one thrown above, is wrapped with the
            ' class and method name. The original stays reachable as InnerException, which is
            ' where the procedure's code or the SQL error text is found.
            Throw New Exception("clsEDEX_BL_Hostdokument::Insert::Error occured.", ex)
        Finally
            ' The connection is closed only when this method opened it, so a shared provider
            ' connection stays open for further commands in the same transaction.
            If (m_bMainConnectionIsCreatedLocal = True) Then
                m_scoMainConnection.Close()
            End If

            ' The command is disposed on every path, whether the call succeeded or threw.
            cmdToExecute.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Returns every row the SelectAll procedure yields, in a DataTable named EDEX_BL_Hostdokument.
    ''' The columns are whatever the procedure returns. None of this record's own fields are read or
    ''' changed, and an empty result gives a table with no rows rather than Nothing.
    ''' </summary>
    Public Overrides Function SelectAll() As DataTable
        Dim cmdToExecute As SqlCommand = New SqlCommand
        cmdToExecute.CommandText = "dbo.[pr_edex_bl_EDEX_BL_Hostdokument_SelectAll]"
        cmdToExecute.CommandType = CommandType.StoredProcedure
        Dim tblToReturn As DataTable = New DataTable("EDEX_BL_Hostdokument")

        ' The adapter wraps this same command, so the error-code parameter added below is part of
        ' the call the adapter makes.
        Dim adpFiller As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)

        cmdToExecute.Connection = Me.m_scoMainConnection


        Try
            ' This is the only parameter, and it is output-only: this procedure takes no input
            ' from the class's fields.
            cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iErrorCode))

            ' Same connection rule as Insert. If a provider-owned connection happens to be closed,
            ' Fill opens and closes it on its own.
            If (m_bMainConnectionIsCreatedLocal = True) Then
                m_scoMainConnection.Open()
            Else
                If (Me.m_cpMainConnectionProvider.bIsTransactionPending) Then
                    cmdToExecute.Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' Fill runs the procedure and reads all rows. An output parameter receives its value
            ' only after the result reader has closed, which Fill does before returning, so the
            ' error code must be read after this line and not before.
            adpFiller.Fill(tblToReturn)

            ' Same SqlInt32 cast as in Insert; a value of another form throws here and is wrapped
            ' below.
            Me.m_iErrorCode = New SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlInt32))
            ' A non-zero code throws even when the table already holds rows, so callers never
            ' receive filled data together with a failure code.
            If (Not (Me.m_iErrorCode.Equals(New SqlInt32(0)))) Then
                Throw New Exception("Stored Procedure 'pr_edex_bl_EDEX_BL_Hostdokument_SelectAll' reported the ErrorCode: " & Me.m_iErrorCode.ToString())
            End If

            SelectAll = tblToReturn

        Catch ex As Exception
            ' Wraps the error-code exception and any SQL or cast failure under the class and
            ' method name; the original is kept as InnerException.
            Throw New Exception("clsEDEX_BL_Hostdokument::SelectAll::Error occured.", ex)
        Finally
            ' As in Insert, only a connection this method opened is closed, so the provider's
            ' transaction can continue.
            If (m_bMainConnectionIsCreatedLocal = True) Then
                m_scoMainConnection.Close()
            End If

            cmdToExecute.Dispose()
            ' Both the command and the adapter are disposed, in success and failure alike.
            adpFiller.Dispose()
        End Try

    End Function

#Region "Properties"

    ' Type: VARCHAR
    ' Length: 255
    ' Precision: 0
    ' Scale: 0
    ' Nullable: False
    Public Property sPartnernr_inhaber() As SqlString
        Get
            ' Returns the stored value as it stands, which is null until the setter has been
            ' called.
            Return Me.m_sPartnernr_inhaber
        End Get
        Set(ByVal Value As SqlString)
            ' Null is rejected with ArgumentOutOfRangeException rather than ArgumentNullException,
            ' and the stored value stays unchanged. An empty string is not null and passes, and so
            ' does text longer than 255, which Insert later cuts to the parameter size.
            If (Value.IsNull) Then
                Throw New ArgumentOutOfRangeException("sPartnernr_inhaber", "sPartnernr_inhaber can't be NULL")
            Else
                Me.m_sPartnernr_inhaber = Value
            End If
        End Set
    End Property
    ' Type: VARCHAR
    ' Length: 255
    ' Precision: 0
    ' Scale: 0
    ' Nullable: False
    Public Property sPartnernr_zusteller() As SqlString
        Get
            Return Me.m_sPartnernr_zusteller
        End Get
        Set(ByVal Value As SqlString)
            ' Same null rule; no length or content check is made, so validation beyond null is
            ' left to the procedure.
            If (Value.IsNull) Then
                Throw New ArgumentOutOfRangeException("sPartnernr_zusteller", "sPartnernr_zusteller can't be NULL")
            Else
                Me.m_sPartnernr_zusteller = Value
            End If
        End Set
    End Property
    ' Type: VARCHAR
    ' Length: 255
    ' Precision: 0
    ' Scale: 0
    ' Nullable: False
    Public Property sPartnername_inhaber() As SqlString
        Get
            Return Me.m_sPartnername_inhaber
        End Get
        Set(ByVal Value As SqlString)
            ' Same null rule as the other partner fields; the value is stored without trimming.
            If (Value.IsNull) Then
                Throw New ArgumentOutOfRangeException("sPartnername_inhaber", "sPartnername_inhaber can't be NULL")
            Else
                Me.m_sPartnername_inhaber = Value
            End If
        End Set
    End Property
    ' Type: VARCHAR
    ' Length: 255
    ' Precision: 0
    ' Scale: 0
    ' Nullable: False
    Public Property sPartnername_zusteller() As SqlString
        Get
            Return Me.m_sPartnername_zusteller
        End Get
        Set(ByVal Value As SqlString)
            If (Value.IsNull) Then
                Throw New ArgumentOutOfRangeException("sPartnername_zusteller", "sPartnername_zusteller can't be NULL")
            Else
                Me.m_sPartnername_zusteller = Value
            End If
        End Set
    End Property
    ' Type: VARCHAR
    ' Length: 255
    ' Precision: 0
    ' Scale: 0
    ' Nullable: False
    Public Property sReferenzzeile1() As SqlString
        Get
            Return Me.m_sReferenzzeile1
        End Get
        Set(ByVal Value As SqlString)
            ' Accepts any non-null text, including an empty string.
            If (Value.IsNull) Then
                Throw New ArgumentOutOfRangeException("sReferenzzeile1", "sReferenzzeile1 can't be NULL")
            Else
                Me.m_sReferenzzeile1 = Value
            End If
        End Set
    End Property
    ' Type: VARCHAR
    ' Length: 255
    ' Precision: 0
    ' Scale: 0
    ' Nullable: False
    Public Property sReferenzzeile2() As SqlString
        Get
            Return Me.m_sReferenzzeile2
        End Get
        Set(ByVal Value As SqlString)
            If (Value.IsNull) Then
                Throw New ArgumentOutOfRangeException("sReferenzzeile2", "sReferenzzeile2 can't be NULL")
            Else
                Me.m_sReferenzzeile2 = Value
            End If
        End Set
    End Property
    ' Type: VARCHAR
    ' Length: 50
    ' Precision: 0
    ' Scale: 0
    ' Nullable: False
    Public Property sValutadatum() As SqlString
        Get
            Return Me.m_sValutadatum
        End Get
        Set(ByVal Value As SqlString)
            ' This is a 50-character column: a 60-character value is accepted here and then sent
            ' by Insert as its first 50 characters.
            If (Value.IsNull) Then
                Throw New ArgumentOutOfRangeException("sValutadatum", "sValutadatum can't be NULL")
            Else
                Me.m_sValutadatum = Value
            End If
        End Set
    End Property
    ' Type: VARCHAR
    ' Length: 50
    ' Precision: 0
    ' Scale: 0
    ' Nullable: False
    Public Property sValutadatum1() As SqlString
        Get
            Return Me.m_sValutadatum1
        End Get
        Set(ByVal Value As SqlString)
            ' Same 50-character limit and null rule as sValutadatum; the two are stored
            ' independently.
            If (Value.IsNull) Then
                Throw New ArgumentOutOfRangeException("sValutadatum1", "sValutadatum1 can't be NULL")
            Else
                Me.m_sValutadatum1 = Value
            End If
        End Set
    End Property
    ' Type: VARCHAR
    ' Length: 255
    ' Precision: 0
    ' Scale: 0
    ' Nullable: False
    Public Property sValorennr() As SqlString
        Get
            Return Me.m_sValorennr
        End Get
        Set(ByVal Value As SqlString)
            If (Value.IsNull) Then
                Throw New ArgumentOutOfRangeException("sValorennr", "sValorennr can't be NULL")
            Else
                Me.m_sValorennr = Value
            End If
        End Set
    End Property
    ' Type: VARCHAR
    ' Length: 255
    ' Precision: 0
    ' Scale: 0
    ' Nullable: False
    Public Property sIsinnr() As SqlString
        Get
            Return Me.m_sIsinnr
        End Get
        Set(ByVal Value As SqlString)
            ' Only null is rejected; the text is not checked against any number format.
            If (Value.IsNull) Then
                Throw New ArgumentOutOfRangeException("sIsinnr", "sIsinnr can't be NULL")
            Else
                Me.m_sIsinnr = Value
            End If
        End Set
    End Property
    ' Type: VARCHAR
    ' Length: 255
    ' Precision: 0
    ' Scale: 0
    ' Nullable: False
    Public Property sDokumentid() As SqlString
        Get
            Return Me.m_sDokumentid
        End Get
        Set(ByVal Value As SqlString)
            ' Null is rejected, but the class does not check for duplicates; any uniqueness rule
            ' lives in the database.
            If (Value.IsNull) Then
                Throw New ArgumentOutOfRangeException("sDokumentid", "sDokumentid can't be NULL")
            Else
                Me.m_sDokumentid = Value
            End If
        End Set
    End Property
    ' Type: VARCHAR
    ' Length: 50
    ' Precision: 0
    ' Scale: 0
    ' Nullable: False
    Public Property sAnzahlseiten() As SqlString
        Get
            Return Me.m_sAnzahlseiten
        End Get
        Set(ByVal Value As SqlString)
            ' The page count is held as text in a 50-character column, so a value such as "12" is
            ' stored and sent as a string, and non-numeric text is not refused here.
            If (Value.IsNull) Then
                Throw New ArgumentOutOfRangeException("sAnzahlseiten", "sAnzahlseiten can't be NULL")
            Else
                Me.m_sAnzahlseiten = Value
            End If
        End Set
    End Property
    ' Type: VARCHAR
    ' Length: 255
    ' Precision: 0
    ' Scale: 0
    ' Nullable: False
    Public Property sNachvollziehbarkeit() As SqlString
        Get
            Return Me.m_sNachvollziehbarkeit
        End Get
        Set(ByVal Value As SqlString)
            If (Value.IsNull) Then
                Throw New ArgumentOutOfRangeException("sNachvollziehbarkeit", "sNachvollziehbarkeit can't be NULL")
            Else
                Me.m_sNachvollziehbarkeit = Value
            End If
        End Set
    End Property
    ' Type: VARCHAR
    ' Length: 50
    ' Precision: 0
    ' Scale: 0
    ' Nullable: False
    Public Property sArchivdatum() As SqlString
        Get
            Return Me.m_sArchivdatum
        End Get
        Set(ByVal Value As SqlString)
            ' Text of up to 50 characters; it is not parsed as a date in this class.
            If (Value.IsNull) Then
                Throw New ArgumentOutOfRangeException("sArchivdatum", "sArchivdatum can't be NULL")
            Else
                Me.m_sArchivdatum = Value
            End If
        End Set
    End Property
    ' Type: VARCHAR
    ' Length: 255
    ' Precision: 0
    ' Scale: 0
    ' Nullable: False
    Public Property sVvextern1() As SqlString
        Get
            Return Me.m_sVvextern1
        End Get
        Set(ByVal Value As SqlString)
            ' Same null rule; no further validation happens before Insert.
            If (Value.IsNull) Then
                Throw New ArgumentOutOfRangeException("sVvextern1", "sVvextern1 can't be NULL")
            Else
                Me.m_sVvextern1 = Value
            End If
        End Set
    End Property
    ' Type: VARCHAR
    ' Length: 255
    ' Precision: 0
    ' Scale: 0
    ' Nullable: False
    Public Property sVvextern2() As SqlString
        Get
            Return Me.m_sVvextern2
        End Get
        Set(ByVal Value As SqlString)
            If (Value.IsNull) Then
                Throw New ArgumentOutOfRangeException("sVvextern2", "sVvextern2 can't be NULL")
            Else
                Me.m_sVvextern2 = Value
            End If
        End Set
    End Property
    ' Type: VARCHAR
    ' Length: 255
    ' Precision: 0
    ' Scale: 0
    ' Nullable: False
    Public Property sEx() As SqlString
        Get
            Return Me.m_sEx
        End Get
        Set(ByVal Value As SqlString)
            ' Same null rule as the other 255-character columns.
            If (Value.IsNull) Then
                Throw New ArgumentOutOfRangeException("sEx", "sEx can't be NULL")
            Else
                Me.m_sEx = Value
            End If
        End Set
    End Property
    ' Type: VARCHAR
    ' Length: 50
    ' Precision: 0
    ' Scale: 0
    ' Nullable: False
    Public Property sStandamdatum() As SqlString
        Get
            Return Me.m_sStandamdatum
        End Get
        Set(ByVal Value As SqlString)
            ' Text of up to 50 characters; it is not parsed as a date, and longer input is
            ' shortened by Insert.
            If (Value.IsNull) Then
                Throw New ArgumentOutOfRangeException("sStandamdatum", "sStandamdatum can't be NULL")
            Else
                Me.m_sStandamdatum = Value
            End If
        End Set
    End Property
    ' Type: VARCHAR
    ' Length: 255
    ' Precision: 0
    ' Scale: 0
    ' Nullable: False
    Public Property sDokumenttypnr() As SqlString
        Get
            Return Me.m_sDokumenttypnr
        End Get
        Set(ByVal Value As SqlString)
            If (Value.IsNull) Then
                Throw New ArgumentOutOfRangeException("sDokumenttypnr", "sDokumenttypnr can't be NULL")
            Else
                Me.m_sDokumenttypnr = Value
            End If
        End Set
    End Property
    ' Type: VARCHAR
    ' Length: 255
    ' Precision: 0
    ' Scale: 0
    ' Nullable: False
    Public Property sLoadid() As SqlString
        Get
            Return Me.m_sLoadid
        End Get
        Set(ByVal Value As SqlString)
            ' Only null is rejected; the value is passed through to @sloadid unchanged.
            If (Value.IsNull) Then
                Throw New ArgumentOutOfRangeException("sLoadid", "sLoadid can't be NULL")
            Else
                Me.m_sLoadid = Value
            End If
        End Set
    End Property
    ' Type: DATETIME
    ' Length: 8
    ' Precision: 23
    ' Scale: 3
    ' Nullable: False
    Public Property daInserttimestamp() As SqlDateTime
        Get
            Return Me.m_daInserttimestamp
        End Get
        Set(ByVal Value As SqlDateTime)
            ' Rejects SqlDateTime.Null. SqlDateTime enforces its own range when it is created, so
            ' a date outside that range fails before it reaches this setter.
            If (Value.IsNull) Then
                Throw New ArgumentOutOfRangeException("daInserttimestamp", "daInserttimestamp can't be NULL")
            Else
                Me.m_daInserttimestamp = Value
            End If
        End Set
    End Property
    ' Type: INT
    ' Length: 4
    ' Precision: 10
    ' Scale: 0
    ' Nullable: False
    Public Property iBl_status() As SqlInt32
        Get
            Return Me.m_iBl_status
        End Get
        Set(ByVal Value As SqlInt32)
            ' Any non-null integer is accepted; no range check on the status value is made here.
            If (Value.IsNull) Then
                Throw New ArgumentOutOfRangeException("iBl_status", "iBl_status can't be NULL")
            Else
                Me.m_iBl_status = Value
            End If
        End Set
    End Property
    ' Type: VARCHAR
    ' Length: 255
    ' Precision: 0
    ' Scale: 0
    ' Nullable: False
    Public Property sRes1() As SqlString
        Get
            Return Me.m_sRes1
        End Get
        Set(ByVal Value As SqlString)
            ' The three Res setters follow the same null rule and are sent as separate
            ' 255-character parameters.
            If (Value.IsNull) Then
                Throw New ArgumentOutOfRangeException("sRes1", "sRes1 can't be NULL")
            Else
                Me.m_sRes1 = Value
            End If
        End Set
    End Property
    ' Type: VARCHAR
    ' Length: 255
    ' Precision: 0
    ' Scale: 0
    ' Nullable: False
    Public Property sRes2() As SqlString
        Get
            Return Me.m_sRes2
        End Get
        Set(ByVal Value As SqlString)
            If (Value.IsNull) Then
                Throw New ArgumentOutOfRangeException("sRes2", "sRes2 can't be NULL")
            Else
                Me.m_sRes2 = Value
            End If
        End Set
    End Property
    ' Type: VARCHAR
    ' Length: 255
    ' Precision: 0
    ' Scale: 0
    ' Nullable: False
    Public Property sRes3() As SqlString
        Get
            Return Me.m_sRes3
        End Get
        Set(ByVal Value As SqlString)
            ' Null is rejected; an empty string passes.
            If (Value.IsNull) Then
                Throw New ArgumentOutOfRangeException("sRes3", "sRes3 can't be NULL")
            Else
                Me.m_sRes3 = Value
            End If
        End Set
    End Property
    ' Type: INT
    ' Length: 4
    ' Precision: 10
    ' Scale: 0
    ' Nullable: True
    Public Property iAuslieferungnr() As SqlInt32
        Get
            Return Me.m_iAuslieferungnr
        End Get
        Set(ByVal Value As SqlInt32)
            ' This is the one setter without a null check, matching the nullable column and the
            ' True nullability flag of @iauslieferungnr in Insert. Assigning SqlInt32.Null sends a
            ' database null.
            Me.m_iAuslieferungnr = Value
        End Set
    End Property
#End Region

End Class
End Namespace
