' Maintains the links between employees (mitarbeiter, left grid) and roles (rolle, right grid),
' scoped to the current Globals.MandantNr. The bottom grid shows the mitarbeiterrolle rows for the
' current row of whichever grid FokusLeft or FokusRight selects. Every row change refills that
' bottom grid, so pending edits are offered for saving first. The connect button writes new link
' rows straight to the database, and edits in the bottom grid are written back only by Save_Data.
Imports System.Data.SqlClient
Imports EDOKALib.Common
Imports ElneVex.EDOKA
Imports System.ComponentModel

Public Class frmMitarbeiterRolle
    Inherits ElneVex.EDOKA.frmRelEditor

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
    Public Sub LoadData()
        Dim dbConnection As New ElneVex.EDOKA.DB_Connection
        Me.SqlConnection1.ConnectionString = Globals.sConnectionString
        Me.SqlDataAdapter1.SelectCommand.Parameters.Clear()
        Me.SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@mandantnr", Globals.MandantNr)
        Me.SqlDataAdapter1.Fill(Me.DataSet1)
        Me.TBLeft.DataSource = Me.DataSet1
        Me.TBLeft.DataMember = Me.TableNameLeft
        Me.SqlDataAdapter2.SelectCommand.Parameters.Clear()
        Me.SqlDataAdapter2.SelectCommand.Parameters.AddWithValue("@mandantnr", Globals.MandantNr)
        Me.SqlDataAdapter2.Fill(Me.DataSet2)
        Me.TBRight.DataSource = Me.DataSet2
        Me.TBRight.DataMember = Me.TableNameRight
        Call Me.SpaltenTitel_Aktualisieren(1, Me.TableNameLeft, Me.DataSet1)
        Call Me.SpaltenTitel_Aktualisieren(2, Me.TableNameRight, Me.DataSet2)
        Call Me.UpdateGrpText(5023, 5024, 5025)
    End Sub
    ''' <summary>
    ''' check_changes must come before Refresh_TBBottom, because the refresh clears DataSet3 and
    ''' would drop any unsaved edits in the bottom grid.
    ''' </summary>
    Private Sub TBLeft_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles TBLeft.RowColChange
        Me.SuspendLayout()
        check_changes()
        Refresh_TBBottom()
        Me.ResumeLayout(True)
    End Sub
    Private Sub TBRight_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles TBRight.RowColChange
        Me.SuspendLayout()
        check_changes()
        Refresh_TBBottom()
        Me.ResumeLayout(True)
    End Sub
    Public Sub Refresh_TBBottom()
        Me.SqlDataAdapter3.SelectCommand.Parameters.Clear()
        If Me.FokusLeft.Checked = True Then
            Me.SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Fokus", 1)
            Me.SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Key", Me.TBLeft.Columns(0).Value)
        Else
            Me.SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Fokus", 2)
            Me.SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Key", Me.TBRight.Columns(0).Value)
        End If

        Try
            ' The table is cleared first so repeated fills do not stack rows. If Fill throws, the
            ' error is shown and the bottom grid shows no rows.
            Me.DataSet3.Clear()
            Me.SqlDataAdapter3.Fill(Me.DataSet3)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' The grid is rebound after every fill, and its titles and formatting are applied again,
        ' whether or not Fill succeeded.
        Me.TBBottom.DataSource = Me.DataSet3
        Me.TBBottom.DataMember = Me.TableNameBottom
        Call Me.SpaltenTitel_Aktualisieren(3, Me.TableNameBottom, Me.DataSet3)
        Me.TBBottom_Format()
    End Sub
    ''' <summary>
    ''' After any column edit, the columns are found by DataField and the current row is stamped
    ''' with the time of change and the current employee number.
    ''' </summary>
    Private Sub TBBottom_Update(ByVal sender As System.Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs) Handles TBBottom.AfterColEdit
        Dim i As Integer
        For i = 0 To Me.TBBottom.Columns.Count - 1
            If Me.TBBottom.Columns(i).DataField = "mutiert_am" Then
                Me.TBBottom.Columns(i).Value = Now
            End If
            If Me.TBBottom.Columns(i).DataField = "mutierer" Then
                Me.TBBottom.Columns(i).Value = Globals.MitarbeiterNr
            End If
        Next i
    End Sub
    ''' <summary>
    ''' Pairs the focused grid's current row with each selected row of the other grid. For example,
    ''' with the focus on the left and three roles selected, three rows are inserted, each with its
    ''' own key.
    ''' </summary>
    Private Sub Insert_TBBottom()
        Dim clsMitarbeiterrolle As New edokadb.clsMitarbeiterrolle
        Dim clsMyKey As New edokadb.clsMyKey_Tabelle
        Dim l1 As Integer
        Dim l2 As Integer
        Dim l As Integer
        Dim i As Integer
        Dim bvalue_null As Boolean
        Dim del As C1.Win.C1TrueDBGrid.SelectedRowCollection
        bvalue_null = False
        l1 = Me.TBLeft.SelectedRows.Count
        l2 = Me.TBRight.SelectedRows.Count
        ' The focused side may have at most one selected row; otherwise standard message 4 is
        ' shown and nothing is inserted.
        If (Me.FokusLeft.Checked = True And l1 > 1) Or (Me.FokusRight.Checked = True And l2 > 1) Then
            Call Globals.MyMsg.show_standardmessage(4, vbExclamation)
            Exit Sub
        End If
        If Me.FokusLeft.Checked = True Then
            l = l2
            del = Me.TBRight.SelectedRows
        Else
            l = l1
            del = Me.TBLeft.SelectedRows
        End If
        ' If nothing is selected in the other grid, one row is still inserted, using that grid's
        ' current row instead of a selection.
        If l = 0 Then
            bvalue_null = True
            l = l + 1
        End If
        Try
        For i = 0 To l - 1

            clsMitarbeiterrolle.bAktiv = True
            clsMitarbeiterrolle.daErstellt_am = Now
            clsMitarbeiterrolle.daMutiert_am = Now
            clsMitarbeiterrolle.iMandantnr = Globals.MandantNr
            clsMitarbeiterrolle.iMutierer = Globals.MitarbeiterNr
            ' del(i) is a row index into the other grid, read through CellValue. The focused side
            ' always contributes its current row's first column.
            If Me.FokusLeft.Checked = True Then
                clsMitarbeiterrolle.iMitarbeiternr = CInt(Me.TBLeft.Columns(0).Value)
                If bvalue_null Then
                    clsMitarbeiterrolle.iRollenr = CInt(Me.TBRight.Columns(0).Value)
                Else
                    clsMitarbeiterrolle.iRollenr = CInt(Me.TBRight.Columns(0).CellValue(del(i)))
                End If

            Else
                If bvalue_null Then
                    clsMitarbeiterrolle.iMitarbeiternr = CInt(Me.TBLeft.Columns(0).Value)
                Else
                    clsMitarbeiterrolle.iMitarbeiternr = CInt(Me.TBLeft.Columns(0).CellValue(del(i)))
                End If
                clsMitarbeiterrolle.iRollenr = CInt(Me.TBRight.Columns(0).Value)
            End If
            ' A fresh key is fetched for every inserted row. A key above Integer.MaxValue makes
            ' CInt throw.
            clsMyKey.cpMainConnectionProvider = Globals.conn
            Dim lKey As Long = clsMyKey.get_dbkey("mitarbeiterrolle")
            clsMitarbeiterrolle.iMitarbeiterrollenr = CInt(lKey)

            clsMitarbeiterrolle.cpMainConnectionProvider = Globals.conn
            ' The connection is opened and closed around each single insert. If an insert throws,
            ' earlier rows stay in the database and the exception leaves the loop, with Dispose
            ' still running.
            Globals.conn.OpenConnection()
            Try
                clsMitarbeiterrolle.Insert()
            Finally
                Globals.conn.CloseConnection(True)
            End Try
        Next i
        Finally
            clsMitarbeiterrolle.Dispose()
        End Try
        ' The new rows exist only in the database, so the bottom grid shows them only after this
        ' refill.
        Call check_changes()
        Call Refresh_TBBottom()
    End Sub
    ''' <summary>
    ''' Returns False only when Update throws, after showing message 902. It also returns True when
    ''' there was nothing to save.
    ''' </summary>
    Private Function Save_Data() As Boolean
        Dim b As Boolean = True
        ' Update the mitarbeiterrolle table.
        Try
            Me.SqlDataAdapter3.Update(Me.DataSet3)
        Catch ex As Exception
            MsgBox(Globals.MyMsg.Get_Meldungstext(902))
            b = False
        End Try
        Return b
    End Function
    ''' <summary>
    ''' Button 0 closes the form, which goes through the unsaved-changes prompt in frmClose. Button
    ''' 1 saves, and any other button index throws.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Select Case Me.ToolBar1.Buttons.IndexOf(e.Button)
            Case 0
                Me.Close()
            Case 1
                Call Me.Save_Data()
            Case Else
                Throw New Exception(Globals.MyMsg.Get_Meldungstext(901))
        End Select
    End Sub
    ''' <summary>
    ''' The table names must be set before LoadData, which binds and titles the grids by them.
    ''' </summary>
    Private Sub frmRolle_SysadminFunktion_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.TableNameLeft = "mitarbeiter"
        Me.TableNameRight = "rolle"
        Me.TableNameBottom = "mitarbeiterrolle"
        Me.LoadData()
    End Sub
    Private Sub BtnConnect_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnConnect.Click
        Call Insert_TBBottom()
    End Sub
    ''' <summary>
    ''' Prompts only when DataSet3 has changes. No closes without saving, Yes closes only if saving
    ''' succeeds, and Cancel keeps the form open.
    ''' </summary>
    Private Sub frmClose(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        If Me.DataSet3.HasChanges() = True Then
            Dim result As MsgBoxResult = Globals.MyMsg.Show_MessageYesNoCancel(2)
            If result = MsgBoxResult.No Then
                e.Cancel = False
            End If
            If result = MsgBoxResult.Yes Then
                If Me.Save_Data Then
                    e.Cancel = False
                Else
                    e.Cancel = True
                End If
            End If
            If result = MsgBoxResult.Cancel Then
                e.Cancel = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only Yes saves, and a failed save is not reported back to the caller. After No or Cancel,
    ''' the following refresh discards the edits.
    ''' </summary>
    Private Sub check_changes()
        If DataSet3.HasChanges Then
            Dim result As MsgBoxResult = Globals.MyMsg.Show_MessageYesNoCancel(2)
            If result = MsgBoxResult.Yes Then
                Call Save_Data()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Goes through frmClose like toolbar button 0.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Same save as toolbar button 1.
    ''' </summary>
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click

        Call Save_Data()
    End Sub
End Class
