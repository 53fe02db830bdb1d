' Loads the "grund" rows for the current mandant into DataSet1 through SqlDataAdapter1, binds them
' to the DomainList grid and writes edits back with the same adapter. The toolbar's first button
' closes the form and its second saves. Closing with unsaved changes asks whether to save, and a
' failed save keeps the form open.
Partial Public Class frmDomainGrund

#Region "Deklarationen"

#End Region
#Region "Formfunktionen"

    Private Sub frmDomainMandant_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The grid's DataMember below binds to this table name, so it must be set before binding.
        TableName = "grund"
        Dim cn As EDOKA.DB_Connection


        SqlConnection1.ConnectionString = Globals.sConnectionString

        ' Fill opens the connection and closes it again after loading.

        '****************************Daten mit Adapter laden

        ' *********************************************************************
        ' Parameter des Adapters setzen
        '
        SqlDataAdapter1.SelectCommand.Parameters.Clear()
        ' Clearing first leaves exactly one @mandantnr parameter, holding the current
        ' Globals.MandantNr.
        SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@mandantnr", Globals.MandantNr)
        ' *********************************************************************
        SqlDataAdapter1.Fill(DataSet1)

        DomainList.DataSource = DataSet1
        DomainList.DataMember = TableName
        SpaltenTitel_Aktualisieren(DataSet1)
        ' The ist_in_dll column is shown as a checkbox, and new rows start unchecked.
        For i As Integer = 0 To DomainList.Columns.Count - 1
            If DomainList.Columns(i).DataField = "ist_in_dll" Then
                DomainList.Columns(i).ValueItems.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.CheckBox
                DomainList.Columns(i).DefaultValue = False
            End If
        Next
    End Sub
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

        ' Buttons are chosen by their position, so reordering the toolbar changes which action
        ' runs.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0
                Me.Close()
            Case 1
                Save_Data()

        End Select
    End Sub

    ''' <summary>
    ''' Answering No lets the form close and drops the pending changes; Cancel or a failed save
    ''' stops the close.
    ''' </summary>
    Private Sub frmClose(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If DataSet1.HasChanges Then
            Dim result As MsgBoxResult = Globals.MyMsg.Show_MessageYesNoCancel(2)
            If result = MsgBoxResult.No Then
                e.Cancel = False
            End If
            If result = MsgBoxResult.Yes Then
                If Save_Data() Then
                    e.Cancel = False
                Else
                    e.Cancel = True
                End If
            End If
            If result = MsgBoxResult.Cancel Then
                e.Cancel = True
            End If


        End If
    End Sub

    ''' <summary>
    ''' Returns False after showing message 902 when the adapter update throws.
    ''' </summary>
    Private Function Save_Data() As Boolean
        Dim succeeded As Boolean = True

        Try
            SqlDataAdapter1.Update(DataSet1)

        Catch ex As Exception
            MsgBox(Globals.MyMsg.Get_Meldungstext(902))
            succeeded = False
        End Try
        Return succeeded

    End Function

#End Region

End Class
