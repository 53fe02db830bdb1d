''' <summary>Zeigt zu einem Dokumentpaket (Key) Titel, Beschreibung, wichtige Hinweise und die enthaltenen Vorlagen.</summary>
Public Class frmDokumentpaketInfo

    ''' <summary>
    ''' Set by the caller before the form loads, together with Titel; it selects the package in both
    ''' queries below.
    ''' </summary>
    Public Key As Integer
    ''' <summary>
    ''' If the caller leaves this empty, the package's stored bezeichnung is shown as the title
    ''' instead.
    ''' </summary>
    Public Titel As String = ""

    Private Sub frmDokumentpaketInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtTitel.Text = Titel
        Dim da As New SqlClient.SqlDataAdapter("Select bezeichnung, dpbeschreibung, wichtigehinweise From edex_dokumentpaket where dokumentpaketnr=@dokumentpaketnr", sConnectionString)
        da.SelectCommand.Parameters.AddWithValue("@dokumentpaketnr", Key)
        Dim dt As New DataTable
        da.Fill(dt)
        da.Dispose()
        ' If no package row exists, only the title (Titel) is filled and the description fields
        ' stay empty.
        If dt.Rows.Count > 0 Then
            If Titel = "" Then txtTitel.Text = dt.Rows(0)("bezeichnung").ToString
            txtWichtigeHinweise.Text = dt.Rows(0)("wichtigehinweise").ToString
            If Not dt.Rows(0)("dpbeschreibung") Is DBNull.Value Then
                ' The description is stored as bytes and decoded with the system's default code
                ' page before it is treated as RTF.
                Dim rtf As String = System.Text.Encoding.Default.GetString(CType(dt.Rows(0)("dpbeschreibung"), Byte()))
                Try
                    ' If the text is not valid RTF, this assignment throws and the raw text is
                    ' shown as plain text instead.
                    rtfBeschreibung.Rtf = rtf
                Catch
                    rtfBeschreibung.Text = rtf
                End Try
            End If
        End If
        dt.Dispose()

        Dim cmd As New SqlClient.SqlCommand("edex_sp_dokumentpaketvorlagen_select", conn.scoDBConnection)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.Add(New SqlClient.SqlParameter("@dokumentpaketnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Key))
        Dim vorlagen As New DataTable
        Dim da2 As New SqlClient.SqlDataAdapter(cmd)
        Try
            da2.Fill(vorlagen)
        Finally
            cmd.Dispose()
            da2.Dispose()
        End Try
        lstVorlagen.Items.Clear()
        For Each r As DataRow In vorlagen.Rows
            ' zwingend is compared as text, so a value of 1 appends the "(zwingend)" mark and any
            ' other value does not.
            If r("zwingend").ToString = "1" Then
                lstVorlagen.Items.Add(r("doktypbezeichnung").ToString & " (zwingend)")
            Else
                lstVorlagen.Items.Add(r("doktypbezeichnung").ToString)
            End If
        Next
        vorlagen.Dispose()
    End Sub

End Class
