' Loads the "anwendung" rows for the current MandantNr into DataSet1, binds them to DomainList and
' writes edits back through the same SqlDataAdapter1. Load fills the data before binding and
' retitling columns. On closing, pending changes trigger a prompt, and a failed Save_Data keeps
' the form open.
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports C1.Win.C1TrueDBGrid

Public Class frmDomainAnwendung
    Inherits ElneVex._frmDomainEditor
#Region "Code zur Form"

    Private Sub cldDomainBerechtigung_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' DataMember below reads this table name, so it must be set first.
        Me.TableName = "anwendung"

        Dim clObj As New ElneVex.EDOKA.DB_Connection()

        ' DB-Connection
        Me.SqlConnection1.ConnectionString = sConnectionString

        ' SelectCommand
        Me.SqlDataAdapter1.SelectCommand.Parameters.Clear()
        ' Clearing first means a repeated load cannot add a second @mandantnr parameter.
        Me.SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@mandantnr", MandantNr)

        ' Daten holen
        Me.SqlDataAdapter1.Fill(Me.DataSet1)

        ' Datenquelle aufbauen
        Me.DomainList.DataSource = Me.DataSet1
        Me.DomainList.DataMember = Me.TableName

        ' Spaltennamen ändern
        Call SpaltenTitel_Aktualisieren(Me.DataSet1)

    End Sub

    Private Sub frmClose(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' With no pending changes the form closes without asking.
        If Me.DataSet1.HasChanges = True Then
            Dim mMsgRet As MsgBoxResult = MyMsg.Show_MessageYesNoCancel(2)
            If mMsgRet = MsgBoxResult.No Then e.Cancel = False
            If mMsgRet = MsgBoxResult.Yes Then
                If Save_Data() = True Then
                    e.Cancel = False
                Else
                    ' A failed save cancels the close so the unsaved edits stay on screen.
                    e.Cancel = True
                End If
            End If
            If mMsgRet = MsgBoxResult.Cancel Then e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Daten Speichern
    ''' </summary>
    ''' <returns>Boolean</returns>
    Public Overrides Function Save_Data() As Boolean
        Save_Data = True

        Try
            ' Any exception from the adapter shows message 902 and returns False instead of
            ' propagating.
            Me.SqlDataAdapter1.Update(Me.DataSet1)
        Catch ex As Exception
            MsgBox(MyMsg.Get_Meldungstext(902))
            Save_Data = False
        End Try

    End Function

#End Region

End Class
