''' <summary>
''' The reports that the employee's roles may run; Ausführen (or a double-click) writes the report
''' file from the database and starts it.
''' </summary>
Public Class frmReportSelection

    Private Sub frmReportSelection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Daten_Laden()
    End Sub

    Private Sub btnAktualisieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAktualisieren.Click
        Daten_Laden()
    End Sub

    Private Sub btnSchliessen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSchliessen.Click
        Close()
    End Sub

    Private Sub Daten_Laden()
        Try
            ' A failed load shows the message and keeps whatever list was bound before.
            ReportList.DataSource = Statushandling.Prozedur("dbo.sp_reportselection", "@mitarbeiternr", MitarbeiterNr, "@mandantnr", MandantNr)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub btnAusfuehren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAusfuehren.Click
        Report_Ausfuehren()
    End Sub

    Private Sub ReportList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportList.DoubleClick
        Report_Ausfuehren()
    End Sub

    Private Sub Report_Ausfuehren()
        ' Nothing can run before a load has succeeded.
        If ReportList.DataSource Is Nothing Then Exit Sub
        ' Reads reportNr from the grid's current row. An empty grid or a NULL key returns without
        ' running anything.
        Dim nr As Object = ReportList.Columns("reportNr").Value
        If nr Is Nothing OrElse IsDBNull(nr) Then Exit Sub
        ' The cursor is reset in Finally, so an error from Generate_Report does not leave the wait
        ' cursor showing.
        Me.Cursor = Cursors.WaitCursor
        Try
            DivFnkt.Generate_Report(CInt(nr), ReportList.Columns("dateiname").Value.ToString, "", ReportList.Columns("bezeichnung").Value.ToString, Me)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
