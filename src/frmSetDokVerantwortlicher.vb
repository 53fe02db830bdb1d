' Lets the user reassign the employee responsible for a document. On load, an employee picker
' wrapping cbMitarbeiter is filled from one stored procedure. Button2 then calls a second
' procedure with the document id from TextBox1 and the picked employee number, and reads two
' output values. A status of 1 means not found; otherwise the returned current status is passed on
' to Statushandling. Both database paths use the shared conn.scoDBConnection and rethrow failures
' with the procedure name added.
Imports System.Data.SqlClient

Public Class frmSetDokVerantwortlicher
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code"


#End Region

    ''' <summary>
    ''' This instance is not tied to any control; Load replaces it with one bound to cbMitarbeiter.
    ''' </summary>
    Private WithEvents mcbmitarbeiter As MultiComboBox = New MultiComboBox
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub frmSetDokVerantwortlicher_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This must run before fill_mcbmitarbeiter so the data lands in the form's combo box.
        mcbmitarbeiter = New MultiComboBox(Me.cbMitarbeiter)

        fill_mcbmitarbeiter()

    End Sub

    ''' <summary>
    ''' Clearing DataSource and Items first keeps repeated calls from stacking rows. Button2 reads
    ''' the mitarbeiternr column back as SelectedValue.
    ''' </summary>
    Private Sub fill_mcbmitarbeiter()

        mcbmitarbeiter.DataSource = Nothing
        mcbmitarbeiter.Items.Clear()
        mcbmitarbeiter.CheckNullValue = False
        mcbmitarbeiter.NullValueMessage = MyTxt.gettext(18)
        mcbmitarbeiter.DisplayColumnName = "mitarbeiter"
        mcbmitarbeiter.ValueColumnName = "mitarbeiternr"
        mcbmitarbeiter.Fill_Data(Generic_Select(1), False)
    End Sub

    ''' <summary>
    ''' The value 1 is the only case that sets a procedure name. The filled table is returned or an
    ''' exception is thrown.
    ''' </summary>
    Private Function Generic_Select(ByVal typ As Integer) As DataTable
        Dim cmd As SqlCommand = New SqlCommand
        Dim dt As DataTable
        Dim da As SqlDataAdapter
        Dim type As Integer = typ

        Select Case type
            Case 1 'Mitarbeiter holen
                cmd.CommandText = "dbo.sp_dokverantwortlich_mitarbeiter"

        End Select
        cmd.CommandType = CommandType.StoredProcedure
        dt = New DataTable
        da = New SqlDataAdapter(cmd)
        cmd.Connection = conn.scoDBConnection
        Try

            da.Fill(dt)
            Return (dt)

        Catch ex As Exception
            Throw New Exception("Dokumenterstellung::Generic_Select::" & cmd.CommandText & "::Error occured." & ex.Message, ex)
        Finally
            ' Only the command and adapter are disposed here; the shared connection is left to
            ' conn.
            cmd.Dispose()
            da.Dispose()
        End Try

        Return Nothing

    End Function



    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim status As Integer 'Rückgabe status der SP's
        Dim currentstatus As Integer 'aktueller Verarbeitungsstatus
        Dim cmd As SqlCommand = New SqlCommand
        cmd.CommandText = "dbo.sp_wechsel_verantwortlicher"
        cmd.CommandType = CommandType.StoredProcedure
        Dim ds As DataTable = New DataTable
        Dim da As SqlDataAdapter = New SqlDataAdapter(cmd)
        cmd.Connection = conn.scoDBConnection

        Try
            ' The document id is sent as VarChar of up to 22 characters.
            cmd.Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Me.TextBox1.Text))
            cmd.Parameters.Add(New SqlParameter("@verantwortlicher", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Me.mcbmitarbeiter.SelectedValue))
            cmd.Parameters.Add(New SqlParameter("@status", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))
            cmd.Parameters.Add(New SqlParameter("@currentstatus", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))

            ' The output parameters hold values only after Fill has run the procedure.
            da.Fill(ds)

            status = cmd.Parameters("@status").Value
            ' Any status other than 1 is treated as success.
            If status = 1 Then ' Dokument nicht vorhanden
                MsgBox("Ein Dokument mit der ID '" & Me.TextBox1.Text & "' existiert nicht")
            Else
                Dim Statushandling As New Statushandling
                Try
                    currentstatus = cmd.Parameters("@currentstatus").Value
                    Statushandling.insert_history_status(currentstatus, Me.TextBox1.Text, CInt(Me.mcbmitarbeiter.SelectedValue))
                Finally
                    ' Statushandling is disposed even if the history insert throws.
                    Statushandling.Dispose()
                End Try
                MsgBox("Der Wechsel des Verantwortlichen wurde erfolgreich durchgeführt.")
            End If
        Catch ex As Exception
            Throw New Exception("Dokumenterstellung::Generic_Select::" & cmd.CommandText & "::Error occured." & ex.Message, ex)
        Finally
            cmd.Dispose()
            da.Dispose()
        End Try
    End Sub
End Class
