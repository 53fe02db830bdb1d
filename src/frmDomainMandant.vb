' Editor form for the Mandant table: on load it fills DataSet1 through SqlDataAdapter1, binds
' DomainList to it and sets the column titles. When the form closes with unsaved changes, the user
' is asked whether to save, and Save_Data writes the changes back through the same adapter.
Imports ElneVex.EDOKA

Public Class frmDomainMandant
    Inherits _frmDomainEditor

    Private Sub frmDomainMandant_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        TableName = "Mandant"
        Dim oDBConnection As New DB_Connection
        ' Replaces the designer's connection string and must be set before Fill.
        SqlConnection1.ConnectionString = sConnectionString
        SqlDataAdapter1.Fill(DataSet1)
        DomainList.DataSource = DataSet1
        DomainList.DataMember = TableName
        'Titeldefinition Zuordnungstabelle--
        SpaltenTitel_Aktualisieren(DataSet1)
    End Sub

    Private Sub frmClose(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' With no pending changes the form closes without asking.
        If DataSet1.HasChanges Then
            Dim _erg As MsgBoxResult = MyMsg.Show_MessageYesNoCancel(Meldungsnummer.FraSaveQuery)
            ' No closes the form and discards the edits.
            If _erg = MsgBoxResult.No Then
                e.Cancel = False
            End If
            If _erg = MsgBoxResult.Yes Then
                ' If saving fails, the form stays open so the edits are not lost.
                If Save_Data() Then
                    e.Cancel = False
                Else
                    e.Cancel = True
                End If
            End If
            If _erg = MsgBoxResult.Cancel Then
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns False only when Update throws; the error text is shown first.
    ''' </summary>
    Public Overrides Function Save_Data() As Boolean
        Save_Data = True
        Try
            SqlDataAdapter1.Update(DataSet1)
        Catch ex As Exception
            MsgBox(MyMsg.Get_Meldungstext(Meldungsnummer.DatenSpeicherFehler))
            Save_Data = False
        End Try
    End Function

End Class
