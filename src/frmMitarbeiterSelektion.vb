''' <summary>Auswahl eines Mitarbeiters; Mitarbeiternr ist der gewählte, DialogResult OK bestätigt die Wahl.</summary>
Public Class frmMitarbeiterSelektion

    Public Mitarbeiternr As Integer

    Private Sub frmMitarbeiterSelektion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Runs on the shared connection; the data adapter opens it for Fill and closes it again if
        ' it was closed.
        Dim cmd As New SqlClient.SqlCommand("dbo.SP_Dokumentbearbeitung_Mitarbeiter", conn.scoDBConnection)
        cmd.CommandType = CommandType.StoredProcedure
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        Dim dt As New DataTable
        Try
            da.Fill(dt)
        Finally
            cmd.Dispose()
            da.Dispose()
        End Try
        MitarbeiterList.DataSource = dt
        ' Only the name column stays visible, captioned Mitarbeiter; the others stay bound but
        ' hidden, so btnOK can still read mitarbeiternr.
        For i As Integer = 0 To MitarbeiterList.Columns.Count - 1
            If LCase(MitarbeiterList.Columns(i).DataField) = "name" Then
                MitarbeiterList.Columns(i).Caption = "Mitarbeiter"
                MitarbeiterList.Splits(0).DisplayColumns(i).Width = 300
            Else
                MitarbeiterList.Splits(0).DisplayColumns(i).Visible = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' A double-click on the list confirms like OK. On an empty list Mitarbeiternr stays unchanged
    ''' and the dialog stays open.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click, MitarbeiterList.DoubleClick
        If MitarbeiterList.Splits(0).Rows.Count = 0 Then Exit Sub
        ' Reads the key of the grid's current row.
        Mitarbeiternr = CInt(MitarbeiterList.Columns("mitarbeiternr").Value)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
