' Drives the status change on the document editing form. Picking a target status records its
' number, builds a semicolon-separated function list for it and refills the responsible-employee
' list from that list. Edits in the value table grid are restricted, and a shared changeteam
' counter makes the team combos ignore selection events that follow a tab switch. Once the form is
' shown, the progress window is closed. Plain properties expose results and flags to callers.
Imports System.Data
Imports System.Data.SqlClient
Imports C1.Win.C1List
Imports C1.C1Excel
Imports C1.Win.C1TrueDBGrid
Imports XLSLib.XLSAdapter
Imports UtilityLibrary.DbParam
Imports UtilityLibrary.DivFunktionen

Partial Public Class frmDokumentbearbeitungBC
    Inherits System.Windows.Forms.Form

#Region "Statuswechsel"

    ''' <summary>
    ''' Choosing the current status again hides the new-status fields and resets selectedstatus to
    ''' 0. Any other choice searches moeglichestati for a row whose bezeichnung equals the text. If
    ''' no row matches, selectedstatus keeps its previous value.
    ''' </summary>
    Private Sub cbmoeglicheStati_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbmoeglicheStati.SelectedValueChanged
        cbsave.Visible = False
        cbmoeglicheStati.Width = 21
        txtstatus.Text = cbmoeglicheStati.Text
        Label3.Visible = True
        txtstatus.Visible = True
        Dim i As Integer
        If txtstatus.Text = mcbstatus.Text Then
            Label3.Visible = False
            txtstatus.Visible = False
            funktionsliste = ""
            selectedstatus = 0
        Else
            For i = 0 To moeglichestati.Rows.Count - 1
                If txtstatus.Text = moeglichestati.Rows(i).Item("bezeichnung") Then
                    selectedstatus = moeglichestati.Rows(i).Item("nr")
                End If
            Next

        End If
        funktionsliste = ""
        ' Each row adds its funktionnr with leading spaces trimmed, separated by semicolons, so
        ' rows " 12" and "7" give "12;7". No rows leave the list empty.
        Dim myrows As DataTable = Generic_Select(16)                    'Funktionsliste für ausgewählten Status holen
        For i = 0 To myrows.Rows.Count - 1
            If funktionsliste <> "" Then
                funktionsliste = funktionsliste + ";"
            End If
            funktionsliste = funktionsliste + LTrim(myrows.Rows(i).Item("funktionnr"))
        Next
        ' This must run after funktionsliste is built, because fill_mcbmitarbeiter passes that
        ' list to the employee query.
        fill_mcbmitarbeiter()                                           'Zustndiger und Verantwortlicher Liste füllen
        mcbverantwortlich.Focus()
    End Sub

    ''' <summary>
    ''' DataSource and Items are cleared first so entries from the previously selected status do not
    ''' remain. The null check uses text 18 as its message when nothing is chosen.
    ''' </summary>
    Private Sub fill_mcbmitarbeiter()
        mcbverantwortlich.DataSource = Nothing
        mcbverantwortlich.Items.Clear()
        mcbverantwortlich.CheckNullValue = True
        mcbverantwortlich.NullValueMessage = MyTxt.gettext(18)
        mcbverantwortlich.DisplayColumnName = "mitarbeiter"
        mcbverantwortlich.ValueColumnName = "mitarbeiternr"
        mcbverantwortlich.Fill_Data(DivFnkt.Berechtigte_Mitarbeiter(0, 0, 0, DokumentID, 3, 0, 0, 0, funktionsliste), False)
    End Sub

    ''' <summary>
    ''' The remark is stored only when the dialog returns OK; on cancel txtBemerkungVerantwortlicher
    ''' keeps its earlier value. The dialog is disposed only after its text has been read.
    ''' </summary>
    Private Sub btntxtBemerkung_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btntxtBemerkung.Click
        Dim bemerkungdlg As New frmtxtBemerkung
        bemerkungdlg.txtBemerkung.Text = ""
        bemerkungdlg.ShowDialog()
        If bemerkungdlg.DialogResult = Windows.Forms.DialogResult.OK Then
            txtBemerkungVerantwortlicher = bemerkungdlg.txtBemerkung.Text
        End If
        bemerkungdlg.Dispose()
    End Sub

#End Region

#Region "Wertetabelle"
    ''' <summary>
    ''' For rows whose Datenherkunft contains "VV" anywhere, a feldwert of 17 or more characters is
    ''' rejected with message 235. Column 1 is cancelled on every edit, so it can never be changed
    ''' in the grid.
    ''' </summary>
    Private Sub DokWertList_BeforeColUpdate(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.BeforeColUpdateEventArgs) Handles DokWertList.BeforeColUpdate
        If InStr(DokWertList.Columns("Datenherkunft").Text, "VV") > 0 Then       'Charakterbegrenzung bei VV-Feldern
            If Len(DokWertList.Columns("feldwert").Text) > 16 Then
                MyMsg.show_standardmessage(235, MsgBoxStyle.Critical)
                e.Cancel = True
            End If
        End If
        If e.ColIndex = 1 Then
            e.Cancel = True
        End If
    End Sub
#End Region

    Private Sub BtnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        HTMLHelp.ShowHelpToc("dokumentbearbeitungsdialog")
    End Sub

    ''' <summary>
    ''' While changeteam is above zero, each selection event only decrements it. Otherwise the new
    ''' team is taken from the combo. A failed read of SelectedValue is ignored here, and
    ''' refresh_team still runs with the old teamzustaendig.
    ''' </summary>
    Private Sub cbKube_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mcbkube.SelectedIndexChanged
        If changeteam > 0 Then
            changeteam = changeteam - 1
        Else
            Try
                teamzustaendig = mcbkube.SelectedValue
            Catch
            End Try
            refresh_team()
        End If
    End Sub

    ''' <summary>
    ''' Same counter rule as the kube combo, but refresh_team sits inside the Try, so its exceptions
    ''' are also swallowed.
    ''' </summary>
    Private Sub cbzust_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mcbzust.SelectedIndexChanged
        If changeteam > 0 Then
            changeteam = changeteam - 1
        Else
            Try
                teamzustaendig = mcbzust.SelectedValue
                refresh_team()
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Setting the counter to 2 makes the next two selection events, from either team combo, skip
    ''' the team refresh.
    ''' </summary>
    Private Sub TabControl2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl2.SelectedIndexChanged
        changeteam = 2
    End Sub

    ''' <summary>
    ''' Errors while closing the progress window are ignored so that the form still opens. If no
    ''' partner number is set yet, the partner button handler is run at once.
    ''' </summary>
    Private Sub frmDokumentbearbeitung_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            progress.Close()
            progress.Dispose()
        Catch ex As Exception

        End Try
        Try
            If Partnernr = "" Then
                btnPartnerInhaber_Click(sender, e)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DokWertList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DokWertList.KeyDown
        ' The Readonly column is compared as the string "True". After the warning, the typed value
        ' is cleared.
        If DokWertList.Columns("Readonly").Value = "True" Then
            MsgBox("Manuelle Eingaben sind in dieser Zeile nicht erlaubt.", MsgBoxStyle.Exclamation)
            DokWertList.Columns("Feldwert").Value = ""
        End If
    End Sub

    ''' <summary>
    ''' This and the following properties are plain wrappers around their backing fields, with no
    ''' validation or side effects.
    ''' </summary>
    Public Property avqwerte() As AvaloqDokumentWerte
        Get
            Return m_avqwerte
        End Get
        Set(ByVal value As AvaloqDokumentWerte)
            m_avqwerte = value
        End Set
    End Property

    Public Property Zustaendiger() As Integer
        Get
            Return m_zustaendiger
        End Get
        Set(ByVal value As Integer)
            m_zustaendiger = value
        End Set
    End Property

    Public Property Verantwortlicher() As Integer
        Get
            Return m_verantwortlicher
        End Get
        Set(ByVal value As Integer)
            m_verantwortlicher = value
        End Set
    End Property

    Public Property UnterschriftLinks() As Integer
        Get
            Return m_unterschriftlinks
        End Get
        Set(ByVal value As Integer)
            m_unterschriftlinks = value
        End Set
    End Property

    Public Property Unterschriftrechts() As Integer
        Get
            Return m_unterschriftrechts
        End Get
        Set(ByVal value As Integer)
            m_unterschriftrechts = value
        End Set
    End Property

    Public Property FANummer1() As String
        Get
            Return m_fanummer1
        End Get
        Set(ByVal value As String)
            m_fanummer1 = value
        End Set
    End Property

    Public Property FANummer2() As String
        Get
            Return m_fanummer2
        End Get
        Set(ByVal value As String)
            m_fanummer2 = value
        End Set
    End Property

    Public Property FANummer3() As String
        Get
            Return m_fanummer3
        End Get
        Set(ByVal value As String)
            m_fanummer3 = value
        End Set
    End Property

    ''' <summary>
    ''' The new document id is held as a String, unlike the Integer employee numbers above.
    ''' </summary>
    Public Property NeueDokumentid() As String
        Get
            Return m_neuedokumentid
        End Get
        Set(ByVal value As String)
            m_neuedokumentid = value
        End Set
    End Property

    ''' <summary>
    ''' The three change flags are only stored here; setting one triggers nothing in this form.
    ''' </summary>
    Public Property Partnerwechsel() As Boolean
        Get
            Return M_Partnerwechsel
        End Get
        Set(ByVal value As Boolean)
            M_Partnerwechsel = value
        End Set
    End Property

    Public Property Statuswechsel() As Boolean
        Get
            Return m_Statuswechsel
        End Get
        Set(ByVal value As Boolean)
            m_Statuswechsel = value
        End Set
    End Property

    Public Property Verantwortlicherwechsel() As Boolean
        Get
            Return m_verantwortlicherwechsel
        End Get
        Set(ByVal value As Boolean)
            m_verantwortlicherwechsel = value
        End Set
    End Property

End Class
