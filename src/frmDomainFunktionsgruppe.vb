' Loads the "funktionsgruppe" rows for the current MandantNr into DataSet1 and shows them in
' DomainList. The toolbar either closes the form or calls Save_Data, which writes pending DataSet1
' changes through SqlDataAdapter1. On closing with unsaved changes, the user chooses to discard,
' save or stay, and a failed save keeps the form open.
Imports System.ComponentModel

Public Class frmDomainFunktionsgruppe
    Inherits ElneVex._frmDomainEditor

    Private Sub frmDomainMandant_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        TableName = "funktionsgruppe"
        Dim DBConnection As New EDOKA.DB_Connection()

        SqlConnection1.ConnectionString = sConnectionString

        ' Clearing first stops a repeated load from adding a second @mandantnr parameter.
        SqlDataAdapter1.SelectCommand.Parameters.Clear()
        SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@mandantnr", MandantNr)

        SqlDataAdapter1.Fill(DataSet1)

        DomainList.DataSource = DataSet1
        ' TableName names the DataSet1 table the list binds to.
        DomainList.DataMember = TableName

        'Spaltentitel anpassen 
        SpaltenTitel_Aktualisieren(DataSet1)
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

        ' Actions depend on button position: index 0 closes, index 1 saves.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0
                Me.Close()
            Case 1
                Save_Data()
        End Select

    End Sub

    Private Sub frmClose(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If DataSet1.HasChanges() Then
            Dim result As MsgBoxResult
            result = MyMsg.Show_MessageYesNoCancel(2)
            ' No closes the form and discards the pending changes.
            If result = MsgBoxResult.No Then
                e.Cancel = False 'This will ensure that the form closes
            End If
            If result = MsgBoxResult.Yes Then
                'Save open changes und schliessen
                If Save_Data() Then e.Cancel = False Else e.Cancel = True
            End If
            If result = MsgBoxResult.Cancel Then e.Cancel = True
        End If

    End Sub

    Private Function Save_Data() As Boolean
        Dim bOK As Boolean = True

        Try
            ' Any exception is reported to the user and turned into a False result instead of
            ' being rethrown.
            SqlDataAdapter1.Update(DataSet1)
        Catch ex As Exception
            'Fehler
            MsgBox(MyMsg.Get_Meldungstext(902))
            bOK = False
        End Try

        Return (bOK)
    End Function

End Class
