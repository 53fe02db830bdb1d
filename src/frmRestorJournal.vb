''' <summary>
''' The restore journal, newest first: which problem documents were saved to the database or
''' dropped, by whom (clsPerformance.Insert_DocRestore writes it).
''' </summary>
Public Class frmRestorJournal

    Private Sub frmRestorJournal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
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
            JournalList.DataSource = Statushandling.Prozedur("dbo.sp_dokumentrestore", "@mitarbeiternr", MitarbeiterNr, "@meldung", "", "@fnkt", 2)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

End Class
