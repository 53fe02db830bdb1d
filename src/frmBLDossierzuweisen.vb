' Fills one MultiComboBox with Niederlassung rows from a stored procedure and a second, cbblv,
' with mitarbeiter rows for the selected Niederlassung. The on_load flag holds back the selection
' handler until the Niederlassung box is filled. The load handler then selects the first row and
' calls the handler itself, which reloads the mitarbeiter list and enables or disables the assign
' button.
Imports System.Data.SqlClient
Public Class frmBLDossierzuweisen

    Private WithEvents mcbniederlassung As New MultiComboBox
    Private WithEvents mcbblv As New MultiComboBox
    ''' <summary>
    ''' True until the Niederlassung combo is set up, so selection events raised during Fill_Data
    ''' return early instead of querying with no selection.
    ''' </summary>
    Private on_load As Boolean = True

    Private Sub frmBLDossierzuweisen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim ds As New DataTable

        ds = Get_Niederlassung()

        mcbniederlassung = New MultiComboBox(cbNiederlassung)
        mcbblv = New MultiComboBox(cbblv)

        With mcbniederlassung
            .CheckNullValue = True
            .NullValueMessage = MyTxt.gettext(83)
            .DisplayColumnName = "niederlassung"
            .ValueColumnName = "niederlassungnr"
            .Fill_Data(ds, False)
        End With


        on_load = False

        ' Expects at least one Niederlassung row and preselects the first column of the first row.
        mcbniederlassung.SelectedValue = ds.Rows(0).Item(0)

        ' Called directly so the mitarbeiter list is loaded once loading is done.
        cbNiederlassung_SelectedIndexChanged(sender, e)

    End Sub

    Private Sub cbNiederlassung_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mcbniederlassung.SelectedIndexChanged
        If on_load = True Then Exit Sub
        Dim ds As New DataTable

        ds = Get_blv()

        With mcbblv
            .CheckNullValue = True
            .NullValueMessage = MyTxt.gettext(83)
            .DisplayColumnName = "mitarbeiter"
            .ValueColumnName = "mitarbeiternr"
            .Fill_Data(ds, False)
        End With

        ' With no mitarbeiter rows, both combos and btnzuweisen are disabled so nothing can be
        ' assigned. Otherwise the first row is preselected.
        If ds.Rows.Count = 0 Then
            mcbblv.Enabled = False
            cbblv.Enabled = False
            btnzuweisen.Enabled = False
        Else
            mcbblv.Enabled = True
            cbblv.Enabled = True
            btnzuweisen.Enabled = True
            mcbblv.SelectedValue = ds.Rows(0).Item(0)
        End If
    End Sub

    Private Function Get_Niederlassung() As DataTable
        Dim cmd As New SqlCommand
        cmd.CommandText = "dbo.sp_edex_bl_get_niederlassung"
        cmd.CommandType = CommandType.StoredProcedure

        Dim ds As New DataTable
        Dim da As New System.Data.SqlClient.SqlDataAdapter(cmd)

        Try
            cmd.Connection = conn.scoDBConnection

            da.Fill(ds)
            ' Finally runs after the Return value is taken, so the caller gets the filled table
            ' that Dispose was called on.
            Return ds
        Finally
            cmd.Dispose()
            da.Dispose()
            ds.Dispose()
        End Try
    End Function

    Private Function Get_blv() As DataTable
        Dim cmd As New SqlCommand
        cmd.CommandText = "dbo.sp_edex_bl_get_blvnl"
        cmd.CommandType = CommandType.StoredProcedure

        Dim ds As New DataTable
        Dim da As New System.Data.SqlClient.SqlDataAdapter(cmd)

        Try
            cmd.Connection = conn.scoDBConnection

            ' Passes the current Niederlassung selection as an Int input parameter, so Get_blv
            ' only gives a filtered list after mcbniederlassung has a value.
            cmd.Parameters.Add(New SqlClient.SqlParameter("@niederlassungnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, mcbniederlassung.SelectedValue))
            da.Fill(ds)
            Return ds
        Finally
            cmd.Dispose()
            da.Dispose()
            ds.Dispose()
        End Try
    End Function
End Class
