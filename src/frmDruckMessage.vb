' Shows a reminder window listing the serial letters that a stored procedure returns for the
' current employee number, and hides the window when the list is empty. Check_Data runs once at
' construction and again on each Timer1 tick, so the window comes back by itself as soon as rows
' exist. The combo box is bound to the DataTable in dt. Its selected serienbriefnr feeds both the
' button that opens frmSerienbriefe and the checkbox that records the notice through a second
' stored procedure. Closing is cancelled, so the form stays alive while hidden.
Imports ElneVex.Globals
Imports System.Data.SqlClient
Imports ElneVex.ClassGlobal

Public Class frmDruckMessage

    Public dt As New DataTable

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Must come after InitializeComponent, because Check_Data binds ComboBox1, which that call
        ' creates.
        Check_Data()

        'Add any initialization after the InitializeComponent() call

    End Sub
    Private Sub frmDruckMessage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Public Function Check_Data() As Integer

        dt = checkdata()
        Me.ComboBox1.DataSource = dt
        Me.ComboBox1.DisplayMember = "bezeichnung"
        Me.ComboBox1.ValueMember = "serienbriefnr"


        If dt.Rows.Count > 0 Then

            Me.Visible = True
            ' Lets the window paint at once instead of waiting for the message loop.
            Application.DoEvents()
        Else
            Me.Visible = False

        End If


    End Function


    Private Function checkdata() As DataTable
        Dim lobjCMD As New SqlCommand()
        Dim lintReturn As Integer
        Dim lDtResult As New DataTable
        Dim DA As New SqlDataAdapter(lobjCMD)

        lobjCMD.CommandText = "dbo.sp_edex_sb_get_serienbriefe_gedruckt"
        lobjCMD.CommandType = CommandType.StoredProcedure

        ' Uses the shared connection from Globals; the Finally block disposes the command and
        ' adapter but not the connection.
        lobjCMD.Connection = Globals.conn.scoDBConnection
        Try
            lobjCMD.Parameters.Add(New SqlParameter("@mitarbeiternr", SqlDbType.Int, 22, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Globals.MitarbeiterNr))

            DA.Fill(lDtResult)

            Return lDtResult
        Catch ex As Exception
            Throw New Exception("sp_check_dokumentreaktivierung::" & lobjCMD.CommandText & "::Error occured." & ex.Message, ex)
        Finally
            lobjCMD.Dispose()
            DA.Dispose()
        End Try

    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Dim serienbrief = New frmSerienbriefe(True, CInt(ComboBox1.SelectedValue))

        serienbrief.Show()

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Check_Data()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Me.Hide()
    End Sub


    Private Sub frmDruckMessage_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Me.Visible = False
        ' Cancelling the close keeps this instance alive, so later timer ticks can show it again.
        e.Cancel = True

    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged

        If CheckBox1.Checked = True Then
            ' Runs before the list is cleared, because it reads ComboBox1.SelectedValue.
            update_meldung()
            ' The data source has to be dropped first, because Items.Clear throws while a data
            ' source is bound.
            Me.ComboBox1.DataSource = Nothing
            Me.ComboBox1.Items.Clear()
            Check_Data()

        End If


    End Sub

    Private Function update_meldung()

        Dim lobjCMD As New SqlCommand()
        Dim lintReturn As Integer
        Dim lDtResult As New DataTable
        Dim DA As New SqlDataAdapter(lobjCMD)

        lobjCMD.CommandText = "dbo.sp_edex_sb_set_druckjobmeldung"
        lobjCMD.CommandType = CommandType.StoredProcedure

        lobjCMD.Connection = Globals.conn.scoDBConnection
        Try
            lobjCMD.Parameters.Add(New SqlParameter("@serienbriefnr", SqlDbType.Int, 22, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, ComboBox1.SelectedValue))
            DA.Fill(lDtResult)


        Catch ex As Exception
            Throw New Exception("sp_edex_sb_set_druckjobmeldung::" & lobjCMD.CommandText & "::Error occured." & ex.Message, ex)
        Finally
            lobjCMD.Dispose()
            DA.Dispose()
        End Try

    End Function

End Class
