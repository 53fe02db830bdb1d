''' <summary>
''' Overview of the document packages with their templates: all of the tenant (mitarbeiternr 0, system administration),
''' the employee's individual ones (individuelles_dp) or the common ones and his own. Shown as a dialog it is a picker
''' (TransferKey = the chosen package, 0 = none); otherwise "Öffnen" shows the package's definition.
''' </summary>
Public Class frmDokumentpaketuebersicht

    Private m_mitarbeiternr As Integer
    ''' <summary>
    ''' individuelles_dp and FormMaximize are read in Load, so the caller must set them before the
    ''' form is shown.
    ''' </summary>
    Public individuelles_dp As Boolean
    Public FormMaximize As Boolean = True
    ''' <summary>
    ''' Stays 0 unless a package is picked while the form is shown as a dialog.
    ''' </summary>
    Public TransferKey As Integer

    Public Sub New(ByVal mitarbeiternr As Integer)
        MyBase.New()
        InitializeComponent()
        m_mitarbeiternr = mitarbeiternr
    End Sub

    Private Sub frmDokumentpaketuebersicht_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If FormMaximize Then Me.WindowState = FormWindowState.Maximized
        Liste_Laden()
    End Sub

    Private Sub Liste_Laden()
        ' The procedure receives the flag as 1 or 0 together with the employee and tenant numbers.
        grdPakete.DataSource = Statushandling.Prozedur("edex_sp_dokumentpakete_select", "@mitarbeiternr", m_mitarbeiternr, _
                                                       "@mandantnr", MandantNr, "@individuelles_dp", If(individuelles_dp, 1, 0))
        ' With no packages there is nothing to open, so the button is disabled.
        btnOeffnen.Enabled = grdPakete.Rows.Count > 0
        ' This is called after every reload so that the template grid follows the current package
        ' row.
        Vorlagen_Laden()
    End Sub

    Private Sub grdPakete_DataBindingComplete(ByVal sender As Object, ByVal e As DataGridViewBindingCompleteEventArgs) Handles grdPakete.DataBindingComplete
        ' Runs after every rebind, so the key column stays hidden after each reload.
        If grdPakete.Columns.Contains("dokumentpaketnr") Then grdPakete.Columns("dokumentpaketnr").Visible = False
    End Sub

    Private Function Aktuelles_Paket() As DataRowView
        ' Returns Nothing when the grid has no current row, for example when the list is empty;
        ' both callers then stop.
        If grdPakete.CurrentRow Is Nothing Then Return Nothing
        Return CType(grdPakete.CurrentRow.DataBoundItem, DataRowView)
    End Function

    Private Sub Vorlagen_Laden()
        Dim r As DataRowView = Aktuelles_Paket()
        If r Is Nothing Then
            grdVorlagen.DataSource = Nothing
            Exit Sub
        End If
        Dim vorlagen As DataTable = Statushandling.Prozedur("edex_sp_dokumentpaketvorlagen_select", "@dokumentpaketnr", r("dokumentpaketnr"))
        Dim anzeige As New DataTable
        anzeige.Columns.Add("Vorlage")
        anzeige.Columns.Add("Zwingend", GetType(Boolean))
        anzeige.Columns.Add("Aktiv", GetType(Boolean))
        For Each v As DataRow In vorlagen.Rows
            ' The 0/1 values are turned into Booleans for the check-box columns, e.g. zwingend 1
            ' and dtaktiv 0 give True and False.
            anzeige.Rows.Add(v("doktypbezeichnung"), CInt(v("zwingend")) = 1, CInt(v("dtaktiv")) = 1)
        Next
        grdVorlagen.DataSource = anzeige
    End Sub

    Private Sub grdPakete_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdPakete.SelectionChanged
        Vorlagen_Laden()
    End Sub

    Private Sub grdPakete_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles grdPakete.CellDoubleClick
        ' RowIndex is -1 for a double-click on the column header, which is ignored.
        If e.RowIndex >= 0 Then Oeffnen()
    End Sub

    Private Sub btnOeffnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOeffnen.Click
        Oeffnen()
    End Sub

    Private Sub Oeffnen()
        Dim r As DataRowView = Aktuelles_Paket()
        If r Is Nothing Then Exit Sub
        ' When the form is shown as a dialog, it acts as a picker: the chosen key is returned and
        ' the form closes with OK.
        If Me.Modal Then
            TransferKey = CInt(r("dokumentpaketnr"))
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Else
            Dim dl As New frmDokumentpaketdefinition(False, CInt(r("dokumentpaketnr")), CBool(r("Individuell")), False)
            dl.ShowDialog()
            dl.Dispose()
            ' The list is reloaded after the definition dialog closes, so the grid shows the
            ' package's current state.
            Liste_Laden()
        End If
    End Sub

    Private Sub btnSchliessen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSchliessen.Click
        Me.Close()
    End Sub

End Class
