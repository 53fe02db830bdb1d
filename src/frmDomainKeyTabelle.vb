' Shows the key_tabelle rows in DomainList for editing and writes changes back to the database.
' Load fills DataSet1 through SqlDataAdapter1, and Save_Data sends edits back through the same
' adapter. Toolbar button 1 and MenuItem3 both save, and closing the form with unsaved changes
' asks first.
Imports System.Windows.Forms
Imports Microsoft.VisualBasic

Public Class frmDomainKeyTabelle
    Inherits ElneVex._frmDomainEditor


#Region "Declarations"
#End Region


    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub


    Private Sub cldDomainBerechtigung_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' TableName is set first because DataMember below reads it.
        TableName = "key_tabelle"
        Dim DB As New EDOKA.DB_Connection


        ' Replaces the designer connection string at runtime; this must happen before Fill.
        SqlConnection1.ConnectionString = Globals.sConnectionString

        SqlDataAdapter1.Fill(DataSet1)
        DomainList.DataSource = DataSet1
        DomainList.DataMember = TableName


        SpaltenTitel_Aktualisieren(DataSet1)


    End Sub


    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

        ' Buttons are chosen by position: 0 closes, which runs frmClose's unsaved-changes check, 1
        ' saves, and any other index does nothing.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0      ' Schliessen
                Me.Close()
            Case 1      ' Speichern
                Save_Data()
        End Select

    End Sub


    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        'Speichern Tastatur
        Save_Data()

    End Sub
    Private Sub frmClose(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim ret As MsgBoxResult

        ' With no pending changes the form closes without a prompt.
        If DataSet1.HasChanges Then

            ret = Globals.MyMsg.Show_MessageYesNoCancel(2)

            'Speichern Nein
            If ret = MsgBoxResult.No Then e.Cancel = False

            'Speichern Ja
            If ret = MsgBoxResult.Yes Then
                If Save_Data() = True Then
                    e.Cancel = False
                Else
                    e.Cancel = True
                End If
            End If

            'Abbruch
            If ret = MsgBoxResult.Cancel Then e.Cancel = True

        End If


    End Sub


    Private Function Save_Data() As Boolean
        ' Returns True unless Update throws. On an error, message 902 is shown and False is
        ' returned, so frmClose keeps the form open.
        Save_Data = True


        'Update Database
        Try
            SqlDataAdapter1.Update(DataSet1)
        Catch ex As Exception
            MsgBox(Globals.MyMsg.Get_Meldungstext(902))
            Save_Data = False
        End Try

    End Function


End Class
