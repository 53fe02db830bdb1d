' Shows the reportgruppe rows of the current Mandant in an editable grid and writes changes back.
' Load fills DataSet1 through SqlDataAdapter1, filtered by @mandantnr, and binds it to DomainList.
' On closing with unsaved changes, the user chooses whether to discard, save through Save_Data or
' stay.
Imports C1.Win.C1TrueDBGrid

Public Class frmDomainAuswertungsgruppe
    Inherits _frmDomainEditor

#Region "KopfDaten"

    Private Sub frmDomainMandant_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        TableName = "reportgruppe"

        Dim DBC As New EDOKA.DB_Connection

        SqlConnection1.ConnectionString = Globals.sConnectionString

        ' Clearing first leaves the select command with exactly one @mandantnr parameter.
        SqlDataAdapter1.SelectCommand.Parameters.Clear()
        SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@mandantnr", Globals.MandantNr)

        SqlDataAdapter1.Fill(DataSet1)
        DomainList.DataSource = DataSet1
        DomainList.DataMember = TableName

        SpaltenTitel_Aktualisieren(DataSet1)
    End Sub

#End Region

#Region "Close"
    Private Sub frmClose(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If DataSet1.HasChanges Then
            Select Case Globals.MyMsg.Show_MessageYesNoCancel(2)
                Case MsgBoxResult.No
                    e.Cancel = False

                Case MsgBoxResult.Yes
                    ' A failed save cancels closing, so the unsaved edits stay in the grid.
                    If Save_Data() Then e.Cancel = False Else e.Cancel = True

                Case MsgBoxResult.Cancel
                    e.Cancel = True

            End Select
        End If
    End Sub

#End Region

#Region "SaveData"

    Public Overrides Function Save_Data() As Boolean
        Dim bErfolg As Boolean = True

        Try
            SqlDataAdapter1.Update(DataSet1)

        Catch ex As System.Exception
            MsgBox(Globals.MyMsg.Get_Meldungstext(902))
            bErfolg = False

        End Try

        Return bErfolg

    End Function

#End Region

End Class
