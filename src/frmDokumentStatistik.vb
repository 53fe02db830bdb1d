''' <summary>
''' How many documents of each document type of the tenant were created in a period.
''' </summary>
Public Class frmDokumentStatistik

    ''' <summary>
    ''' The period starts as January 1 of the current year and ends today, and the list is loaded
    ''' once as soon as the form opens.
    ''' </summary>
    Private Sub frmDokumentStatistik_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dtVon.Value = New Date(Today.Year, 1, 1)
        dtBis.Value = Today
        Daten_Laden()
    End Sub

    Private Sub btnAnzeigen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnzeigen.Click
        Daten_Laden()
    End Sub

    Private Sub Daten_Laden()
        Me.Cursor = Cursors.WaitCursor
        Try
            ' Only the date parts of both pickers are passed, so the time of day never narrows the
            ' period. The result replaces the grid's whole data source.
            StatistikList.DataSource = Statushandling.Prozedur("dbo.sp_dokumentstatistik", "@von", dtVon.Value.Date, "@bis", dtBis.Value.Date, "@mandantnr", MandantNr)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
