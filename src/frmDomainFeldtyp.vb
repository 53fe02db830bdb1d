' Loads the Feldtyp rows for the current MandantNr into DataSet1 through SqlDataAdapter1 and shows
' them in an editable grid. The load handler runs the query, binds the grid and sets defaults for
' new rows. The toolbar and the menu both write edits back through the same adapter, and closing
' the form asks about any unsaved changes.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Core
Imports clsMessages
Public Class frmDomainFeldtyp

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub frmDomainFeldtyp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TableName = "Feldtyp"
        Dim oConnection = New DB_Connection
        SqlConnection1.ConnectionString = sConnectionString
        ' Clearing first means a repeated load does not add @mandantnr a second time to the same
        ' command.
        SqlDataAdapter1.SelectCommand.Parameters.Clear()
        SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@mandantnr", MandantNr)
        SqlDataAdapter1.Fill(DataSet1)
        DomainList.DataSource = DataSet1
        DomainList.DataMember = TableName
        SpaltenTitel_Aktualisieren(DataSet1)
        Dim i As Integer
        ' Each new grid row starts with oledb checked and with odbc and sqlclient unchecked.
        For i = 0 To DomainList.Columns.Count - 1

            If DomainList.Columns.Item(i).DataField = "odbc" Then

                DomainList.Columns.Item(i).DefaultValue = False

            End If

            If DomainList.Columns.Item(i).DataField = "oledb" Then

                DomainList.Columns.Item(i).DefaultValue = True

            End If

            If DomainList.Columns.Item(i).DataField = "sqlclient" Then

                DomainList.Columns.Item(i).DefaultValue = False

            End If

        Next
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' The button's position picks the action: 0 closes the form, which runs the Closing check,
        ' and 1 saves.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0
                Me.Close()
            Case 1
                Save_Data()
        End Select
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Save_Data()
    End Sub

    ''' <summary>
    ''' Returns False after showing message 902, which leaves the changes pending so the Closing
    ''' handler can keep the form open.
    ''' </summary>
    Private Function Save_Data() As Boolean
        Save_Data = True
        Try
            SqlDataAdapter1.Update(DataSet1)
        Catch ex As Exception
            MsgBox(MyMsg.Get_Meldungstext(902))
            Save_Data = False

        End Try
    End Function


    ''' <summary>
    ''' Yes closes only after a successful save, No closes and drops the edits, and Cancel keeps the
    ''' form open.
    ''' </summary>
    Private Sub frmDomainSteuerbefehl_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        If DataSet1.HasChanges = True Then
            Dim answer = MyMsg.Show_MessageYesNoCancel(2)

            Select Case answer
                Case MsgBoxResult.No
                    e.Cancel = False
                Case MsgBoxResult.Yes
                    If Me.Save_Data() = True Then
                        e.Cancel = False
                    Else
                        e.Cancel = True
                    End If
                Case MsgBoxResult.Cancel
                    e.Cancel = True
            End Select
        End If
    End Sub

End Class
