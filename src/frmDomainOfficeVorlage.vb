''' <summary>
''' Lists the office_vorlage table and offers two menu actions for the current row's
''' office_vorlagenr, both handled by frmImportOffice2010. MenuItem4 shows that form as a dialog.
''' MenuItem5 only calls its Get_From_DB_Office_2010 and never shows it. Both stop when the row has
''' no key.
''' </summary>
Public Class frmDomainOfficeVorlage

    Private Sub frmDomainOfficeVorlage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TableName = "office_vorlage"
    End Sub

    ''' <summary>
    ''' The template file of the current row is stored under its office_vorlagenr
    ''' (Office2010_Vorlage_datei), which the document creation reads.
    ''' </summary>
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        If Aktuelle_Vorlagenr() = 0 Then Exit Sub
        Dim f As New frmImportOffice2010(Aktuelle_Vorlagenr())
        f.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        f.Dispose()
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        If Aktuelle_Vorlagenr() = 0 Then Exit Sub
        Dim f As New frmImportOffice2010(Aktuelle_Vorlagenr())
        f.Get_From_DB_Office_2010()
        f.Dispose()
    End Sub

    Private Function Aktuelle_Vorlagenr() As Integer
        Dim key As Object = DomainList.Columns("office_vorlagenr").Value
        ' A row without a key, or with a DBNull key, gives 0, and both menu handlers treat 0 as
        ' "no row".
        If key Is Nothing OrElse IsDBNull(key) Then Return 0
        Return CInt(key)
    End Function

End Class
