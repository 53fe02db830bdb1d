''' <summary>
''' Editor form for the "funktion" table, showing only rows for the current mandant number. On load,
''' SqlDataAdapter1 fills DataSet1 and the grid binds to it. The toolbar save button and MenuItem3
''' both write changes back through Save_Data. Closing with unsaved changes asks Yes/No/Cancel and
''' stays open if saving fails.
''' </summary>
Public Class frmDomainFunktion
    Inherits _frmDomainEditor

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub frmDomainMandant_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim db As New EDOKA.DB_Connection

        ' TableName also serves as the grid's DataMember, so it must name the table that Fill
        ' creates in DataSet1.
        Me.TableName = "funktion"
        Me.SqlConnection1.ConnectionString = Globals.sConnectionString

        ' Clearing first keeps a repeated load from adding a second @mandantnr parameter.
        Me.SqlDataAdapter1.SelectCommand.Parameters.Clear()
        Me.SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@mandantnr", Globals.MandantNr)

        Me.SqlDataAdapter1.Fill(Me.DataSet1)
        Me.DomainList.DataSource = Me.DataSet1
        Me.DomainList.DataMember = Me.TableName

        Call Me.SpaltenTitel_Aktualisieren(Me.DataSet1)
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        With Me
            ' Button 0 closes and button 1 saves; any other button does nothing.
            Select Case .ToolBar1.Buttons.IndexOf(e.Button)
                Case 0
                    .Close()
                Case 1
                    .Save_Data()
            End Select
        End With
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Save_Data()
    End Sub

    Private Sub frmClose(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim msg As MsgBoxResult

        If DataSet1.HasChanges() Then
            msg = Globals.MyMsg.Show_MessageYesNoCancel(2)
            ' No leaves the close going ahead and discards the unsaved edits.
            If msg = MsgBoxResult.No Then e.Cancel = False

            If msg = MsgBoxResult.Yes Then
                ' Yes closes only after a successful save, so a failed save keeps the form and its
                ' edits open.
                If Save_Data() = True Then
                    e.Cancel = False
                Else
                    e.Cancel = True
                End If
            End If

            If msg = MsgBoxResult.Cancel Then e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' Returns True unless Update throws, in which case message 902 is shown and False is returned.
    ''' </summary>
    Private Function Save_Data() As Boolean
        Dim rueckgabe As Boolean = True

        Try
            Me.SqlDataAdapter1.Update(Me.DataSet1)
        Catch ex As Exception
            MsgBox(Globals.MyMsg.Get_Meldungstext(902))
            rueckgabe = False
        End Try

        Return rueckgabe
    End Function
End Class
