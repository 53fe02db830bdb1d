''' <summary>
''' Zeigt die Werte, mit denen das Dokument gefüllt wird (WordData aus SP_Dokumentwerte), und lässt sie vor dem
''' Füllen ändern. isOk: 1 = Dokument vervollständigen, 2 = zurück zur Dokumentbearbeitung, 0 = verwerfen.
''' </summary>
Public Class frmDokumentwerte

    Public WordData As DataTable
    ''' <summary>
    ''' Stays -1 if the form is closed in another way than with the three buttons.
    ''' </summary>
    Public isOk As Integer = -1

    Private Sub frmDokumentwerte_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The grid is bound to the caller's table itself, so edits made here end up in WordData.
        DokWertList.DataSource = WordData
        For i As Integer = 0 To DokWertList.Columns.Count - 1
            ' Matching is case-insensitive, so only the columns feldname and xvalue are shown;
            ' feldname is locked and xvalue can be edited.
            Select Case LCase(DokWertList.Columns(i).DataField)
                Case "feldname"
                    DokWertList.Columns(i).Caption = "Feld"
                    DokWertList.Splits(0).DisplayColumns(i).Width = 200
                    DokWertList.Splits(0).DisplayColumns(i).Locked = True
                Case "xvalue"
                    DokWertList.Columns(i).Caption = "Wert"
                    DokWertList.Splits(0).DisplayColumns(i).Width = 330
                Case Else
                    DokWertList.Splits(0).DisplayColumns(i).Visible = False
            End Select
        Next
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Commits the cell that is still being edited, so its value reaches WordData before the
        ' form closes.
        DokWertList.Update()
        isOk = 1
        Me.Close()
    End Sub

    Private Sub btnZurueck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZurueck.Click
        isOk = 2
        Me.Close()
    End Sub

    Private Sub btnVerwerfen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerwerfen.Click
        isOk = 0
        Me.Close()
    End Sub

End Class
