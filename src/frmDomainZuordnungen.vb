' Loads the rows of the zuordnung table for the current mandant into DataSet1, shows them in the
' bound grid, and writes edits back through the same adapter. The toolbar, the menu item and the
' closing handler all save through Save_Data. Its Boolean result decides whether the form may
' close.
Imports EDOKALib.Common

Public Class frmDomainZuordnungen

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub cldDomainBerechtigung_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.TableName = "zuordnung"

        Dim objDB As New EDOKA.DB_Connection

        ' Inhalt aus Settings/Appl.Config - EDOKA.Connection
        Me.SqlConnection1.ConnectionString = ElneVex.Globals.sConnectionString
        Me.SqlConnection2.ConnectionString = ElneVex.Globals.sConnectionString

        ' Clearing first leaves the select command with exactly one @mandantnr parameter before
        ' Fill runs.
        Me.SqlDataAdapter1.SelectCommand.Parameters.Clear()

        Me.SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@mandantnr", ElneVex.Globals.MandantNr)

        Me.SqlDataAdapter1.Fill(Me.DataSet1)
        Me.DomainList.DataSource = Me.DataSet1
        Me.DomainList.DataMember = Me.TableName
        Me.SpaltenTitel_Aktualisieren(Me.DataSet1)

    End Sub

    Private Overloads Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Select Case Me.ToolBar1.Buttons.IndexOf(e.Button)
            Case 0 'Save and Exit Icon
                ' No save happens here: Close raises the Closing handler below, which asks about
                ' saving only when the dataset has pending changes.
                Me.Close()
            Case 1 'Save Icon
                Me.Save_Data()
        End Select
    End Sub

    Private Overloads Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Me.Save_Data()
    End Sub

    Private Sub frmClose(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If Me.DataSet1.HasChanges Then
            ' A No answer closes without writing, Yes closes only after a successful save, and
            ' Cancel keeps the form open.
            Select Case Globals.MyMsg.Show_MessageYesNoCancel(2)
                Case MsgBoxResult.No    'Save Changes?
                    e.Cancel = False    'Don't Save Changes and Exit
                Case MsgBoxResult.Yes   'Save Changes?
                    If Me.Save_Data = True Then
                        e.Cancel = False    'Save Changes and Exit
                    Else
                        ' A failed save keeps the form open, so the pending edits stay in DataSet1
                        ' and can be saved again.
                        e.Cancel = True     'Cancel Exit / SaveError
                    End If
                Case MsgBoxResult.Cancel
                    e.Cancel = True     'Cancel Exit
            End Select
        End If
    End Sub

    Private Function Save_Data() As Boolean
        Dim result As Boolean = True

        Try
            ' On any exception, message 902 is shown and False is returned, and the unsaved rows
            ' stay pending.
            Me.SqlDataAdapter1.Update(Me.DataSet1)
        Catch ex As Exception
            MsgBox(Globals.MyMsg.Get_Meldungstext(902))
            result = False
        End Try
        Return result
    End Function
End Class
