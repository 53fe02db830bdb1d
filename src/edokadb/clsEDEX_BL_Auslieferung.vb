' Maps one row of the EDEX_BL_Auslieferung table onto SqlTypes fields and moves it to and from the
' database through five stored procedures. Callers set the fields through the properties and then
' call Insert or Update. Insert writes the generated auslieferungnr back into the object, and
' Update, Delete and SelectOne find the row by that key alone. SelectOne copies the first returned
' row into the fields, so a load, change and Update round trip keeps columns the caller never
' touched. Every method shares the same connection and transaction handling and turns a nonzero
' @iErrorCode output into a wrapped exception.
Option Strict Off
Option Explicit On 

Imports System
Imports System.Data.SqlTypes
Imports System.Data
Imports System.Data.Sql
Imports System.Data.SqlClient

Namespace edokadb

''' <summary>
''' Inherits the connection fields and m_iErrorCode from clsDBInteractionBase and overrides its data
''' methods. One instance holds one row's values at a time, and values from an earlier SelectOne or
''' Insert stay in the fields until something overwrites them.
''' </summary>
Public Class clsEDEX_BL_Auslieferung
	Inherits clsDBInteractionBase

    'Local variables to hold property values
    Private m_bAushaendigung_blv As SqlBoolean
    ''' <summary>
    ''' Bit columns are held as SqlBoolean rather than Boolean, so a database NULL stays
    ''' SqlBoolean.Null through a SelectOne and Update round trip instead of turning into False.
    ''' </summary>
    Private m_bAushaendigung_kube As SqlBoolean
    Private m_bAushaendigungsart_persoenlich As SqlBoolean
    Private m_bGrundlage2 As SqlBoolean
    Private m_bGrundlage3 As SqlBoolean
    Private m_bGrundlage4 As SqlBoolean
    Private m_bBeilage_zur_Quittung1 As SqlBoolean
    Private m_bBeilage_zur_Quittung2 As SqlBoolean
    Private m_bBeilage_zur_Quittung3 As SqlBoolean
    Private m_bAushaendigungsart_post As SqlBoolean
    Private m_bAushaendigung_verschlossen As SqlBoolean
    Private m_bAushaendigung_nicht_verschlossen As SqlBoolean
    Private m_bGrundlage1 As SqlBoolean
    Private m_bAktiv As SqlBoolean
    ''' <summary>
    ''' Datetime columns are held as SqlDateTime, so a value read back from the table can be Null.
    ''' SqlDateTime only accepts dates from 1753 onward, so converting an earlier Date into one of
    ''' these fields throws.
    ''' </summary>
    Private m_daDokumentebis As SqlDateTime
    Private m_daMutiert_am As SqlDateTime
    Private m_daDokumenteab As SqlDateTime
    Private m_daErstellt_am As SqlDateTime
    Private m_daGrundlage1_Datum As SqlDateTime
    Private m_daGrundlage3_Datum As SqlDateTime
    Private m_daGrundlage4_Datum As SqlDateTime
    Private m_daGrundlage2_Datum As SqlDateTime
    ''' <summary>
    ''' Int columns are held as SqlInt32, so SqlInt32.Null is sent as a database NULL and a NULL
    ''' that is read back stays distinguishable from 0.
    ''' </summary>
    Private m_iNrpar00 As SqlInt32
    ''' <summary>
    ''' Key of the row. Insert fills it from the procedure's output parameter, and Update, Delete
    ''' and SelectOne send it as their only row selector.
    ''' </summary>
    Private m_iAuslieferungnr As SqlInt32
    Private m_iBlv As SqlInt32
    Private m_iMutierer As SqlInt32
    Private m_iStatus As SqlInt32
    Private m_iKube As SqlInt32
    ''' <summary>
    ''' String columns. Their widths are declared only on the parameters (255 for the description
    ''' and the enclosure text, 50 for the flag, 22 for the receipt document id, 1024 for the
    ''' remark), and nothing in this class checks lengths.
    ''' </summary>
    Private m_sBemerkung As SqlString
    Private m_sBeilage_zur_Quittung_text As SqlString
    Private m_sQuittungsflag As SqlString
    Private m_sDokumentid_quittung As SqlString
    Private m_sBezeichnung As SqlString

    ''' <summary>
    ''' A new instance sets none of its own fields, so each SqlTypes field starts at its structure
    ''' default, which is Null. An Insert on a fresh object therefore sends NULL for every column
    ''' the caller did not set.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub


    ''' <summary>
    ''' Inserts a(one) row into the table EDEX_BL_Auslieferung.
    ''' </summary>
    ''' <returns>The value True if everything went as planned. False indicates that no error was thrown but also no rows were changed.</returns>
    Public Overrides Function Insert() As Boolean

        ' Builds one stored-procedure command that sends every column except the key as input,
        ' receives the new key and an error code as outputs, and runs inside the caller's
        ' transaction when one is pending.
        Dim scmInsert As New SqlCommand

        ' CommandType.StoredProcedure makes SqlClient bind the parameters below by name, so their
        ' order in the collection does not have to match the procedure's declaration.
        scmInsert.CommandText = "dbo.[pr_edex_bl_EDEX_BL_Auslieferung_Insert]"
        scmInsert.CommandType = CommandType.StoredProcedure
        ' The connection comes from the base class and may still be closed at this point. Whether
        ' it is opened here depends on m_bMainConnectionIsCreatedLocal further down.
        scmInsert.Connection = m_scoMainConnection


        ' Parameter building is inside the Try as well, so a failure while creating parameters is
        ' also wrapped by the Catch below.
        Try


            'parameters 
            scmInsert.Parameters.Add(New SqlParameter("@sbezeichnung", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sBezeichnung))
            ' Each parameter uses the ten-argument SqlParameter constructor, in this order: name,
            ' type, size, direction, nullable, precision, scale, source column, row version and
            ' value. For a command run directly with ExecuteNonQuery, the name, type, size,
            ' direction and value are what reach the server. The empty source column and
            ' DataRowVersion.Proposed only matter to DataAdapter updates.
            scmInsert.Parameters.Add(New SqlParameter("@sdokumentid_quittung", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sDokumentid_quittung))
            scmInsert.Parameters.Add(New SqlParameter("@squittungsflag", SqlDbType.VarChar, 50, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sQuittungsflag))
            ' Int parameters are declared with size 4 and precision 10, which is the width of a
            ' SQL Server int.
            scmInsert.Parameters.Add(New SqlParameter("@inrpar00", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iNrpar00))
            scmInsert.Parameters.Add(New SqlParameter("@istatus", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iStatus))
            ' Datetime parameters use size 8, precision 23 and scale 3, which is the shape of SQL
            ' Server datetime with millisecond digits.
            scmInsert.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daErstellt_am))
            scmInsert.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daMutiert_am))
            scmInsert.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMutierer))
            ' Bit parameters have size 1. A SqlBoolean.Null value goes out as NULL, not as 0.
            scmInsert.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAktiv))
            ' The four Grundlage flags each travel with their own date. The code does not couple
            ' them, so a True flag with a Null date, or the reverse, is sent unchanged.
            scmInsert.Parameters.Add(New SqlParameter("@bGrundlage1", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bGrundlage1))
            scmInsert.Parameters.Add(New SqlParameter("@daGrundlage1_Datum", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daGrundlage1_Datum))
            scmInsert.Parameters.Add(New SqlParameter("@bGrundlage2", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bGrundlage2))
            scmInsert.Parameters.Add(New SqlParameter("@daGrundlage2_Datum", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daGrundlage2_Datum))
            scmInsert.Parameters.Add(New SqlParameter("@bGrundlage3", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bGrundlage3))
            scmInsert.Parameters.Add(New SqlParameter("@daGrundlage3_Datum", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daGrundlage3_Datum))
            scmInsert.Parameters.Add(New SqlParameter("@bGrundlage4", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bGrundlage4))
            scmInsert.Parameters.Add(New SqlParameter("@daGrundlage4_Datum", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daGrundlage4_Datum))
            ' Each Aushaendigung flag and its matching id (blv, kube) are separate parameters.
            ' Setting one does not set or clear the other.
            scmInsert.Parameters.Add(New SqlParameter("@bAushaendigung_blv", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAushaendigung_blv))
            scmInsert.Parameters.Add(New SqlParameter("@iblv", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iBlv))
            scmInsert.Parameters.Add(New SqlParameter("@bAushaendigung_kube", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAushaendigung_kube))
            scmInsert.Parameters.Add(New SqlParameter("@ikube", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iKube))
            ' The personal and post delivery bits are independent columns, and so are the closed
            ' and not-closed bits below. If both of a pair are True, both are passed through as
            ' True.
            scmInsert.Parameters.Add(New SqlParameter("@bAushaendigungsart_persoenlich", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAushaendigungsart_persoenlich))
            scmInsert.Parameters.Add(New SqlParameter("@baushaendigungsart_post", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAushaendigungsart_post))
            scmInsert.Parameters.Add(New SqlParameter("@bAushaendigung_verschlossen", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAushaendigung_verschlossen))
            scmInsert.Parameters.Add(New SqlParameter("@bAushaendigung_nicht_verschlossen", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAushaendigung_nicht_verschlossen))
            scmInsert.Parameters.Add(New SqlParameter("@bBeilage_zur_Quittung1", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bBeilage_zur_Quittung1))
            scmInsert.Parameters.Add(New SqlParameter("@bBeilage_zur_Quittung2", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bBeilage_zur_Quittung2))
            scmInsert.Parameters.Add(New SqlParameter("@bBeilage_zur_Quittung3", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bBeilage_zur_Quittung3))
            ' VarChar with size 255. The value is taken as it stands from
            ' m_sBeilage_zur_Quittung_text.
            scmInsert.Parameters.Add(New SqlParameter("@sBeilage_zur_Quittung_text", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sBeilage_zur_Quittung_text))
            ' The remark is the widest string column, declared as VarChar with size 1024.
            scmInsert.Parameters.Add(New SqlParameter("@sBemerkung", SqlDbType.VarChar, 1024, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sBemerkung))
            ' The two document dates are sent independently. Their order relative to each other is
            ' not checked here.
            scmInsert.Parameters.Add(New SqlParameter("@dadokumenteab", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daDokumenteab))
            scmInsert.Parameters.Add(New SqlParameter("@dadokumentebis", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daDokumentebis))


            ' Output parameter that the procedure fills with the key of the inserted row. It is
            ' read back after execution.
            scmInsert.Parameters.Add(New SqlParameter("@iauslieferungnr", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iAuslieferungnr))
            ' Every procedure in this class reports its outcome through @iErrorCode, and 0 means
            ' success.
            scmInsert.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            ' When the base class created the connection itself, this method opens it and closes
            ' it again in Finally.
            If (m_bMainConnectionIsCreatedLocal) Then
                m_scoMainConnection.Open()
            Else
                ' When a connection provider owns the connection, this method never opens it, so
                ' the provider must already have it open. The command joins the provider's
                ' transaction only when one is pending. Otherwise it runs on that connection
                ' without an explicit transaction.
                If (m_cpMainConnectionProvider.bIsTransactionPending) Then
                    scmInsert.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' The affected-row count returned by ExecuteNonQuery is discarded, so the result does
            ' not depend on how many rows changed.
            scmInsert.ExecuteNonQuery()

            ' Stores the new key before the error code is checked, so the object holds whatever
            ' key value came back even if the next check throws. After a successful Insert,
            ' Update, Delete and SelectOne act on the new row.
            m_iAuslieferungnr = New SqlInt32(CType(scmInsert.Parameters("@iauslieferungnr").Value, SqlInt32))
            ' The output value is cast to SqlInt32 and wrapped again before it replaces the shared
            ' m_iErrorCode.
            m_iErrorCode = New SqlInt32(CType(scmInsert.Parameters("@iErrorCode").Value, SqlInt32))

            ' Any nonzero code throws here. For example, a code of 5 produces "...reported the
            ' ErrorCode: 5". The Catch below catches that exception and wraps it, so the caller
            ' sees the generic Insert message with this text in InnerException.
            If (Not m_iErrorCode.Equals(New SqlInt32(0))) Then
                Throw New Exception("Stored Procedure 'pr_edex_bl_EDEX_BL_Auslieferung_Insert' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If

            ' This is the only Return, and every failure path throws, so a caller never receives
            ' False from this method.
            Return True

        Catch ex As Exception
            ' Wraps every exception, including SqlException and the error-code exception above,
            ' and keeps the original as InnerException for diagnosis.
            Throw New Exception("clsEDEX_BL_Auslieferung::Insert::Error occured.", ex)
        Finally
            ' Only a locally created connection is closed. A provider's connection stays open so
            ' that further commands can run in the same transaction.
            If (m_bMainConnectionIsCreatedLocal) Then
                m_scoMainConnection.Close()
            End If

            'Dispose command object  
            scmInsert.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Updates a(one) row into the table EDEX_BL_Auslieferung.
    ''' </summary>
    ''' <returns>The value True if everything went as planned. False indicates that no error was thrown but also no rows were changed.</returns>
    Public Overrides Function Update() As Boolean

        ' Sends the key plus every column, so the procedure receives a full row image. Any field
        ' still Null is sent as NULL, which is why the fields are normally loaded with SelectOne
        ' before changing some of them and calling Update.
        Dim scmUpdate As New SqlCommand

        ' Uses the same connection, transaction and error-code handling as Insert, but calls the
        ' update procedure.
        scmUpdate.CommandText = "dbo.[pr_edex_bl_EDEX_BL_Auslieferung_Update]"
        scmUpdate.CommandType = CommandType.StoredProcedure
        scmUpdate.Connection = m_scoMainConnection


        ' The key parameter is added first and is the only one built with the nullable argument
        ' set to False. All column parameters below match the ones Insert sends.
        Try

            'parameters 
            scmUpdate.Parameters.Add(New SqlParameter("@iauslieferungnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iAuslieferungnr))
            ' The column parameters use the same names, types and sizes as in Insert, so a change
            ' to a column width has to be made in both places.
            scmUpdate.Parameters.Add(New SqlParameter("@sbezeichnung", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sBezeichnung))
            scmUpdate.Parameters.Add(New SqlParameter("@sdokumentid_quittung", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sDokumentid_quittung))
            scmUpdate.Parameters.Add(New SqlParameter("@squittungsflag", SqlDbType.VarChar, 50, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sQuittungsflag))
            scmUpdate.Parameters.Add(New SqlParameter("@inrpar00", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iNrpar00))
            scmUpdate.Parameters.Add(New SqlParameter("@istatus", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iStatus))
            scmUpdate.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daErstellt_am))
            scmUpdate.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daMutiert_am))
            scmUpdate.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMutierer))
            scmUpdate.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAktiv))
            scmUpdate.Parameters.Add(New SqlParameter("@bGrundlage1", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bGrundlage1))
            scmUpdate.Parameters.Add(New SqlParameter("@daGrundlage1_Datum", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daGrundlage1_Datum))
            scmUpdate.Parameters.Add(New SqlParameter("@bGrundlage2", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bGrundlage2))
            scmUpdate.Parameters.Add(New SqlParameter("@daGrundlage2_Datum", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daGrundlage2_Datum))
            scmUpdate.Parameters.Add(New SqlParameter("@bGrundlage3", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bGrundlage3))
            scmUpdate.Parameters.Add(New SqlParameter("@daGrundlage3_Datum", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daGrundlage3_Datum))
            scmUpdate.Parameters.Add(New SqlParameter("@bGrundlage4", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bGrundlage4))
            scmUpdate.Parameters.Add(New SqlParameter("@daGrundlage4_Datum", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daGrundlage4_Datum))
            scmUpdate.Parameters.Add(New SqlParameter("@bAushaendigung_blv", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAushaendigung_blv))
            scmUpdate.Parameters.Add(New SqlParameter("@iblv", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iBlv))
            scmUpdate.Parameters.Add(New SqlParameter("@bAushaendigung_kube", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAushaendigung_kube))
            scmUpdate.Parameters.Add(New SqlParameter("@ikube", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iKube))
            scmUpdate.Parameters.Add(New SqlParameter("@bAushaendigungsart_persoenlich", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAushaendigungsart_persoenlich))
            scmUpdate.Parameters.Add(New SqlParameter("@baushaendigungsart_post", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAushaendigungsart_post))
            scmUpdate.Parameters.Add(New SqlParameter("@bAushaendigung_verschlossen", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAushaendigung_verschlossen))
            scmUpdate.Parameters.Add(New SqlParameter("@bAushaendigung_nicht_verschlossen", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAushaendigung_nicht_verschlossen))
            scmUpdate.Parameters.Add(New SqlParameter("@bBeilage_zur_Quittung1", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bBeilage_zur_Quittung1))
            scmUpdate.Parameters.Add(New SqlParameter("@bBeilage_zur_Quittung2", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bBeilage_zur_Quittung2))
            scmUpdate.Parameters.Add(New SqlParameter("@bBeilage_zur_Quittung3", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bBeilage_zur_Quittung3))
            scmUpdate.Parameters.Add(New SqlParameter("@sBeilage_zur_Quittung_text", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sBeilage_zur_Quittung_text))
            scmUpdate.Parameters.Add(New SqlParameter("@sBemerkung", SqlDbType.VarChar, 1024, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sBemerkung))
            scmUpdate.Parameters.Add(New SqlParameter("@dadokumenteab", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daDokumenteab))
            scmUpdate.Parameters.Add(New SqlParameter("@dadokumentebis", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daDokumentebis))


            ' Unlike Insert, Update has no key output. m_iAuslieferungnr is only read here, never
            ' changed.
            scmUpdate.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            ' The connection opening and transaction joining follow the same rule as in Insert.
            If (m_bMainConnectionIsCreatedLocal) Then
                m_scoMainConnection.Open()
            Else
                If (m_cpMainConnectionProvider.bIsTransactionPending) Then
                    scmUpdate.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' The affected-row count is discarded. A key that matches no row still returns True
            ' unless the procedure sets a nonzero error code.
            scmUpdate.ExecuteNonQuery()

            ' The error code is read back the same way as in Insert, and it replaces the shared
            ' m_iErrorCode.
            m_iErrorCode = New SqlInt32(CType(scmUpdate.Parameters("@iErrorCode").Value, SqlInt32))

            ' A nonzero code is thrown and then wrapped by the Catch below, with the procedure's
            ' code kept in the inner exception message.
            If (Not m_iErrorCode.Equals(New SqlInt32(0))) Then
                Throw New Exception("Stored Procedure 'pr_edex_bl_EDEX_BL_Auslieferung_Update' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If

            ' Reached only when the error code is 0.
            Return True

        Catch ex As Exception
            ' Wraps the exception with the Update context and keeps the original as
            ' InnerException.
            Throw New Exception("clsEDEX_BL_Auslieferung::Update::Error occured.", ex)
        Finally
            ' A provider-owned connection is left open here, just as in Insert.
            If (m_bMainConnectionIsCreatedLocal) Then
                m_scoMainConnection.Close()
            End If

            'Dispose command object 
            scmUpdate.Dispose()
        End Try

    End Function


    ''' <summary>
    ''' Deletes a(one) row from the table EDEX_BL_Auslieferung.
    ''' </summary>
    ''' <returns>The value True if everything went as planned. False indicates that no error was thrown but also no rows were changed.</returns>
    Public Overrides Function Delete() As Boolean

        ' Sends only the key, and leaves every field unchanged after the delete. The object still
        ' holds the deleted row's values, so calling Insert on it afterwards would write those
        ' values again under a new key.
        Dim scmDelete As New SqlCommand

        scmDelete.CommandText = "dbo.[pr_edex_bl_EDEX_BL_Auslieferung_Delete]"
        scmDelete.CommandType = CommandType.StoredProcedure
        ' The delete runs in the provider's pending transaction when there is one, so rolling back
        ' that transaction restores the row.
        scmDelete.Connection = m_scoMainConnection

        Try

            'parameters
            scmDelete.Parameters.Add(New SqlParameter("@iauslieferungnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iAuslieferungnr))
            ' The error code is the only output. There is no count of deleted rows.
            scmDelete.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            ' The connection handling is the same as in Insert and Update.
            If (m_bMainConnectionIsCreatedLocal) Then
                m_scoMainConnection.Open()
            Else
                If (m_cpMainConnectionProvider.bIsTransactionPending) Then
                    scmDelete.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' The affected-row count is discarded, so deleting a key that does not exist still
            ' returns True unless the procedure reports an error code.
            scmDelete.ExecuteNonQuery()

            m_iErrorCode = New SqlInt32(CType(scmDelete.Parameters("@iErrorCode").Value, SqlInt32))

            ' A nonzero code throws here, and the Catch below wraps it.
            If (Not m_iErrorCode.Equals(New SqlInt32(0))) Then
                Throw New Exception("Stored Procedure 'pr_edex_bl_EDEX_BL_Auslieferung_Delete' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If

            Return True

        Catch ex As Exception
            ' The original exception is kept as InnerException under the Delete context message.
            Throw New Exception("clsEDEX_BL_Auslieferung::Delete::Error occured.", ex)
        Finally
            ' A locally created connection is closed on both success and failure.
            If (m_bMainConnectionIsCreatedLocal) Then
                m_scoMainConnection.Close()
            End If

            'Dispose command object  
            scmDelete.Dispose()
        End Try

    End Function

#Region "Select Methods"

    ''' <summary>
    ''' Selects a(one) row from the table EDEX_BL_Auslieferung.
    ''' </summary>
    ''' <returns>A DataTable containing all the data from the select. Contains no rows if nothing was selected, contains one row if successful.</returns>
    Public Overrides Function SelectOne() As DataTable

        ' Loads the row with the current m_iAuslieferungnr into a DataTable and copies the first
        ' row into the fields. The filled table is also returned to the caller.
        Dim scmSelectOne As New SqlCommand
        Dim dtaMain As DataTable = New DataTable("EDEX_BL_Auslieferung")
        ' The adapter is built around the command before the command text and connection are set.
        ' It holds the same command object, so those later settings apply when Fill runs.
        Dim sdaMain As SqlDataAdapter = New SqlDataAdapter(scmSelectOne)

        ' Uses the same connection and transaction handling as the other methods, with
        ' SqlDataAdapter.Fill in place of ExecuteNonQuery.
        scmSelectOne.CommandText = "dbo.[pr_edex_bl_EDEX_BL_Auslieferung_SelectOne]"
        scmSelectOne.CommandType = CommandType.StoredProcedure
        scmSelectOne.Connection = m_scoMainConnection


        Try

            'parameters
            scmSelectOne.Parameters.Add(New SqlParameter("@iauslieferungnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iAuslieferungnr))

            ' The key parameter above is the only input, and this error code is the only output.
            scmSelectOne.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            ' Opening the connection here when it was created locally means Fill finds it already
            ' open and leaves it open, and the Finally block closes it.
            If (m_bMainConnectionIsCreatedLocal) Then
                m_scoMainConnection.Open()
            Else
                If (m_cpMainConnectionProvider.bIsTransactionPending) Then
                    scmSelectOne.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' Fill runs the procedure and closes its data reader before returning, and only then
            ' is the output parameter value available to read.
            sdaMain.Fill(dtaMain)

            ' The error code is read after Fill has finished, because SqlClient fills output
            ' parameters only once the result set has been consumed.
            m_iErrorCode = New SqlInt32(CType(scmSelectOne.Parameters("@iErrorCode").Value, SqlInt32))

            ' A nonzero code throws before any field is copied, so the fields keep their previous
            ' values when the procedure reports an error.
            If (Not m_iErrorCode.Equals(New SqlInt32(0))) Then
                Throw New Exception("Stored Procedure 'pr_edex_bl_EDEX_BL_Auslieferung_SelectOne' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If

            'if select return one row, save to local fields
            If (dtaMain.Rows.Count > 0) Then

                ' The key column is copied without a DBNull check, so that column must never be
                ' NULL in the result. The Integer is widened to SqlInt32 implicitly.
                m_iAuslieferungnr = CType(dtaMain.Rows(0).Item("auslieferungnr"), Integer)


                ' Each nullable column follows the same pattern. DBNull maps to the Null value of
                ' the field's SqlType, and anything else is cast to the CLR type and widened
                ' implicitly. For example, a NULL bezeichnung becomes SqlString.Null, and a later
                ' Update sends NULL back instead of an empty string.
                If dtaMain.Rows(0).Item("bezeichnung") Is DBNull.Value Then
                    m_sBezeichnung = SqlString.Null
                Else
                    m_sBezeichnung = CType(dtaMain.Rows(0).Item("bezeichnung"), String)
                End If


                If dtaMain.Rows(0).Item("dokumentid_quittung") Is DBNull.Value Then
                    m_sDokumentid_quittung = SqlString.Null
                Else
                    m_sDokumentid_quittung = CType(dtaMain.Rows(0).Item("dokumentid_quittung"), String)
                End If


                If dtaMain.Rows(0).Item("quittungsflag") Is DBNull.Value Then
                    m_sQuittungsflag = SqlString.Null
                Else
                    m_sQuittungsflag = CType(dtaMain.Rows(0).Item("quittungsflag"), String)
                End If


                If dtaMain.Rows(0).Item("nrpar00") Is DBNull.Value Then
                    m_iNrpar00 = SqlInt32.Null
                Else
                    m_iNrpar00 = CType(dtaMain.Rows(0).Item("nrpar00"), Integer)
                End If


                If dtaMain.Rows(0).Item("status") Is DBNull.Value Then
                    m_iStatus = SqlInt32.Null
                Else
                    m_iStatus = CType(dtaMain.Rows(0).Item("status"), Integer)
                End If


                ' Date columns are cast to Date and converted to SqlDateTime, so a stored datetime
                ' comes back with its time part intact.
                If dtaMain.Rows(0).Item("erstellt_am") Is DBNull.Value Then
                    m_daErstellt_am = SqlDateTime.Null
                Else
                    m_daErstellt_am = CType(dtaMain.Rows(0).Item("erstellt_am"), Date)
                End If


                If dtaMain.Rows(0).Item("mutiert_am") Is DBNull.Value Then
                    m_daMutiert_am = SqlDateTime.Null
                Else
                    m_daMutiert_am = CType(dtaMain.Rows(0).Item("mutiert_am"), Date)
                End If


                If dtaMain.Rows(0).Item("mutierer") Is DBNull.Value Then
                    m_iMutierer = SqlInt32.Null
                Else
                    m_iMutierer = CType(dtaMain.Rows(0).Item("mutierer"), Integer)
                End If


                ' A NULL aktiv column stays SqlBoolean.Null rather than False. The three states
                ' that the bit column can hold are kept as they are.
                If dtaMain.Rows(0).Item("aktiv") Is DBNull.Value Then
                    m_bAktiv = SqlBoolean.Null
                Else
                    m_bAktiv = CType(dtaMain.Rows(0).Item("aktiv"), Boolean)
                End If


                If dtaMain.Rows(0).Item("Grundlage1") Is DBNull.Value Then
                    m_bGrundlage1 = SqlBoolean.Null
                Else
                    m_bGrundlage1 = CType(dtaMain.Rows(0).Item("Grundlage1"), Boolean)
                End If


                If dtaMain.Rows(0).Item("Grundlage1_Datum") Is DBNull.Value Then
                    m_daGrundlage1_Datum = SqlDateTime.Null
                Else
                    m_daGrundlage1_Datum = CType(dtaMain.Rows(0).Item("Grundlage1_Datum"), Date)
                End If


                If dtaMain.Rows(0).Item("Grundlage2") Is DBNull.Value Then
                    m_bGrundlage2 = SqlBoolean.Null
                Else
                    m_bGrundlage2 = CType(dtaMain.Rows(0).Item("Grundlage2"), Boolean)
                End If


                If dtaMain.Rows(0).Item("Grundlage2_Datum") Is DBNull.Value Then
                    m_daGrundlage2_Datum = SqlDateTime.Null
                Else
                    m_daGrundlage2_Datum = CType(dtaMain.Rows(0).Item("Grundlage2_Datum"), Date)
                End If


                If dtaMain.Rows(0).Item("Grundlage3") Is DBNull.Value Then
                    m_bGrundlage3 = SqlBoolean.Null
                Else
                    m_bGrundlage3 = CType(dtaMain.Rows(0).Item("Grundlage3"), Boolean)
                End If


                If dtaMain.Rows(0).Item("Grundlage3_Datum") Is DBNull.Value Then
                    m_daGrundlage3_Datum = SqlDateTime.Null
                Else
                    m_daGrundlage3_Datum = CType(dtaMain.Rows(0).Item("Grundlage3_Datum"), Date)
                End If


                If dtaMain.Rows(0).Item("Grundlage4") Is DBNull.Value Then
                    m_bGrundlage4 = SqlBoolean.Null
                Else
                    m_bGrundlage4 = CType(dtaMain.Rows(0).Item("Grundlage4"), Boolean)
                End If


                If dtaMain.Rows(0).Item("Grundlage4_Datum") Is DBNull.Value Then
                    m_daGrundlage4_Datum = SqlDateTime.Null
                Else
                    m_daGrundlage4_Datum = CType(dtaMain.Rows(0).Item("Grundlage4_Datum"), Date)
                End If


                ' Every flag column in the row is copied, even when its matching id column below
                ' is NULL.
                If dtaMain.Rows(0).Item("Aushaendigung_blv") Is DBNull.Value Then
                    m_bAushaendigung_blv = SqlBoolean.Null
                Else
                    m_bAushaendigung_blv = CType(dtaMain.Rows(0).Item("Aushaendigung_blv"), Boolean)
                End If


                If dtaMain.Rows(0).Item("blv") Is DBNull.Value Then
                    m_iBlv = SqlInt32.Null
                Else
                    m_iBlv = CType(dtaMain.Rows(0).Item("blv"), Integer)
                End If


                If dtaMain.Rows(0).Item("Aushaendigung_kube") Is DBNull.Value Then
                    m_bAushaendigung_kube = SqlBoolean.Null
                Else
                    m_bAushaendigung_kube = CType(dtaMain.Rows(0).Item("Aushaendigung_kube"), Boolean)
                End If


                If dtaMain.Rows(0).Item("kube") Is DBNull.Value Then
                    m_iKube = SqlInt32.Null
                Else
                    m_iKube = CType(dtaMain.Rows(0).Item("kube"), Integer)
                End If


                If dtaMain.Rows(0).Item("Aushaendigungsart_persoenlich") Is DBNull.Value Then
                    m_bAushaendigungsart_persoenlich = SqlBoolean.Null
                Else
                    m_bAushaendigungsart_persoenlich = CType(dtaMain.Rows(0).Item("Aushaendigungsart_persoenlich"), Boolean)
                End If


                ' This lookup uses the lower-case column name. DataTable column lookup falls back
                ' to a case-insensitive match when there is no exact match, so the name still
                ' resolves if the result set spells it differently.
                If dtaMain.Rows(0).Item("aushaendigungsart_post") Is DBNull.Value Then
                    m_bAushaendigungsart_post = SqlBoolean.Null
                Else
                    m_bAushaendigungsart_post = CType(dtaMain.Rows(0).Item("aushaendigungsart_post"), Boolean)
                End If


                If dtaMain.Rows(0).Item("Aushaendigung_verschlossen") Is DBNull.Value Then
                    m_bAushaendigung_verschlossen = SqlBoolean.Null
                Else
                    m_bAushaendigung_verschlossen = CType(dtaMain.Rows(0).Item("Aushaendigung_verschlossen"), Boolean)
                End If


                If dtaMain.Rows(0).Item("Aushaendigung_nicht_verschlossen") Is DBNull.Value Then
                    m_bAushaendigung_nicht_verschlossen = SqlBoolean.Null
                Else
                    m_bAushaendigung_nicht_verschlossen = CType(dtaMain.Rows(0).Item("Aushaendigung_nicht_verschlossen"), Boolean)
                End If


                If dtaMain.Rows(0).Item("Beilage_zur_Quittung1") Is DBNull.Value Then
                    m_bBeilage_zur_Quittung1 = SqlBoolean.Null
                Else
                    m_bBeilage_zur_Quittung1 = CType(dtaMain.Rows(0).Item("Beilage_zur_Quittung1"), Boolean)
                End If


                If dtaMain.Rows(0).Item("Beilage_zur_Quittung2") Is DBNull.Value Then
                    m_bBeilage_zur_Quittung2 = SqlBoolean.Null
                Else
                    m_bBeilage_zur_Quittung2 = CType(dtaMain.Rows(0).Item("Beilage_zur_Quittung2"), Boolean)
                End If


                If dtaMain.Rows(0).Item("Beilage_zur_Quittung3") Is DBNull.Value Then
                    m_bBeilage_zur_Quittung3 = SqlBoolean.Null
                Else
                    m_bBeilage_zur_Quittung3 = CType(dtaMain.Rows(0).Item("Beilage_zur_Quittung3"), Boolean)
                End If


                If dtaMain.Rows(0).Item("Beilage_zur_Quittung_text") Is DBNull.Value Then
                    m_sBeilage_zur_Quittung_text = SqlString.Null
                Else
                    m_sBeilage_zur_Quittung_text = CType(dtaMain.Rows(0).Item("Beilage_zur_Quittung_text"), String)
                End If


                ' The remark can be up to 1024 characters. The text is copied as it is, with no
                ' trimming.
                If dtaMain.Rows(0).Item("Bemerkung") Is DBNull.Value Then
                    m_sBemerkung = SqlString.Null
                Else
                    m_sBemerkung = CType(dtaMain.Rows(0).Item("Bemerkung"), String)
                End If

                ' Both document dates are copied with the same DBNull handling. No relation
                ' between them is checked.
                If dtaMain.Rows(0).Item("dokumenteab") Is DBNull.Value Then
                    m_daDokumenteab = SqlDateTime.Null
                Else
                    m_daDokumenteab = CType(dtaMain.Rows(0).Item("dokumenteab"), Date)
                End If

                ' This is the last column copied. The fields now hold a complete image of the
                ' selected row.
                If dtaMain.Rows(0).Item("dokumentebis") Is DBNull.Value Then
                    m_daDokumentebis = SqlDateTime.Null
                Else
                    m_daDokumentebis = CType(dtaMain.Rows(0).Item("dokumentebis"), Date)
                End If


            End If

            ' When the procedure returns no rows, the table comes back empty and every field keeps
            ' the value it had before the call.
            Return dtaMain

        Catch ex As Exception
            ' Wraps the exception with the SelectOne context and keeps the original as
            ' InnerException.
            Throw New Exception("clsEDEX_BL_Auslieferung::SelectOne::Error occured.", ex)
        Finally
            ' A locally created connection is closed even when the row copy fails partway. In that
            ' case the fields may hold a mix of old and new values.
            If (m_bMainConnectionIsCreatedLocal) Then
                m_scoMainConnection.Close()
            End If

            'Dispose command object and Adapter 
            scmSelectOne.Dispose()
            ' The adapter is disposed together with the command. The returned DataTable does not
            ' depend on either of them.
            sdaMain.Dispose()
        End Try

    End Function
    ''' <summary>
    ''' Selects all rows from the table EDEX_BL_Auslieferung.
    ''' </summary>
    ''' <returns>A DataTable containing all the data from the select. Contains rows if something was selected, else contains no rows if nothing was selected.</returns>
    Public Overrides Function SelectAll() As DataTable

        ' Returns every row the select-all procedure yields. Only m_iErrorCode is changed on this
        ' object, and no row fields are touched.
        Dim scmSelectAll As New SqlCommand
        Dim dtaMain As DataTable = New DataTable("EDEX_BL_Auslieferung")
        Dim sdaMain As SqlDataAdapter = New SqlDataAdapter(scmSelectAll)

        scmSelectAll.CommandText = "dbo.[pr_edex_bl_EDEX_BL_Auslieferung_SelectAll]"
        scmSelectAll.CommandType = CommandType.StoredProcedure
        scmSelectAll.Connection = m_scoMainConnection

        Try

            ' The error code is the only parameter, and there are no filter inputs.
            scmSelectAll.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            ' Follows the same rule as the other methods: open the connection locally or join the
            ' provider's pending transaction.
            If (m_bMainConnectionIsCreatedLocal) Then
                m_scoMainConnection.Open()
            Else
                If (m_cpMainConnectionProvider.bIsTransactionPending) Then
                    scmSelectAll.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' Fill adds one DataRow per result row. An empty result gives a table with no rows,
            ' which is still returned normally.
            sdaMain.Fill(dtaMain)

            ' The output parameter is read only after Fill has consumed the result set.
            m_iErrorCode = New SqlInt32(CType(scmSelectAll.Parameters("@iErrorCode").Value, SqlInt32))

            ' A nonzero code throws here, so the filled table is not returned in that case.
            If (Not m_iErrorCode.Equals(New SqlInt32(0))) Then
                Throw New Exception("Stored Procedure 'pr_edex_bl_EDEX_BL_Auslieferung_SelectAll' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If


            ' The caller receives the table itself. This instance keeps no reference to it.
            Return dtaMain

        Catch ex As Exception
            ' Wraps the exception with the SelectAll context and keeps the original as
            ' InnerException.
            Throw New Exception("clsEDEX_BL_Auslieferung::SelectAll::Error occured.", ex)
        Finally
            If (m_bMainConnectionIsCreatedLocal) Then
                m_scoMainConnection.Close()
            End If

            'Dispose command object and Adapter 
            scmSelectAll.Dispose()
            ' The adapter and command are both disposed on every path through the method.
            sdaMain.Dispose()
        End Try

    End Function

#End Region

#Region "Properties"

    ''' <summary>
    ''' Exposes the key that Update, Delete and SelectOne send to the database.
    ''' </summary>
    Public Property iAuslieferungnr() As SqlInt32
        Get
            ' Assigning to the property name returns the value in the same way as a Return
            ' statement.
            iAuslieferungnr = m_iAuslieferungnr
        End Get
        Set(ByVal Value As SqlInt32)

            ' Only this setter rejects Null. Setting SqlInt32.Null throws
            ' ArgumentOutOfRangeException naming iAuslieferungnr. A fresh object still starts with
            ' a Null key, because the field's default does not pass through this setter.
            If (Value.IsNull) Then
                Throw New ArgumentOutOfRangeException("iAuslieferungnr", "iAuslieferungnr can't be NULL")
            End If

            m_iAuslieferungnr = Value
        End Set
    End Property

    ''' <summary>
    ''' Like every setter except the key's, this one stores any value including Null and checks no
    ''' length. For example, a 300-character value is accepted here and only meets the 255 limit on
    ''' the parameter.
    ''' </summary>
    Public Property sBezeichnung() As SqlString
        Get
            sBezeichnung = m_sBezeichnung
        End Get
        Set(ByVal Value As SqlString)

            m_sBezeichnung = Value
        End Set
    End Property

    ''' <summary>
    ''' The value is stored as it is given. The parameter that carries it is declared as VarChar
    ''' with size 22.
    ''' </summary>
    Public Property sDokumentid_quittung() As SqlString
        Get
            sDokumentid_quittung = m_sDokumentid_quittung
        End Get
        Set(ByVal Value As SqlString)

            m_sDokumentid_quittung = Value
        End Set
    End Property

    ''' <summary>
    ''' The flag text is kept as a string, and the value is not checked against any set of allowed
    ''' values.
    ''' </summary>
    Public Property sQuittungsflag() As SqlString
        Get
            sQuittungsflag = m_sQuittungsflag
        End Get
        Set(ByVal Value As SqlString)

            m_sQuittungsflag = Value
        End Set
    End Property

    Public Property iNrpar00() As SqlInt32
        Get
            iNrpar00 = m_iNrpar00
        End Get
        Set(ByVal Value As SqlInt32)

            m_iNrpar00 = Value
        End Set
    End Property

    ''' <summary>
    ''' The status is stored as a plain int, and its range is not checked here.
    ''' </summary>
    Public Property iStatus() As SqlInt32
        Get
            iStatus = m_iStatus
        End Get
        Set(ByVal Value As SqlInt32)

            m_iStatus = Value
        End Set
    End Property

    ''' <summary>
    ''' The creation and change timestamps come only from the caller or from SelectOne, because
    ''' nothing in this class sets them itself.
    ''' </summary>
    Public Property daErstellt_am() As SqlDateTime
        Get
            daErstellt_am = m_daErstellt_am
        End Get
        Set(ByVal Value As SqlDateTime)

            m_daErstellt_am = Value
        End Set
    End Property

    Public Property daMutiert_am() As SqlDateTime
        Get
            daMutiert_am = m_daMutiert_am
        End Get
        Set(ByVal Value As SqlDateTime)

            m_daMutiert_am = Value
        End Set
    End Property

    ''' <summary>
    ''' The modifying user id is taken exactly as the caller supplies it.
    ''' </summary>
    Public Property iMutierer() As SqlInt32
        Get
            iMutierer = m_iMutierer
        End Get
        Set(ByVal Value As SqlInt32)

            m_iMutierer = Value
        End Set
    End Property

    ''' <summary>
    ''' Null, True and False are all accepted and passed through to the parameter.
    ''' </summary>
    Public Property bAktiv() As SqlBoolean
        Get
            bAktiv = m_bAktiv
        End Get
        Set(ByVal Value As SqlBoolean)

            m_bAktiv = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting this flag does not touch daGrundlage1_Datum. The two are stored independently.
    ''' </summary>
    Public Property bGrundlage1() As SqlBoolean
        Get
            bGrundlage1 = m_bGrundlage1
        End Get
        Set(ByVal Value As SqlBoolean)

            m_bGrundlage1 = Value
        End Set
    End Property

    ''' <summary>
    ''' The setter accepts a Null date even when bGrundlage1 is True.
    ''' </summary>
    Public Property daGrundlage1_Datum() As SqlDateTime
        Get
            daGrundlage1_Datum = m_daGrundlage1_Datum
        End Get
        Set(ByVal Value As SqlDateTime)

            m_daGrundlage1_Datum = Value
        End Set
    End Property

    Public Property bGrundlage2() As SqlBoolean
        Get
            bGrundlage2 = m_bGrundlage2
        End Get
        Set(ByVal Value As SqlBoolean)

            m_bGrundlage2 = Value
        End Set
    End Property

    Public Property daGrundlage2_Datum() As SqlDateTime
        Get
            daGrundlage2_Datum = m_daGrundlage2_Datum
        End Get
        Set(ByVal Value As SqlDateTime)

            m_daGrundlage2_Datum = Value
        End Set
    End Property

    Public Property bGrundlage3() As SqlBoolean
        Get
            bGrundlage3 = m_bGrundlage3
        End Get
        Set(ByVal Value As SqlBoolean)

            m_bGrundlage3 = Value
        End Set
    End Property

    Public Property daGrundlage3_Datum() As SqlDateTime
        Get
            daGrundlage3_Datum = m_daGrundlage3_Datum
        End Get
        Set(ByVal Value As SqlDateTime)

            m_daGrundlage3_Datum = Value
        End Set
    End Property

    Public Property bGrundlage4() As SqlBoolean
        Get
            bGrundlage4 = m_bGrundlage4
        End Get
        Set(ByVal Value As SqlBoolean)

            m_bGrundlage4 = Value
        End Set
    End Property

    Public Property daGrundlage4_Datum() As SqlDateTime
        Get
            daGrundlage4_Datum = m_daGrundlage4_Datum
        End Get
        Set(ByVal Value As SqlDateTime)

            m_daGrundlage4_Datum = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting this flag does not change iBlv.
    ''' </summary>
    Public Property bAushaendigung_blv() As SqlBoolean
        Get
            bAushaendigung_blv = m_bAushaendigung_blv
        End Get
        Set(ByVal Value As SqlBoolean)

            m_bAushaendigung_blv = Value
        End Set
    End Property

    Public Property iBlv() As SqlInt32
        Get
            iBlv = m_iBlv
        End Get
        Set(ByVal Value As SqlInt32)

            m_iBlv = Value
        End Set
    End Property

    Public Property bAushaendigung_kube() As SqlBoolean
        Get
            bAushaendigung_kube = m_bAushaendigung_kube
        End Get
        Set(ByVal Value As SqlBoolean)

            m_bAushaendigung_kube = Value
        End Set
    End Property

    ''' <summary>
    ''' The id is stored independently of bAushaendigung_kube.
    ''' </summary>
    Public Property iKube() As SqlInt32
        Get
            iKube = m_iKube
        End Get
        Set(ByVal Value As SqlInt32)

            m_iKube = Value
        End Set
    End Property

    ''' <summary>
    ''' This setter does not clear bAushaendigungsart_post when it is set.
    ''' </summary>
    Public Property bAushaendigungsart_persoenlich() As SqlBoolean
        Get
            bAushaendigungsart_persoenlich = m_bAushaendigungsart_persoenlich
        End Get
        Set(ByVal Value As SqlBoolean)

            m_bAushaendigungsart_persoenlich = Value
        End Set
    End Property

    Public Property bAushaendigungsart_post() As SqlBoolean
        Get
            bAushaendigungsart_post = m_bAushaendigungsart_post
        End Get
        Set(ByVal Value As SqlBoolean)

            m_bAushaendigungsart_post = Value
        End Set
    End Property

    Public Property bAushaendigung_verschlossen() As SqlBoolean
        Get
            bAushaendigung_verschlossen = m_bAushaendigung_verschlossen
        End Get
        Set(ByVal Value As SqlBoolean)

            m_bAushaendigung_verschlossen = Value
        End Set
    End Property

    ''' <summary>
    ''' This setter does not clear bAushaendigung_verschlossen when it is set.
    ''' </summary>
    Public Property bAushaendigung_nicht_verschlossen() As SqlBoolean
        Get
            bAushaendigung_nicht_verschlossen = m_bAushaendigung_nicht_verschlossen
        End Get
        Set(ByVal Value As SqlBoolean)

            m_bAushaendigung_nicht_verschlossen = Value
        End Set
    End Property

    Public Property bBeilage_zur_Quittung1() As SqlBoolean
        Get
            bBeilage_zur_Quittung1 = m_bBeilage_zur_Quittung1
        End Get
        Set(ByVal Value As SqlBoolean)

            m_bBeilage_zur_Quittung1 = Value
        End Set
    End Property

    Public Property bBeilage_zur_Quittung2() As SqlBoolean
        Get
            bBeilage_zur_Quittung2 = m_bBeilage_zur_Quittung2
        End Get
        Set(ByVal Value As SqlBoolean)

            m_bBeilage_zur_Quittung2 = Value
        End Set
    End Property

    Public Property bBeilage_zur_Quittung3() As SqlBoolean
        Get
            bBeilage_zur_Quittung3 = m_bBeilage_zur_Quittung3
        End Get
        Set(ByVal Value As SqlBoolean)

            m_bBeilage_zur_Quittung3 = Value
        End Set
    End Property

    ''' <summary>
    ''' The text is stored independently of the three Beilage_zur_Quittung flags.
    ''' </summary>
    Public Property sBeilage_zur_Quittung_text() As SqlString
        Get
            sBeilage_zur_Quittung_text = m_sBeilage_zur_Quittung_text
        End Get
        Set(ByVal Value As SqlString)

            m_sBeilage_zur_Quittung_text = Value
        End Set
    End Property

    ''' <summary>
    ''' Any length is accepted here, while the parameter that carries the value is declared with
    ''' size 1024.
    ''' </summary>
    Public Property sBemerkung() As SqlString
        Get
            sBemerkung = m_sBemerkung
        End Get
        Set(ByVal Value As SqlString)

            m_sBemerkung = Value
        End Set
    End Property

    Public Property daDokumenteab() As SqlDateTime
        Get
            ' Uses Return instead of assigning to the property name, which has the same effect as
            ' the other getters.
            Return m_daDokumenteab
        End Get
        Set(ByVal Value As SqlDateTime)

            m_daDokumenteab = Value
        End Set
    End Property

    ''' <summary>
    ''' Any value is accepted, including one earlier than daDokumenteab.
    ''' </summary>
    Public Property daDokumentebis() As SqlDateTime
        Get
            Return m_daDokumentebis
        End Get
        Set(ByVal Value As SqlDateTime)

            m_daDokumentebis = Value
        End Set
    End Property

#End Region

End Class

End Namespace
