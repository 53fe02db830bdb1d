' Edits the "blkunde" rows of the current mandant in a grid, loading them into DataSet1 through
' SqlDataAdapter1 and writing changes back on the toolbar save or when the form closes. Grid
' events fill in defaults for new rows. After each cell edit they stamp the change time and user,
' and give an empty key column 0 the next key from the key table. Closing with unsaved changes
' asks Yes/No/Cancel.
Imports C1.Win.C1TrueDBGrid

Public Class frmblkundeMA
    Inherits _frmDomainEditor

    Public Sub New()
        MyBase.New()

        InitializeComponent()

    End Sub

    Private Sub frmBLKunde_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.DomainList.ScrollTips = True

        TableName = "blkunde"

        Dim conn As New ElneVex.EDOKA.DB_Connection

        SqlConnection1.ConnectionString = sConnectionString

        'SELECT COMMAND
        SqlDataAdapter1.SelectCommand.Parameters.Clear()
        ' Parameters are cleared first so that a reload does not add a second @mandantnr, and the
        ' select returns only rows of this mandant.
        SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@mandantnr", MandantNr)

        SqlDataAdapter1.Fill(Me.DataSet1)

        'Tabelle Füllen Ende

        Me.DomainList.DataSource = DataSet1.Tables(0)
        Me.DomainList.DataMember = TableName

        ' Column captions are set from DataSet1 only after the fill, once the columns exist.
        SpaltenTitel_Aktualisieren(DataSet1)

    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Buttons are chosen by position. Index 0 closes the form, which runs frmClose; index 1
        ' saves.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)

            Case 0
                Me.Close()
            Case 1
                Save_Data()
        End Select
    End Sub
    ''' <summary>
    ''' Unsaved changes trigger the prompt. No closes without saving, Yes closes only if Save_Data
    ''' succeeds, and Cancel keeps the form open.
    ''' </summary>
    Private Sub frmClose(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If Me.DataSet1.HasChanges Then
            Dim x As MsgBoxResult
            x = MyMsg.Show_MessageYesNoCancel(2)

            If x = MsgBoxResult.No Then
                e.Cancel = False
            End If
            If x = MsgBoxResult.Yes Then
                If Save_Data() Then
                    e.Cancel = False
                Else
                    e.Cancel = True
                End If
            End If

            If x = MsgBoxResult.Cancel Then
                e.Cancel = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Update sends the inserted, changed and deleted rows of DataSet1. Any exception shows message
    ''' 902 and returns False, which frmClose uses to cancel closing.
    ''' </summary>
    Private Function Save_Data() As Boolean
        Dim ret As Boolean = True
        Try
            Me.SqlDataAdapter1.Update(Me.DataSet1)
        Catch ex As Exception
            MsgBox(MyMsg.Get_Meldungstext(902))
            ret = False
        End Try
        Return (ret)
    End Function

    Private Sub DomainList_AfterInsert(ByVal sender As Object, ByVal e As System.EventArgs) Handles DomainList.AfterInsert
        Dim i As Integer

        Try
            ' Columns are matched by DataField rather than by position, so their order in the grid
            ' does not matter.
            For i = 0 To DomainList.Columns.Count - 1

                If DomainList.Columns(i).DataField = "partnertyp" Then DomainList.Columns(i).Value = 1
                If DomainList.Columns(i).DataField = "bl_periodische_auslieferung" Then DomainList.Columns(i).Value = 0
                If DomainList.Columns(i).DataField = "banklagernd_erklaerung" Then DomainList.Columns(i).Value = 0

            Next i
        Catch
        End Try

    End Sub


    Private Sub domainlist_aftercellupdate(ByVal sender As System.Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs) Handles DomainList.AfterColUpdate

        Dim i As Integer

        Try
            'Feld mutierer und mutiertam bearbeiten

            For i = 0 To DomainList.Columns.Count - 1

                ' Every column edit sets partnertyp to 2, replacing the 1 set on insert.
                If DomainList.Columns(i).DataField = "mutiert_am" Then DomainList.Columns(i).Value = Now
                If DomainList.Columns(i).DataField = "mutierer" Then DomainList.Columns(i).Value = Globals.MitarbeiterNr
                If DomainList.Columns(i).DataField = "partnertyp" Then DomainList.Columns(i).Value = 2
            Next i

            'Wenn gleich Null wird der Schlüssel ermittelt
            If DomainList.Columns(0).Value Is DBNull.Value Then

                Dim key As New ElneVex.edokadb.clsMyKey_Tabelle

                key.cpMainConnectionProvider = Globals.conn
                Dim myNextKey As Long

                myNextKey = key.get_dbkey(TableName)

                DomainList.Columns(0).Value = myNextKey

                'Wichtig wenn mehrer Mandanten gleichzeitig arbeiten
                For i = 0 To DomainList.Columns.Count - 1
                    ' The mandant is stamped together with the new key, so the row belongs to this
                    ' form's mandant.
                    If DomainList.Columns(i).DataField = "mandantnr" Then

                        DomainList.Columns(i).Value = MandantNr

                    End If
                Next i
                key.Dispose()
            End If

        Catch
        End Try
    End Sub
End Class
