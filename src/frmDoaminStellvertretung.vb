Public Class frmDoaminStellvertretung

    Private Sub frmDoaminStellvertretung_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TableName = "stellvertretung"
    End Sub

    ''' <summary>
    ''' After the base has loaded the table, the vertretene employee and the deputy are shown by
    ''' name and chosen from the employees.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        If DomainList.DataSource Is Nothing Then Exit Sub
        Dim ma As New Sysadmin.DomainTable("mitarbeiter", 0, "")
        Dim spalte As String
        For Each spalte In New String() {"mitarbeiternr", "stellvertreter"}
            Dim row As DataRow
            For Each row In ma.Tabledata.Tables(0).Rows
                Dim vi As New C1.Win.C1TrueDBGrid.ValueItem
                vi.Value = row("mitarbeiternr")
                vi.DisplayValue = Trim(row("name").ToString & " " & row("vorname").ToString)
                DomainList.Columns(spalte).ValueItems.Values.Add(vi)
            Next
            DomainList.Columns(spalte).ValueItems.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox
            DomainList.Columns(spalte).ValueItems.Translate = True
        Next
        ma.dispose()
    End Sub

End Class
