''' <summary>
''' Shows the bankinformation rows for the current MandantNr in DomainList and writes edits back: on
''' load the adapter fills DataSet1 and binds it, and on closing any pending changes can be saved
''' through Save_Data.
''' </summary>
Public Class frmDomainBankinformation
    Inherits _frmDomainEditor

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub cldDomainBerechtigung_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim db As New EDOKA.DB_Connection
        TableName = "bankinformation"

        SqlConnection1.ConnectionString = sConnectionString
        SqlDataAdapter1.SelectCommand.Parameters.Clear()
        ' Clearing first keeps a repeated load from adding a second @mandantnr.
        SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@mandantnr", MandantNr)
        SqlDataAdapter1.Fill(DataSet1)
        DomainList.DataSource = DataSet1
        DomainList.DataMember = TableName
        SpaltenTitel_Aktualisieren(DataSet1)
    End Sub

    Private Sub frmClose(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If DataSet1.HasChanges Then
            ' Yes closes only if the save succeeds, so a failed save keeps the form and its edits
            ' open.
            Select Case MyMsg.Show_MessageYesNoCancel(2)
                Case MsgBoxResult.No
                    e.Cancel = False
                Case MsgBoxResult.Yes
                    If Save_Data() = True Then
                        e.Cancel = False
                    Else
                        e.Cancel = True
                    End If
                Case MsgBoxResult.Cancel
                    e.Cancel = True
            End Select
        End If

    End Sub

    Public Overrides Function Save_Data() As Boolean
        Dim sReturn As Boolean = True

        Try
            ' Any exception shows message 902 and returns False, which makes frmClose cancel
            ' closing.
            SqlDataAdapter1.Update(DataSet1)
        Catch ex As Exception
            MsgBox(MyMsg.Get_Meldungstext(902))
            sReturn = False
        End Try
        Return sReturn
    End Function


End Class
