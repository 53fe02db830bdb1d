' Loads the rows of the current MandantNr into DataSet1, shows them in an editable grid with the
' forciert column as a checkbox, and writes edits back to the database. Saving runs from toolbar
' button 1 or MenuItem3, and both go through Save_Data. Closing the form with unsaved changes
' prompts first, and a failed save keeps the form open.
Imports ElneVex.EDOKA
Imports System.ComponentModel

Public Class frmDomainTipTexte

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub frmDomainMeldungstexte_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '-> Tabelle festlegen
        TableName = "tiptexte"

        Dim i As Integer
        Dim DBConnection As New EDOKA.DB_Connection()

        SqlConnection1.ConnectionString = sConnectionString
        ' Clearing first leaves the select with exactly one @mandantnr parameter, bound to the
        ' current MandantNr.
        SqlDataAdapter1.SelectCommand.Parameters.Clear()
        SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@mandantnr", MandantNr)
        SqlDataAdapter1.Fill(DataSet1)

        DomainList.DataSource = DataSet1
        DomainList.DataMember = TableName
        SpaltenTitel_Aktualisieren(DataSet1)

        ' Runs after binding, once the grid has its columns, so new rows start with forciert
        ' unchecked.
        For i = 0 To DomainList.Columns.Count - 1

            If DomainList.Columns(i).DataField = "forciert" Then

                DomainList.Columns(i).ValueItems.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.CheckBox
                DomainList.Columns(i).DefaultValue = CBool(False)

            End If

        Next

    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

        ' Buttons are matched by position, so reordering them changes what each one does.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)

            Case 0 'Close

                Me.Close()

            Case 1 'Save

                Me.Save_Data()

        End Select

    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click

        Save_Data()

    End Sub

    Private Sub frmClose(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        ' Without pending changes the form closes with no prompt.
        If (DataSet1.HasChanges() = True) Then

            Select Case Globals.MyMsg.Show_MessageYesNoCancel(2)

                Case MsgBoxResult.No

                    e.Cancel = False

                Case MsgBoxResult.Yes

                    If (Save_Data() = True) Then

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

        Dim returnVal As Boolean = True

        Try

            ' Any exception shows message 902 and returns False, which keeps the closing form
            ' open.
            SqlDataAdapter1.Update(DataSet1)

        Catch ex As Exception

            MsgBox(Globals.MyMsg.Get_Meldungstext(902))

            returnVal = False

        End Try

        Return returnVal

    End Function

End Class
