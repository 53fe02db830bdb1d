Imports System.Net.Mail

''' <summary>
''' Sends a document by e-mail: its file from the database goes as attachment into an unsent mail
''' (subject and text from a mail text), which the mail program opens for sending.
''' </summary>
Public Class FrmDokMail

    ''' <summary>
    ''' Loaded on Load and disposed on Closed; the combo box is bound to a filtered view of its
    ''' first table.
    ''' </summary>
    Private Mailtexte As Sysadmin.DomainTable

    Private Sub FrmDokMail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Mailtexte = New Sysadmin.DomainTable("mailtexte", 0, "")
        ' The filter treats a null aktiv as true, so only rows with aktiv explicitly false are
        ' hidden; the view is sorted by beschreibung.
        cbMailtext.DataSource = New DataView(Mailtexte.Tabledata.Tables(0), "ISNULL(aktiv, true) = true", "beschreibung", DataViewRowState.CurrentRows)
        cbMailtext.DisplayMember = "beschreibung"
        cbMailtext.ValueMember = "mailtextnr"
    End Sub

    Private Sub cbMailtext_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbMailtext.SelectedIndexChanged
        Dim mailtext As DataRowView = TryCast(cbMailtext.SelectedItem, DataRowView)
        ' When the selected item is not a DataRowView, the subject and text fields keep their
        ' current contents.
        If mailtext Is Nothing Then Exit Sub
        txtBetreff.Text = mailtext("betreff").ToString
        txtText.Text = mailtext("inhalt").ToString
    End Sub

    Private Sub btnLaden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLaden.Click
        Dokument_Lesen()
    End Sub

    ''' <summary>The document of txtDokumentid, Nothing (after a message) when there is none.</summary>
    Private Function Dokument_Lesen() As edokadb.clsDokument
        Dim dok As New edokadb.clsDokument
        dok.cpMainConnectionProvider = conn
        dok.sDokumentid = Trim(txtDokumentid.Text)
        ' The label is cleared before the lookup, so after a failed lookup it stays empty instead
        ' of showing the previous document.
        lblDokument.Text = ""
        If dok.SelectOne().Rows.Count = 0 Then
            MsgBox("Das Dokument " & txtDokumentid.Text & " ist nicht vorhanden.", MsgBoxStyle.Exclamation)
            Return Nothing
        End If
        If Not dok.sBezeichnung.IsNull Then lblDokument.Text = dok.sBezeichnung.Value
        ' With Bezeichnung "Vertrag" and Dokumentname "v.doc" the label reads "Vertrag (v.doc)";
        ' when only the name is set it starts with the space, as " (v.doc)".
        If Not dok.sDokumentname.IsNull Then lblDokument.Text &= " (" & dok.sDokumentname.Value & ")"
        Return dok
    End Function

    Private Sub btnSenden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSenden.Click
        If Trim(txtAn.Text) = "" Then
            MsgBox("Bitte einen Empfänger angeben.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' The document is read again here, so sending works from the current id even if Laden was
        ' never clicked.
        Dim dok As edokadb.clsDokument = Dokument_Lesen()
        If dok Is Nothing Then Exit Sub
        Dim temp As String = Applikationsdaten.Rows(AppldataRow)("pfad_temporaer_dokumente").ToString
        Dim datei As String = temp & dok.sDokumentid.Value
        ' The temp path is joined by plain concatenation, so it must end with a separator; a
        ' stored name "x\brief.docx" gives temp & "brief.docx", and an empty or null name falls
        ' back to the document id.
        If Not dok.sDokumentname.IsNull AndAlso dok.sDokumentname.Value <> "" Then datei = temp & IO.Path.GetFileName(dok.sDokumentname.Value)
        Dim dm As New DocMgmt
        ' A failed fetch ends the send without a message from this method.
        If Not dm.Get_From_DB(dok.sDokumentid.Value, datei) Then Exit Sub
        ' A new folder per send, stamped to the millisecond, keeps the pickup directory holding
        ' only this mail, which the lookup of the first *.eml relies on.
        Dim ordner As String = temp & "mail_" & Format(Now, "yyyyMMddHHmmssfff")
        Dim mail As New MailMessage
        Try
            IO.Directory.CreateDirectory(ordner)
            mail.From = New MailAddress(Absender())
            ' MailAddressCollection.Add takes comma-separated addresses, so "a@x;b@y" becomes
            ' "a@x,b@y".
            mail.To.Add(Replace(txtAn.Text, ";", ","))
            mail.Subject = txtBetreff.Text
            mail.Body = txtText.Text
            mail.Attachments.Add(New Attachment(datei))
            ' The X-Unsent header makes mail programs open the .eml as an unsent draft.
            mail.Headers.Add("X-Unsent", "1")
            Dim smtp As New SmtpClient
            ' With a pickup directory the SmtpClient writes the mail as a .eml file instead of
            ' contacting a server; PickupDirectoryLocation needs an absolute path.
            smtp.DeliveryMethod = SmtpDeliveryMethod.SpecifiedPickupDirectory
            smtp.PickupDirectoryLocation = IO.Path.GetFullPath(ordner)
            smtp.Send(mail)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        Finally
            ' Runs on success and on failure, releasing the attachment file.
            mail.Dispose()
        End Try
        ' Reached only after Send succeeded, because the Catch exits.
        Dim mailfile As String = IO.Directory.GetFiles(ordner, "*.eml")(0)
        Try
            Process.Start(mailfile)
        Catch
            ' If no program is associated with .eml files, the user gets the file path instead.
            MsgBox("Die Mail liegt in " & mailfile, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>The employee's e-mail address, else one of the workstation.</summary>
    Private Function Absender() As String
        Dim cmd As New SqlClient.SqlCommand("select email from mitarbeiter where mitarbeiternr = @mitarbeiternr", conn.scoDBConnection)
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        Dim dt As New DataTable
        cmd.Parameters.AddWithValue("@mitarbeiternr", MitarbeiterNr)
        da.Fill(dt)
        da.Dispose()
        cmd.Dispose()
        ' The address is trimmed; no employee row or an empty address falls back to the
        ' workstation address.
        If dt.Rows.Count > 0 AndAlso Trim(dt.Rows(0)(0).ToString) <> "" Then Return Trim(dt.Rows(0)(0).ToString)
        ' On a machine named PC01 this gives "edoka@PC01".
        Return "edoka@" & Environment.MachineName
    End Function

    Private Sub btnSchliessen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSchliessen.Click
        Close()
    End Sub

    Private Sub FrmDokMail_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' Mailtexte is Nothing if the form closes before Load has run.
        If Not Mailtexte Is Nothing Then Mailtexte.dispose()
    End Sub

End Class
