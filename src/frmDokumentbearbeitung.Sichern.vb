' Saves the document editing form's data to SQL Server through stored procedures and reads back
' the current status, COLD index data and field values. Each save method walks one DataTable and
' sends one command per row, opening `conn.scoDBConnection` before the row and closing it in
' `Finally`. The read methods leave opening and closing to `SqlDataAdapter.Fill`. Field values in
' `DataSet1.Tables(0)` are split by `cold_indexfeld`: null or 0 goes to
' `SP_Dokument_Information_Wert`, a positive number to the COLD index update. Errors are rethrown
' wrapped with the procedure name; some save methods first show a message box.
Option Explicit On

Imports System.Data.SqlClient
Imports EDOKALib.Common.Shared


Imports ElneVex.EDOKALib.Common
Imports C1.Win.C1Input
Imports EDOKALib.Common.Variables
Imports ALLGEMEIN.UI
Imports ElneVex.[Shared].HelperClasses.ucCombo
Imports ElneVex.[Shared].HelperClasses.ucCombo.ucComboHelper
Imports ElneVex.[Shared]
Imports ElneVex.[Shared].HelperClasses



Partial Public Class frmDokumentbearbeitung
    Inherits System.Windows.Forms.Form

#Region "Variablen"
    Private WithEvents mcbstatus As MultiComboBox

    ''' <summary>
    ''' Holds the label number as text. `Update_Bclabel` does nothing when it is empty and otherwise
    ''' converts it with `CInt`, so it must be numeric text within `Int32` range.
    ''' </summary>
    Public Property BarcodeID() As String
    ''' <summary>
    ''' Read only by `Update_Bclabel`, where it combines with `typ` 2 to clear the label's document
    ''' link instead of setting it.
    ''' </summary>
    Public Property CreateDocument() As Boolean


    Private Function get_current_Status(ByVal dokumentid As String) As Long
        Dim l_errorcode As Long
        Dim SQLCommand_Toexecute As New SqlClient.SqlCommand
        SQLCommand_Toexecute.CommandText = "dbo.SP_Dokumentbearbeitung_current_status"
        SQLCommand_Toexecute.CommandType = CommandType.StoredProcedure
        Dim DataTable_ToFill As New DataTable
        Dim SQLDataAdapter_ToFill As New SqlClient.SqlDataAdapter(SQLCommand_Toexecute)
        SQLCommand_Toexecute.Connection = conn.scoDBConnection
        Try
            SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@statustext", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, mcbstatus.Text))
            SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumentid))
            ' For an `Output` parameter, the value 0 given here is not sent to the server; only
            ' the value the procedure assigns is read back after execution.
            SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@currentstatus", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))
            ' `Fill` opens the connection if it is closed and closes it again. It finishes reading
            ' all results before returning, which is what makes the output parameter value
            ' available on the next line.
            SQLDataAdapter_ToFill.Fill(DataTable_ToFill)
            ' If the procedure leaves `@currentstatus` as NULL, `CLng` on `DBNull` throws, and the
            ' caller receives the wrapped exception below instead of a status.
            l_errorcode = CLng(SQLCommand_Toexecute.Parameters("@currentstatus").Value)
            Return l_errorcode
        Catch ex As Exception
            ' The message keeps the inner message and the exception as `InnerException`, with the
            ' procedure name as the middle part, so the caller can see which call failed.
            Throw New Exception("Dokumenterstellung::Generic_Select::" & SQLCommand_Toexecute.CommandText & "::Error occured." & ex.Message, ex)
        Finally
            SQLCommand_Toexecute.Dispose()
            SQLDataAdapter_ToFill.Dispose()
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Points the label whose number is in `BarcodeID` at the current document, or clears that
    ''' link. It loads the label record, changes the document id, editor number and change time, and
    ''' writes it back through `clsBarcodeetikette`.
    ''' </summary>
    Private Sub Update_Bclabel(ByVal typ As Integer)

        If BarcodeID = "" Then Exit Sub
        Dim bc As New edokadb.clsBarcodeetikette
        bc.cpMainConnectionProvider = conn
        ' A non-numeric `BarcodeID` makes `CInt` throw here. There is no `Try` in this method, so
        ' the error goes straight to the caller before anything is written.
        bc.iBarcodenr = New SqlTypes.SqlInt32(CInt(BarcodeID))

        bc.SelectOne()
        conn.OpenConnection()
        ' Example: `typ` 2 with `CreateDocument` True stores an empty document id. `typ` 2 with
        ' `CreateDocument` False, or any other `typ`, stores the form's `DokumentID`.
        If typ = 2 And CreateDocument = True Then
            bc.sDokumentid = ""
        Else
            bc.sDokumentid = DokumentID
        End If

        ' The editor number and timestamp are set on every call, including the case that clears
        ' the document id.
        bc.iMutierer = New SqlTypes.SqlInt32(CInt(MitarbeiterNr))
        bc.daMutiert_am = Now
        bc.Update()
        conn.CloseConnection(True)
    End Sub

    ''' <summary>
    ''' Writes COLD index values for the document given by the `dokumentid` argument, not the form's
    ''' `DokumentID`. Only rows of `DataSet1.Tables(0)` with a positive `cold_indexfeld` are sent;
    ''' the other rows are left to `Dokumentwerte_Sichern`.
    ''' </summary>
    Public Sub Cold_Index_Bearbeiten(ByVal indextyp As Integer, ByVal dokumentid As String)

        ' The COLD index query runs first. If it throws, the loop is never reached and no index
        ' value is written.
        Dim dt As DataTable = COLD_Index_Sichern(indextyp, dokumentid)
        Dim Dokumentwerte As DataTable = DataSet1.Tables(0)
        For Me.i = 0 To Dokumentwerte.Rows.Count - 1
            ' Rows whose `cold_indexfeld` is `DBNull` are skipped by the empty `Then` branch.
            ' Comparing `DBNull` with 0 below would fail.
            If Dokumentwerte.Rows(i).Item("cold_indexfeld") Is System.DBNull.Value Then
            Else
                ' Late-bound comparison on the cell's `Object` value. A 0 here marks an ordinary
                ' field, which this method leaves alone.
                If Dokumentwerte.Rows(i).Item("cold_indexfeld") > 0 Then
                    Dim SQLCommand_Toexecute As New SqlClient.SqlCommand
                    SQLCommand_Toexecute.CommandText = "dbo.SP_Dokument_Cold_Index_Update"
                    SQLCommand_Toexecute.CommandType = CommandType.StoredProcedure
                    SQLCommand_Toexecute.Connection = conn.scoDBConnection
                    ' The connection is opened once per matching row, so it must be closed when
                    ' this method starts. The `Finally` below closes it again after each row.
                    SQLCommand_Toexecute.Connection.Open()
                    Try
                        SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumentid))
                        SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@coldfeldnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Dokumentwerte.Rows(i).Item("cold_indexfeld")))
                        ' `feldwert` is sent as `VarChar(255)` here, while `Dokumentwerte_Sichern`
                        ' sends the same column with size 8000.
                        SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@value", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Dokumentwerte.Rows(i).Item("feldwert")))
                        SQLCommand_Toexecute.ExecuteNonQuery()
                    Catch ex As Exception
                        Throw New Exception("Dokument_Cold_Index_Update::" & SQLCommand_Toexecute.CommandText & "::Error occured." & ex.Message, ex)
                    Finally
                        ' Runs even when `ExecuteNonQuery` throws, so the shared connection is
                        ' closed before the wrapped exception reaches the caller.
                        SQLCommand_Toexecute.Connection.Close()
                        SQLCommand_Toexecute.Dispose()
                    End Try
                End If
            End If
        Next
        dt.Dispose()
        Dokumentwerte.Dispose()
    End Sub
    ''' <summary>
    ''' Returns the rows of `SP_Dokument_Cold_Index` for one document and index type. The caller
    ''' owns the returned table; disposing the command and adapter in `Finally` does not affect the
    ''' rows already filled.
    ''' </summary>
    Public Function COLD_Index_Sichern(ByVal indextyp As Integer, ByVal dokumentid As String) As DataTable

        Dim SQLCommand_Toexecute As New SqlClient.SqlCommand
        SQLCommand_Toexecute.CommandText = "dbo.SP_Dokument_Cold_Index"
        SQLCommand_Toexecute.CommandType = CommandType.StoredProcedure
        Dim DataTable_ToFill As New DataTable
        Dim SQLDataAdapter_ToFill As New SqlClient.SqlDataAdapter(SQLCommand_Toexecute)
        SQLCommand_Toexecute.Connection = conn.scoDBConnection
        Try
            SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumentid))
            SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@indextyp", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, indextyp))
            SQLDataAdapter_ToFill.Fill(DataTable_ToFill)
            ' The `Finally` block still runs after this `Return`, so command and adapter are
            ' disposed before the caller receives the table.
            Return DataTable_ToFill
        Catch ex As Exception
            Throw New Exception("Dokumenterstellung::Generic_Select::" & SQLCommand_Toexecute.CommandText & "::Error occured." & ex.Message, ex)
        Finally

            SQLCommand_Toexecute.Dispose()
            SQLDataAdapter_ToFill.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Saves the ordinary field values of `DataSet1.Tables(0)` for the form's `DokumentID`. A row
    ''' counts as ordinary when its `cold_indexfeld` is null or 0; positive values are skipped here
    ''' and written by `Cold_Index_Bearbeiten`.
    ''' </summary>
    Public Sub Dokumentwerte_Sichern()
        Dim Dokumentwerte As DataTable
        ' This local shadows the function `Dokumentwerte` declared in this class, so inside this
        ' method the name always means the table.
        Dokumentwerte = DataSet1.Tables(0)

        For Me.i = 0 To Dokumentwerte.Rows.Count - 1

            If Dokumentwerte.Rows(i).Item("cold_indexfeld") Is System.DBNull.Value Then
                ' Writes 0 back into the shared table, not just into a local copy. After this
                ' method has run, `Cold_Index_Bearbeiten` finds 0 instead of `DBNull` for these
                ' rows and still skips them through its `> 0` test.
                Dokumentwerte.Rows(i).Item("cold_indexfeld") = 0
            End If

            ' Example: `cold_indexfeld` values NULL, 0 and 3 give calls for the first two rows
            ' only. The third row waits for the COLD update.
            If Dokumentwerte.Rows(i).Item("cold_indexfeld") = 0 Then

                Dim SQLCommand_Toexecute As New SqlClient.SqlCommand
                SQLCommand_Toexecute.CommandText = "dbo.SP_Dokument_Information_Wert"
                SQLCommand_Toexecute.CommandType = CommandType.StoredProcedure
                SQLCommand_Toexecute.Connection = conn.scoDBConnection
                SQLCommand_Toexecute.Connection.Open()
                Try

                    ' Uses the form's `DokumentID`, unlike `Cold_Index_Bearbeiten`, which takes
                    ' the id as an argument.
                    SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentID))
                    SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@vorlagenfeldnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Dokumentwerte.Rows(i).Item("vorlagenfeldnr")))
                    ' `feldwert` may be up to 8000 characters here, the `VarChar` maximum, as
                    ' opposed to 255 for COLD index values.
                    SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@value", SqlDbType.VarChar, 8000, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Dokumentwerte.Rows(i).Item("feldwert")))
                    SQLCommand_Toexecute.ExecuteNonQuery()
                Catch ex As Exception
                    Throw New Exception("Dokument_Information_Wert::" & SQLCommand_Toexecute.CommandText & "::Error occured." & ex.Message, ex)
                Finally
                    SQLCommand_Toexecute.Connection.Close()
                    SQLCommand_Toexecute.Dispose()
                End Try
            End If
        Next
        Dokumentwerte.Dispose()
    End Sub
    ''' <summary>
    ''' Sends every row of `Notizen` to `SP_Dokument_Notizen` for the form's `DokumentID`, one
    ''' command per row. `RowState` is not checked, so unchanged rows are sent as well. Rows in the
    ''' `Deleted` state cannot be read through `Item` and would throw.
    ''' </summary>
    Public Sub Notizen_Sichern()
        For Me.i = 0 To Notizen.Rows.Count - 1
            Dim SQLCommand_Toexecute As New SqlClient.SqlCommand
            SQLCommand_Toexecute.CommandText = "dbo.SP_Dokument_Notizen"
            SQLCommand_Toexecute.CommandType = CommandType.StoredProcedure
            SQLCommand_Toexecute.Connection = conn.scoDBConnection
            SQLCommand_Toexecute.Connection.Open()
            Try
                SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentID))
                SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@notiznr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Notizen.Rows(i).Item("notiznr")))
                SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@betreff", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Notizen.Rows(i).Item("betreff")))
                SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@value", SqlDbType.VarChar, 1024, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Notizen.Rows(i).Item("notiz")))
                SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@aktiv", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Notizen.Rows(i).Item("aktiv")))
                ' Editor and creator numbers come from each note row, whereas the other save
                ' methods pass the form's `MitarbeiterNr`.
                SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@mutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Notizen.Rows(i).Item("mutierer")))
                SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@ersteller", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Notizen.Rows(i).Item("ersteller")))
                SQLCommand_Toexecute.ExecuteNonQuery()
            Catch ex As Exception
                ' The message box blocks until the user dismisses it. Only then is the wrapped
                ' exception thrown, and the `Finally` block closes the connection.
                MsgBox("Notizen_Sichern" & ex.Message)
                Throw New Exception("Dokument_Information_Wert::" & SQLCommand_Toexecute.CommandText & "::Error occured." & ex.Message, ex)
            Finally
                SQLCommand_Toexecute.Connection.Close()
                SQLCommand_Toexecute.Dispose()
            End Try
        Next
    End Sub
    ''' <summary>
    ''' Saves the rows of `Dokumentersetzen` through `SP_Dokumentersetzen_sichern`. Each row links
    ''' the form's `DokumentID`, as the main document, to the document named in the row, with the
    ''' row's `aktiv` and `coldstatus` values and the current employee number.
    ''' </summary>
    Public Sub Dokumentersetzen_Sichern()
        For Me.i = 0 To Dokumentersetzen.Rows.Count - 1
            Dim SQLCommand_Toexecute As New SqlClient.SqlCommand
            SQLCommand_Toexecute.CommandText = "dbo.SP_Dokumentersetzen_sichern"
            SQLCommand_Toexecute.CommandType = CommandType.StoredProcedure
            SQLCommand_Toexecute.Connection = conn.scoDBConnection
            SQLCommand_Toexecute.Connection.Open()
            Try
                SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@dokumentersetzennr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Dokumentersetzen.Rows(i).Item("dokumentersetzennr")))
                SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@hauptdokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentID))
                ' The row's own `dokumentid` column is the second document of the link; it is
                ' distinct from the `@hauptdokumentid` above.
                SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Dokumentersetzen.Rows(i).Item("dokumentid")))
                SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@aktiv", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Dokumentersetzen.Rows(i).Item("aktiv")))
                SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MitarbeiterNr))
                SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@coldstatus", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Dokumentersetzen.Rows(i).Item("coldstatus")))
                SQLCommand_Toexecute.ExecuteNonQuery()
            Catch ex As Exception
                ' Shows the error to the user first, then rethrows it wrapped. The loop stops, and
                ' rows already saved stay saved.
                MsgBox("Dokumentersetzen_Sichern " & ex.Message)
                Throw New Exception("Dokument_Ersetzen::" & SQLCommand_Toexecute.CommandText & "::Error occured." & ex.Message, ex)
            Finally
                SQLCommand_Toexecute.Connection.Close()
                SQLCommand_Toexecute.Dispose()
            End Try
        Next
    End Sub
    ''' <summary>
    ''' Saves the rows of `Dokumentzuorndungen` through `SP_Dokumentzuordnungen_sichern`. Each row
    ''' supplies the entry number, the second document id, the assignment number and the active
    ''' flag. Employee and client numbers come from the form context.
    ''' </summary>
    Public Sub Dokumentzuordnungen_Sichern()
        For Me.i = 0 To Dokumentzuorndungen.Rows.Count - 1
            Dim SQLCommand_Toexecute As New SqlClient.SqlCommand
            SQLCommand_Toexecute.CommandText = "dbo.SP_Dokumentzuordnungen_sichern"
            SQLCommand_Toexecute.CommandType = CommandType.StoredProcedure
            SQLCommand_Toexecute.Connection = conn.scoDBConnection
            SQLCommand_Toexecute.Connection.Open()
            Try
                SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentID))
                ' Column names such as `NrEintrag` and `DOKUMENTID2` are looked up without regard
                ' to case. This works as long as no two columns differ only in case.
                SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@dokumentzuordnungnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Dokumentzuorndungen.Rows(i).Item("NrEintrag")))
                SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@dokumentid2", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Dokumentzuorndungen.Rows(i).Item("DOKUMENTID2")))
                SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@zuordnungnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Dokumentzuorndungen.Rows(i).Item("zuordnungnr")))
                SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@aktiv", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Dokumentzuorndungen.Rows(i).Item("AKTIV")))
                SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MitarbeiterNr))
                ' `MandantNr` is added here and in the info message and function saves, but not
                ' for notes or replacements.
                SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@mandant", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MandantNr))
                SQLCommand_Toexecute.ExecuteNonQuery()
            Catch ex As Exception
                Throw New Exception("Dokument_Information_Wert::" & SQLCommand_Toexecute.CommandText & "::Error occured." & ex.Message, ex)
            Finally
                SQLCommand_Toexecute.Connection.Close()
                SQLCommand_Toexecute.Dispose()
            End Try
        Next
    End Sub
    ''' <summary>
    ''' Saves the rows of `DokumentInfoMeldungen` through `SP_Dokumentinfomeldungen_sichern` for the
    ''' form's `DokumentID`. Each row supplies recipient, remark, message text, status, active flag
    ''' and type, while employee and client numbers come from the form.
    ''' </summary>
    Public Sub Dokumentinfomeldungen_Sichern()


        For Me.i = 0 To DokumentInfoMeldungen.Rows.Count - 1
            Dim SQLCommand_Toexecute As New SqlClient.SqlCommand
            SQLCommand_Toexecute.CommandText = "dbo.SP_Dokumentinfomeldungen_sichern"
            SQLCommand_Toexecute.CommandType = CommandType.StoredProcedure
            SQLCommand_Toexecute.Connection = conn.scoDBConnection
            SQLCommand_Toexecute.Connection.Open()
            Try
                SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@dokumentinfomeldungnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentInfoMeldungen.Rows(i).Item("dokumentinfomeldungnr")))
                SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentID))
                ' The column is named `empfaengernr` but is passed as the parameter `@empfaenger`.
                SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@empfaenger", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentInfoMeldungen.Rows(i).Item("empfaengernr")))
                SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@bemerkung", SqlDbType.VarChar, 1024, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentInfoMeldungen.Rows(i).Item("bemerkung")))
                ' `meldungstext` is sent as an `Int`, so the column must hold a value convertible
                ' to an integer when the command executes.
                SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@meldungstext", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentInfoMeldungen.Rows(i).Item("meldungstext")))
                SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@beistatus", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentInfoMeldungen.Rows(i).Item("beistatus")))
                SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@aktiv", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentInfoMeldungen.Rows(i).Item("aktiv")))
                SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MitarbeiterNr))
                SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@mandant", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MandantNr))
                SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@typ", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentInfoMeldungen.Rows(i).Item("typ")))
                SQLCommand_Toexecute.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Dokumentinfomeldungen_Sichern " & ex.Message)
                ' Unlike the other save methods, the message has no method prefix and starts
                ' directly with the procedure name.
                Throw New Exception(SQLCommand_Toexecute.CommandText & "::Error occured." & ex.Message, ex)
            Finally
                SQLCommand_Toexecute.Connection.Close()
                SQLCommand_Toexecute.Dispose()
            End Try
        Next
    End Sub
    ''' <summary>
    ''' Saves the function group rights of the form's document, meaning the show, edit, delete and
    ''' close flags per function group, through `SP_Dokumentfunktionen_Sichern`, one command per row
    ''' of `DokumentFunktionen`.
    ''' </summary>
    Public Sub Dokumentfunktionen_sichern()
        ' DokumentFunktionen stays unset when the permission panel is hidden: nothing to save.
        If DokumentFunktionen Is Nothing Then Exit Sub
        Try
            ' The outer Try rethrows any error, so the loop ends and the caller is told. Rows
            ' saved before the error stay saved.
            For Me.i = 0 To DokumentFunktionen.Rows.Count - 1
                Dim SQLCommand_Toexecute As New SqlClient.SqlCommand
                SQLCommand_Toexecute.CommandText = "dbo.SP_Dokumentfunktionen_Sichern"
                SQLCommand_Toexecute.CommandType = CommandType.StoredProcedure
                SQLCommand_Toexecute.Connection = conn.scoDBConnection
                SQLCommand_Toexecute.Connection.Open()
                Try
                    SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentID))
                    SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@dokumentfunktiongruppenr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentFunktionen.Rows(i).Item("dokumentfunktiongruppenr")))
                    ' The source column is spelled `funktionsgruppenr`, while the parameter is
                    ' `@funktiongruppenr`; both names must stay as they are.
                    SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@funktiongruppenr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentFunktionen.Rows(i).Item("funktionsgruppenr")))
                    SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@anzeigen", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentFunktionen.Rows(i).Item("anzeigen")))
                    SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@bearbeiten", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentFunktionen.Rows(i).Item("bearbeiten")))
                    SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@loeschen", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentFunktionen.Rows(i).Item("loeschen")))
                    SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@abschliessen", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentFunktionen.Rows(i).Item("abschliessen")))
                    SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@aktiv", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentFunktionen.Rows(i).Item("aktiv")))
                    SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MitarbeiterNr))
                    SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@mandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MandantNr))
                    SQLCommand_Toexecute.ExecuteNonQuery()
                Catch ex As Exception
                    Throw New Exception("Dokument_Information_Wert::" & SQLCommand_Toexecute.CommandText & "::Error occured." & ex.Message, ex)
                Finally
                    SQLCommand_Toexecute.Connection.Close()
                    SQLCommand_Toexecute.Dispose()
                End Try
            Next
        Catch
            ' A bare `Throw` passes the original exception on with its stack trace unchanged.
            Throw
        End Try
    End Sub
    Private Function Dokumentwerte(ByVal dokumentid As String) As DataTable
        Dim SQLCommand_Toexecute As New SqlClient.SqlCommand
        SQLCommand_Toexecute.CommandText = "dbo.SP_Dokumentwerte"
        SQLCommand_Toexecute.CommandType = CommandType.StoredProcedure
        Dim DataTable_ToFill As New DataTable
        Dim SQLDataAdapter_ToFill As New SqlClient.SqlDataAdapter(SQLCommand_Toexecute)
        SQLCommand_Toexecute.Connection = conn.scoDBConnection
        ' The parameters are added before the `Try`, so only errors from `Fill` get the wrapped
        ' message below.
        SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumentid))
        SQLCommand_Toexecute.Parameters.Add(New SqlClient.SqlParameter("@ierrorcode", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 0))
        Try
            SQLDataAdapter_ToFill.Fill(DataTable_ToFill)
            Return DataTable_ToFill
        Catch ex As Exception
            Throw New Exception("Dokumenterstellung::Generic_Select::" & SQLCommand_Toexecute.CommandText & "::Error occured." & ex.Message, ex)
        Finally
            SQLCommand_Toexecute.Dispose()
            SQLDataAdapter_ToFill.Dispose()
        End Try
    End Function


End Class
