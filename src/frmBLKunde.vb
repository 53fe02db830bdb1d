''' <summary>
''' Edits the rows of the "blkunde" table for the current MandantNr in a grid. The load handler
''' fills DataSet1 through SqlDataAdapter1 and binds the grid. Grid events stamp defaults, change
''' data and new keys into the bound rows. The Save button and the closing handler both write
''' pending changes back through Save_Data, and closing stays blocked when saving fails or the user
''' cancels.
''' </summary>
Public Class frmBLKunde

    Private Sub frmBLKunde_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DomainList.ScrollTips = True
        ' TableName is set before binding because it also serves as the DataMember and as the
        ' table name passed to the key generator when a new row gets its key.
        TableName = "blkunde"
        Dim oDBC As New EDOKA.DB_Connection
        SqlConnection1.ConnectionString = sConnectionString
        ' Clearing first keeps a repeated load from adding a second @mandantnr parameter.
        SqlDataAdapter1.SelectCommand.Parameters.Clear()
        SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@mandantnr", MandantNr)
        SqlDataAdapter1.Fill(DataSet1)
        DomainList.DataSource = DataSet1.Tables(0)
        DomainList.DataMember = TableName
        SpaltenTitel_Aktualisieren(DataSet1)

    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Buttons are matched by their position, so reordering the toolbar changes which action
        ' runs.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0 'Close
                Me.Close()
            Case 1 'Save
                Save_Data()
        End Select
    End Sub

    Private Sub frmClose(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim oRes As MsgBoxResult
        ' With no pending changes the form closes without a prompt.
        If DataSet1.HasChanges Then
            oRes = MyMsg.Show_MessageYesNoCancel(2)
            If oRes = MsgBoxResult.No Then
                e.Cancel = False
            End If
            If oRes = MsgBoxResult.Yes Then
                If Save_Data() Then
                    e.Cancel = False
                Else
                    e.Cancel = True
                End If
            End If
            If oRes = MsgBoxResult.Cancel Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Function Save_Data() As Boolean
        ' The result stays True unless the update throws. Then message 902 is shown and False is
        ' returned, which frmClose uses to keep the form open.
        Save_Data = True
        Try
            SqlDataAdapter1.Update(DataSet1)
        Catch ex As Exception
            MsgBox(MyMsg.Get_Meldungstext(902))
            Save_Data = False
        End Try
    End Function

    Private Sub DomainList_AfterInsert(ByVal sender As Object, ByVal e As System.EventArgs) Handles DomainList.AfterInsert
        Try
            ' Columns are found by DataField, not by position, so a new row gets partnertyp 1 and
            ' both flags 0 whatever the column order. Any error here is silently ignored.
            For Ind1 As Integer = 0 To DomainList.Columns.Count - 1
                If DomainList.Columns(Ind1).DataField = "partnertyp" Then
                    DomainList.Columns(Ind1).Value = 1
                End If
                If DomainList.Columns(Ind1).DataField = "bl_periodische_auslieferung" Then
                    DomainList.Columns(Ind1).Value = 0
                End If
                If DomainList.Columns(Ind1).DataField = "banklagernd_erklaerung" Then
                    DomainList.Columns(Ind1).Value = 0
                End If
            Next
        Catch
        End Try
    End Sub

    Private Sub domainlist_aftercellupdate(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs) Handles DomainList.AfterColUpdate
        Try
            For Ind1 As Integer = 0 To DomainList.Columns.Count - 1
                If DomainList.Columns(Ind1).DataField = "mutiert_am" Then
                    DomainList.Columns(Ind1).Value = Now
                End If
                If DomainList.Columns(Ind1).DataField = "mutierer" Then
                    DomainList.Columns(Ind1).Value = MitarbeiterNr
                End If
                If DomainList.Columns(Ind1).DataField = "partnertyp" Then
                    DomainList.Columns(Ind1).Value = 1
                End If
            Next
            ' Column 0 holds the key. A row still lacking one takes the next key from get_dbkey
            ' for TableName and is stamped with MandantNr. Later edits see a non-null key, so this
            ' runs once per row.
            If DomainList.Columns(0).Value Is System.DBNull.Value Then
                Dim MyKey As New edokadb.clsMyKey_Tabelle
                Try
                    MyKey.cpMainConnectionProvider = conn
                    Dim mykeyvalue As Long = MyKey.get_dbkey(TableName)
                    DomainList.Columns(0).Value = mykeyvalue
                    For Ind1 As Integer = 0 To DomainList.Columns.Count - 1
                        If DomainList.Columns(Ind1).DataField = "mandantnr" Then
                            DomainList.Columns(Ind1).Value = MandantNr
                        End If
                    Next
                Catch ex As Exception
                    MsgBox(ex.Message)
                Finally
                    ' Disposing in Finally releases the key object even when key generation
                    ' throws.
                    MyKey.Dispose()
                End Try
            End If
        Catch
        End Try
    End Sub
End Class
