' Keeps a five-item checked list in step with the permission fields of the current row in
' TBBottom. Checking an item writes the new check state into the matching field and stamps the row
' with the time and MitarbeiterNr. CheckedListbox1_Selectedvalues works the other way and loads
' the row's field values into the items. The shared flag Set_Selected_Values is raised during that
' load so the ItemCheck handler does not write the load's own changes back into the row.
Partial Public Class frmRolleDokumentTyp
    Inherits System.Windows.Forms.Form

    Private Sub CheckedListBox1_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles CheckedListBox1.ItemCheck

        ' Skips the write-back while the list is being filled from the row; without it, loading
        ' would overwrite the fields and stamp mutation data.
        If Set_Selected_Values Then Exit Sub

        Dim iRow As Int32
        Dim ID As Long

        ' SelectedValue picks the field, not e.Index. Values 1 to 5 map to anzeigen, erstellen,
        ' bearbeiten, loeschen and abschliessen; any other value changes no permission field, but
        ' the row is still stamped below.
        Select Case CheckedListBox1.SelectedValue
            Case 1
                For iRow = 0 To TBBottom.Columns.Count - 1
                    If TBBottom.Columns(iRow).DataField = "anzeigen" Then
                        ' e.NewValue is a CheckState, so the column receives Unchecked (0),
                        ' Checked (1) or Indeterminate (2) rather than a Boolean.
                        TBBottom.Columns(iRow).Value = e.NewValue
                    End If
                Next
            Case 2
                For iRow = 0 To TBBottom.Columns.Count - 1
                    If TBBottom.Columns(iRow).DataField = "erstellen" Then
                        TBBottom.Columns(iRow).Value = e.NewValue
                    End If
                Next
            Case 3
                For iRow = 0 To TBBottom.Columns.Count - 1
                    If TBBottom.Columns(iRow).DataField = "bearbeiten" Then
                        TBBottom.Columns(iRow).Value = e.NewValue
                    End If
                Next
            Case 4
                For iRow = 0 To TBBottom.Columns.Count - 1
                    If TBBottom.Columns(iRow).DataField = "loeschen" Then
                        TBBottom.Columns(iRow).Value = e.NewValue
                    End If
                Next
            Case 5
                For iRow = 0 To TBBottom.Columns.Count - 1
                    If TBBottom.Columns(iRow).DataField = "abschliessen" Then
                        TBBottom.Columns(iRow).Value = e.NewValue
                    End If
                Next
        End Select

        ' Runs for every check change that is not suppressed, recording the current time and
        ' MitarbeiterNr on the row.
        For iRow = 0 To TBBottom.Columns.Count - 1
            If TBBottom.Columns(iRow).DataField = "mutiert_am" Then
                TBBottom.Columns(iRow).Value = Now()
            End If
            If TBBottom.Columns(iRow).DataField = "mutierer" Then
                TBBottom.Columns(iRow).Value = MitarbeiterNr
            End If
        Next

    End Sub

    ''' <summary>
    ''' Clears all five items first, so a field absent from the columns leaves its item unchecked.
    ''' Indexes 0 to 4 follow the same field order as the handler's cases 1 to 5.
    ''' </summary>
    Private Sub CheckedListbox1_Selectedvalues()
        Set_Selected_Values = True
        CheckedListBox1.SetItemChecked(0, False)
        CheckedListBox1.SetItemChecked(1, False)
        CheckedListBox1.SetItemChecked(2, False)
        CheckedListBox1.SetItemChecked(3, False)
        CheckedListBox1.SetItemChecked(4, False)
        ' An exception ends the scan, and items not yet reached stay unchecked.
        Try
            Dim iRow As Int32

            For iRow = 0 To TBBottom.Columns.Count - 1
                If TBBottom.Columns(iRow).DataField = "anzeigen" Then
                    ' Text that does not convert to Boolean leaves only that item unchecked.
                    CheckedListBox1.SetItemChecked(0, ToChecked(TBBottom.Columns(iRow).Text))
                End If
                If TBBottom.Columns(iRow).DataField = "erstellen" Then
                    CheckedListBox1.SetItemChecked(1, ToChecked(TBBottom.Columns(iRow).Text))
                End If
                If TBBottom.Columns(iRow).DataField = "bearbeiten" Then
                    CheckedListBox1.SetItemChecked(2, ToChecked(TBBottom.Columns(iRow).Text))
                End If
                If TBBottom.Columns(iRow).DataField = "loeschen" Then
                    CheckedListBox1.SetItemChecked(3, ToChecked(TBBottom.Columns(iRow).Text))
                End If
                If TBBottom.Columns(iRow).DataField = "abschliessen" Then
                    CheckedListBox1.SetItemChecked(4, ToChecked(TBBottom.Columns(iRow).Text))
                End If
            Next
        Catch
            'ignorieren
        End Try
        ' Lowered after the Try block, so the handler resumes even when loading failed.
        Set_Selected_Values = False
    End Sub

    ''' <summary>
    ''' CBool turns "True" or "1" into True and "0" into False; text it cannot convert, such as
    ''' "abc", yields False instead of throwing.
    ''' </summary>
    Private Function ToChecked(ByVal s As String) As Boolean
        Try
            Return CBool(s)
        Catch
            Return False
        End Try
    End Function

End Class
