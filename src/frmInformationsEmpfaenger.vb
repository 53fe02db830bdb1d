''' <summary>
''' Wählt den Empfänger einer Informationsmeldung zum Dokument bzw. Dokumenttyp: Mitarbeiter, Meldungstext, Status,
''' bei dem gemeldet wird, und eine Bemerkung. DialogResult OK übernimmt die Angaben.
''' </summary>
Public Class frmInformationsEmpfaenger

    ''' <summary>
    ''' Dokumenttypnr, Statustyp and dokumentid are inputs that are read on load to fill the status
    ''' list.
    ''' </summary>
    Public Dokumenttypnr As Integer
    Public fromDokumenttyp As Boolean
    Public dokumentid As String = ""
    Public Statustyp As Integer
    ''' <summary>
    ''' Empfaenger through Statustext are results, filled only when OK passes validation; Bemerkung
    ''' also fills the text box on load.
    ''' </summary>
    Public Empfaenger As Integer
    Public Empaengertext As String = ""
    Public Meldungsnr As Integer
    Public Meldung As String = ""
    Public Bemerkung As String = ""
    Public Statusnr As Integer
    Public Statustext As String = ""

    Private Sub frmInformationsEmpfaenger_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each combo box is bound to the result of a stored procedure, and DisplayMember and
        ' ValueMember name its columns.
        cbEmpfaenger.DataSource = Statushandling.Prozedur("dbo.SP_Dokumentbearbeitung_Mitarbeiter")
        cbEmpfaenger.DisplayMember = "name"
        cbEmpfaenger.ValueMember = "mitarbeiternr"
        cbMeldung.DataSource = Statushandling.Prozedur("dbo.sp_infomeldung_meldungen", "@sprache", Sprache)
        cbMeldung.DisplayMember = "inhalt"
        cbMeldung.ValueMember = "meldungstextnr"
        ' When the dialog is called from a document type, the status query gets an empty
        ' dokumentid instead of the caller's.
        If fromDokumenttyp Then dokumentid = ""
        cbStatus.DataSource = Statushandling.Prozedur("dbo.sp_infomeldung_status", "@dokumenttypnr", Dokumenttypnr, "@statustyp", Statustyp, "@dokumentid", dokumentid)
        cbStatus.DisplayMember = "bezeichnung"
        cbStatus.ValueMember = "statusnr"
        txtBemerkung.Text = Bemerkung
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' All three lists need a selection. Otherwise standard message 18 is shown and the dialog
        ' stays open.
        If cbEmpfaenger.SelectedIndex < 0 Or cbMeldung.SelectedIndex < 0 Or cbStatus.SelectedIndex < 0 Then
            MyMsg.show_standardmessage(18, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' CInt relies on the ValueMember columns holding numbers, and Text keeps the name that was
        ' displayed.
        Empfaenger = CInt(cbEmpfaenger.SelectedValue)
        Empaengertext = cbEmpfaenger.Text
        Meldungsnr = CInt(cbMeldung.SelectedValue)
        Meldung = cbMeldung.Text
        Statusnr = CInt(cbStatus.SelectedValue)
        Statustext = cbStatus.Text
        Bemerkung = txtBemerkung.Text
        ' Closing by any other way leaves the result fields as they were and returns no OK result.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
