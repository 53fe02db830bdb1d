Imports C1.Win.C1TrueDBGrid

''' <summary>What the sysadmin forms with several link grids (frmDomainMitarbeiter, frmDomainDokumenttypDetail) do alike.</summary>
Friend Module Listenhilfen

    ''' <summary>Captions, widths, locks and check boxes of a grid from table Spalten; a column without width is hidden.</summary>
    Friend Sub Spalten_Formatieren(ByVal grid As C1TrueDBGrid, ByVal tabelle As String)
        Dim spalte As New Tabellenspalte
        Dim i As Integer
        spalte.Tabelle = tabelle
        For i = 0 To grid.Columns.Count - 1
            spalte.Feld = grid.Columns(i).DataField
            spalte.getspalte()
            grid.Columns(i).Caption = spalte.spaltenname
            If spalte.ColWith = 0 Then
                grid.Splits(0).DisplayColumns(i).Visible = False
            Else
                grid.Splits(0).DisplayColumns(i).Width = spalte.ColWith
            End If
            If spalte.locked Then grid.Splits(0).DisplayColumns(i).Locked = True
            If spalte.AlsHacken Or grid.Columns(i).DataField = "aktiv" Then
                grid.Columns(i).ValueItems.Presentation = PresentationEnum.CheckBox
            End If
        Next
    End Sub

    ''' <summary>Shows the text columns of table t (key in its first column) instead of the number in column feld.</summary>
    Friend Sub Nachschlagen(ByVal grid As C1TrueDBGrid, ByVal feld As String, ByVal t As DataTable, ByVal ParamArray texte() As String)
        If t Is Nothing OrElse Not texte.All(Function(s) t.Columns.Contains(s)) Then Exit Sub
        Dim i As Integer
        For i = 0 To grid.Columns.Count - 1
            If grid.Columns(i).DataField = feld Then
                grid.Columns(i).ValueItems.Values.Clear()
                For Each r As DataRow In t.Rows
                    Dim anzeige As String = ""
                    For Each s As String In texte
                        anzeige = Trim(anzeige & " " & r(s) & "")
                    Next
                    grid.Columns(i).ValueItems.Values.Add(New ValueItem(CStr(r(0)), anzeige))
                Next
                grid.Columns(i).ValueItems.Translate = True
            End If
        Next
    End Sub

    ''' <summary>Takes a pending cell edit of the grid into its table.</summary>
    Friend Sub Uebernehmen(ByVal grid As DataGridView)
        grid.EndEdit()
        If grid.DataSource IsNot Nothing AndAlso grid.BindingContext IsNot Nothing Then
            grid.BindingContext(grid.DataSource).EndCurrentEdit()
        End If
    End Sub

End Module
