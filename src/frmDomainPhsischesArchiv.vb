' Loads the rows of the physischesarchiv table for the current mandant into a grid bound to a
' dataset, lets the user edit them, and writes the changes back through the same data adapter.
' Load must run first: it sets the connection string and the @mandantnr parameter before Fill.
' Save_Data is shared by the toolbar, the menu item and the closing handler. It reports whether
' the update worked, so that closing can be stopped when it fails.
Imports ElneVex.EDOKA

Public Class frmDomainPhsischesArchiv

    Inherits _frmDomainEditor

    Private Sub frmDomaint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' Set TableNAme
        Me.TableName = "physischesarchiv"

        '' Open DB Connection 
        Dim edoka_dbc = New DB_Connection

        ' Must be set before Fill so the global connection string is used.
        Me.SqlConnection1.ConnectionString = Globals.sConnectionString


        ' Clearing first leaves the select command with exactly one @mandantnr parameter if Load
        ' runs again.
        Me.SqlDataAdapter1.SelectCommand.Parameters.Clear()
        Me.SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@mandantnr", Globals.MandantNr)

        '' Fill Data
        Me.SqlDataAdapter1.Fill(Me.DataSet1)

        ''## Bind Data to Grid
        Me.DomainList.DataSource = Me.DataSet1
        Me.DomainList.DataMember = Me.TableName


        ' Spaltentitel setzen
        SpaltenTitel_Aktualisieren(Me.DataSet1)

        Me.Refresh()


        System.Windows.Forms.Cursor.Current = Cursors.Default


    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

        Dim f0 As Integer = 0

        ' Buttons are told apart by position: index 0 closes the form, which runs the closing
        ' check, and index 1 saves; any other index does nothing.
        f0 = Me.ToolBar1.Buttons.IndexOf(e.Button)

        Select Case f0

            Case 0
                Me.Close()

            Case 1
                Save_Data()
        End Select

    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Save_Data()


    End Sub

    '' Frage in Form Closing event ob die Daten jetzt gespeichert werden 
    '' sollen !!!
    Private Sub frmClose(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        '''' Hat's änderungen 
        If Me.DataSet1.HasChanges Then

            Dim tmpresult As MsgBoxResult
            ' Cancel keeps the form open and No closes without saving. Yes closes only if
            ' Save_Data succeeds, so a failed update keeps the edits on screen.
            tmpresult = Globals.MyMsg.Show_MessageYesNoCancel(EDKB02Verarbeitung.constYesNoCancel.ConstSaveDataChanges)

            '' Kein Save ABbrechen
            If tmpresult = MsgBoxResult.No Then
                e.Cancel = False
            End If

            ''  Save

            If tmpresult = MsgBoxResult.Yes Then
                If Save_Data() Then
                    e.Cancel = False
                Else
                    e.Cancel = True
                End If
            End If

            ' No Save 
            If tmpresult = MsgBoxResult.Cancel Then
                e.Cancel = True

            End If

        End If

    End Sub

    Private Function Save_Data() As Boolean
        Dim tmpOK As Boolean = True

        Try
            ' Any exception from the update shows message 902 and returns False, which the closing
            ' handler uses to keep the form open.
            Me.SqlDataAdapter1.Update(Me.DataSet1)

        Catch ex As Exception
            MsgBox(Globals.MyMsg.Get_Meldungstext(902))
            tmpOK = False
        End Try

        Return tmpOK

    End Function
End Class
