''' <summary>
''' Edits the "Spalten" rows of the current mandant in a grid bound to DataSet1, filled by
''' SqlDataAdapter1. Edits are written back by Save_Data, which the toolbar, the menu and the
''' closing prompt all use. When the user closes with unsaved changes, the form stays open unless
''' they choose No or the save succeeds. A second menu entry lets the user pick a table name. It
''' first saves pending edits, then runs sp_update_spalten for that table and refills the grid from
''' the database.
''' </summary>
Public Class frmDomainSpalten
    Inherits _frmDomainEditor

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub frmDomainSpalten_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '---------------------------------------------------+
        ' Festlegen der Grids Eigenschaften                 |
        '---------------------------------------------------+
        Me.DomainList.AllowDelete = True
        Me.DomainList.ContextMenu = Me.ContextMenu1
        ' DataMember is set from this name below, so it must name the table the adapter fills into
        ' DataSet1.
        Me.TableName = "Spalten"

        ' über den Zweck dieses Aufrufes wird die Verbindung bestimmt
        Dim DBCon As New EDOKA.DB_Connection
        Me.SqlConnection1.ConnectionString = sConnectionString

        ' Interne Parameter ergänzen
        Me.SqlDataAdapter1.SelectCommand.Parameters.Clear()
        Me.SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@mandantnr", MandantNr)

        ' Grid mit Daten füllen
        Me.SqlDataAdapter1.Fill(Me.DataSet1)


        '-------------------------------------------+
        ' Festlegen DataSource für DomainList       |
        '-------------------------------------------+
        Me.DomainList.DataSource = Me.DataSet1
        Me.DomainList.DataMember = Me.TableName

        ' Überschriften Übersetzen
        Me.SpaltenTitel_Aktualisieren(Me.DataSet1)

        For iCnt As Integer = 0 To Me.DomainList.Columns.Count - 1
            ' Readonly cells show as checkboxes, and new rows start unchecked instead of null.
            If Me.DomainList.Columns(iCnt).DataField = "Readonly" Then
                Me.DomainList.Columns(iCnt).ValueItems.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.CheckBox
                Me.DomainList.Columns(iCnt).DefaultValue = False
            End If
        Next

    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Buttons are told apart by position: index 0 closes and index 1 saves, and any other
        ' button does nothing.
        Select Case Me.ToolBar1.Buttons.IndexOf(e.Button)
            Case 0  ' schliessen
                Me.Close()
            Case 1 '   Speichern
                Me.Save_Data()
        End Select
    End Sub
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Me.Save_Data()
    End Sub
    Private Sub frmClose(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        ' Wenn Data changed
        If Me.DataSet1.HasChanges Then
            Select Case Globals.MyMsg.Show_MessageYesNoCancel(2)
                Case MsgBoxResult.No
                    e.Cancel = False
                Case MsgBoxResult.Yes
                    ' Closing goes ahead only if the save reports success; a failed save keeps the
                    ' form open with its changes.
                    If Me.Save_Data Then
                        e.Cancel = False
                    Else
                        e.Cancel = True
                    End If
                Case MsgBoxResult.Cancel
                    e.Cancel = True
            End Select
        End If
    End Sub

    Private Function Save_Data() As Boolean
        ' The result stays True unless the update or the load_data call after it throws; either
        ' failure shows message 902 and returns False.
        Save_Data = True
        Try
            Me.SqlDataAdapter1.Update(Me.DataSet1)

            Dim Spaltentitel As New EDOKA.MySpaltenTitel
            Spaltentitel.load_data()

        Catch exp As Exception
            MsgBox(Globals.MyMsg.Get_Meldungstext(902))
            Save_Data = False
        End Try
    End Function

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim frm As New frmSysadminTableSelector
        Dim tablename As String

        tablename = frm.get_tablename

        If tablename = "" Then
            Exit Sub
        End If
        Try
            Generate_Data(tablename)
        Catch exp As Exception
            MsgBox(exp.Message)
        End Try
    End Sub

    Private Sub Generate_Data(ByVal tablename As String)
        ' Pending grid edits are written first, so the procedure works on what the user sees.
        Me.SqlDataAdapter1.Update(Me.DataSet1)

        Dim Cmd As New SqlClient.SqlCommand
        Dim dt As New DataTable(tablename)

        Cmd.CommandText = "dbo.[sp_update_spalten]"
        Cmd.CommandType = CommandType.StoredProcedure

        Cmd.Connection = conn.scoDBConnection
        Try
            Cmd.Parameters.Add(New SqlClient.SqlParameter("@Tablename", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, tablename))

            Cmd.Connection.Open()
            Cmd.ExecuteNonQuery()
        Catch exp As Exception
            ' The failure is rethrown with message 903 and the original as inner exception; the
            ' caller displays only this outer message.
            Throw New Exception(Globals.MyMsg.Get_Meldungstext(903), exp)
        Finally
            ' The Finally block refills the grid whether or not the procedure succeeded.
            Me.SqlDataAdapter1.Fill(Me.DataSet1)
            Cmd.Connection.Close()
        End Try

    End Sub

End Class
