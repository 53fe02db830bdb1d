' Loads the Objektbezeichnung rows for the current Mandant into DataSet1, shows them in the bound
' DomainList and writes edits back through the same adapter. The toolbar, the menu item and the
' closing check all save through Save_Data. Closing with unsaved changes asks whether to save,
' discard or stay.
Imports System.ComponentModel

Public Class frmDomainObjektbezeichnung

   Public Sub New()
      MyBase.New()

      'This call is required by the Windows Form Designer.
      InitializeComponent()

      'Add any initialization after the InitializeComponent() call

   End Sub

    Private Sub cldDomainBerechtigung_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Tabellenname festlegen
        Me.TableName = "Objektbezeichnung"

        Dim dbConnection As New EDOKA.DB_Connection

        Me.SqlConnection1.ConnectionString = Globals.sConnectionString

        ' Clearing first keeps a repeated Load from adding a second @mandantnr parameter. The
        ' connection string and parameter must be set before Fill runs.
        Me.SqlDataAdapter1.SelectCommand.Parameters.Clear()
        Me.SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@mandantnr", Globals.MandantNr)


        Me.SqlDataAdapter1.Fill(Me.DataSet1)
        Me.DomainList.DataSource = Me.DataSet1
        Me.DomainList.DataMember = Me.TableName
        Me.SpaltenTitel_Aktualisieren(Me.DataSet1)

    End Sub

    Private Sub ToolBar1_ButtonClick( _
                  ByVal sender As System.Object, _
                  ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs _
                  ) Handles ToolBar1.ButtonClick

        Dim itemIndex As Integer

        itemIndex = ToolBar1.Buttons.IndexOf(e.Button)

        ' The button's position picks the action: index 0 closes, which runs the unsaved-changes
        ' check in frmClose. Index 1 saves, and any other button does nothing.
        Select Case itemIndex
            Case 0
                Me.Close()
            Case 1
                Me.Save_Data()
        End Select

    End Sub

    Private Sub MenuItem3_Click( _
      ByVal sender As System.Object, _
      ByVal e As System.EventArgs _
      ) Handles MenuItem3.Click

        Me.Save_Data()

    End Sub


    Private Sub frmClose(ByVal sender As Object, _
        ByVal e As CancelEventArgs) Handles MyBase.Closing

        ' Without pending changes the form closes without asking.
        If Me.DataSet1.HasChanges = True Then

            Dim isave As MsgBoxResult

            isave = Globals.MyMsg.Show_MessageYesNoCancel(2)

            If isave = MsgBoxResult.No Then
                e.Cancel = False
            End If

            If isave = MsgBoxResult.Yes Then
                If Me.Save_Data() = True Then
                    e.Cancel = False
                Else 'Save failed.
                    ' Keeps the form open so unsaved edits are not lost.
                    e.Cancel = True
                End If
            End If

            If isave = MsgBoxResult.Cancel Then
                e.Cancel = True
            End If

        End If
    End Sub

    Private Function Save_Data() As Boolean

        Dim back As Boolean = True

        Try
            ' Any exception from Update shows message 902 and returns False, which frmClose uses
            ' to cancel closing.
            Me.SqlDataAdapter1.Update(Me.DataSet1)
        Catch ex As Exception
            MsgBox(Globals.MyMsg.Get_Meldungstext(902))
            Return False
        End Try

        Return back

    End Function
End Class
