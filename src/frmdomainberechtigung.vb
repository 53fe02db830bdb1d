' Lists and edits the "berechtigung" rows of the current mandant in a grid bound to DataSet1,
' writing edits back through SqlDataAdapter1. When the form closes with pending changes, the user
' is asked, and Save_Data's result decides whether the form may close.
Imports ElneVex.EDOKA

Public Class frmDomainBerechtigung
    Inherits ElneVex._frmDomainEditor

    Private Sub cldDomainBerechtigung_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        TableName = "berechtigung"

        Dim oDB As New DB_Connection
        SqlConnection1.ConnectionString = Globals.sConnectionString

        ' Clearing first leaves exactly one @mandantnr parameter, so a repeated load cannot add a
        ' duplicate.
        SqlDataAdapter1.SelectCommand.Parameters.Clear()
        SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@mandantnr", Globals.MandantNr)

        SqlDataAdapter1.Fill(DataSet1)

        DomainList.DataSource = DataSet1
        DomainList.DataMember = TableName
        SpaltenTitel_Aktualisieren(DataSet1)

    End Sub


    Private Sub frmClose(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        If DataSet1.HasChanges() Then

            Dim msg As MsgBoxResult
            msg = Globals.MyMsg.Show_MessageYesNoCancel(2)

            If msg = MsgBoxResult.No Then e.Cancel = False
            ' Yes closes the form only when the save succeeds, so failed edits stay open for
            ' correction.
            If msg = MsgBoxResult.Yes Then
                If Save_Data() = True Then
                    e.Cancel = False
                Else
                    e.Cancel = True
                End If
            End If
            If msg = MsgBoxResult.Cancel Then e.Cancel = True

        End If

    End Sub


    Public Overrides Function Save_Data() As Boolean

        ' The result stays True unless Update throws.
        Save_Data = True

        Try
            SqlDataAdapter1.Update(DataSet1)

        Catch ex As Exception
            MsgBox(Globals.MyMsg.Get_Meldungstext(902))
            Save_Data = False
        End Try

    End Function


End Class
