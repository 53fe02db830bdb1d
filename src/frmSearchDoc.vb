''' <summary>
''' Opens a document by its id or barcode-label number (txtbcknr): the partner's hit list, positioned on the
''' document (Show_Doc). Suchprofilnr names a saved document search, shown in the title.
''' </summary>
Public Class frmSearchDoc

    Public Suchprofilnr As Integer

    Private Sub frmSearchDoc_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If Suchprofilnr = 0 Then Exit Sub
        Dim t As DataTable = Statushandling.Prozedur("sp_suchprofil_name", "@suchprofilnr", Suchprofilnr)
        If t.Rows.Count > 0 Then Text = Text & ": " & t.Rows(0)("profilname").ToString
    End Sub

    Public Sub Show_Doc()
        Dim t As DataTable = Statushandling.Prozedur("sp_searchdoc", "@suchnr", Trim(txtbcknr.Text))
        If t.Rows.Count = 0 Then
            Globals.MyMsg.show_standardmessage(85, MsgBoxStyle.Information)
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Dim liste As New frmTrefferliste
        liste.MdiParent = Me.MdiParent
        liste.donotrefresh = True
        liste.Show()
        liste.donotrefresh = False
        liste.Partner_Eingegeben = True
        liste.txtnrpar00.Text = t.Rows(0)("nrpar00").ToString
        liste.DoKeyenter()
        liste.PosDok(t.Rows(0)("dokumentid").ToString, CInt(t.Rows(0)("dokumentart")))
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnSuchen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSuchen.Click
        If Trim(txtbcknr.Text) <> "" Then Show_Doc()
    End Sub

End Class
