' Edits the "blkunde" rows of the current Mandant number in a grid bound to DataSet1. Load fills
' the dataset through SqlDataAdapter1, and grid events fill in default and stamp values. The
' toolbar closes the form or writes changes back through the same adapter. Closing with pending
' changes first asks whether to save.
Option Explicit On 
Option Strict On
Partial Public Class frmBLKundeVIP

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu

    End Sub

    Private Sub frmBLKunde_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DomainList.ScrollTips = True
        Me.TableName = "blkunde"
        Dim cConn As EDOKA.DB_Connection
        cConn = New EDOKA.DB_Connection
        SqlConnection1.ConnectionString = Globals.sConnectionString
        ' Clearing first keeps @mandantnr from being added a second time next to parameters
        ' already on the command.
        SqlDataAdapter1.SelectCommand.Parameters.Clear()
        SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@mandantnr", Globals.MandantNr)
        SqlDataAdapter1.Fill(Me.DataSet1)
        Me.DomainList.DataSource = Me.DataSet1.Tables(0)
        Me.DomainList.DataMember = TableName
        SpaltenTitel_Aktualisieren(Me.DataSet1)
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' The button's position picks the action: 0 closes the form, which runs the Closing check
        ' below, and 1 saves. Other buttons do nothing.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0
                Me.Close()
            Case 1
                Save_Data()
        End Select
    End Sub

    Private Sub frmClose(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' The prompt appears only when there are unsaved changes; otherwise closing goes ahead.
        If DataSet1.HasChanges Then
            Dim iRetVal As MsgBoxResult
            iRetVal = MyMsg.Show_MessageYesNoCancel(2)
            If iRetVal = MsgBoxResult.No Then e.Cancel = False
            If iRetVal = MsgBoxResult.Yes Then
                ' A failed save cancels the close, so the form stays open with its edits.
                If Save_Data() Then
                    e.Cancel = False
                Else
                    e.Cancel = True
                End If
            End If
            If iRetVal = MsgBoxResult.Cancel Then e.Cancel = True
        End If
    End Sub

    Private Function Save_Data() As Boolean
        Dim bOK As Boolean = True
        Try
            ' Any exception shows message 902 and returns False, which the Closing handler uses to
            ' keep the form open.
            SqlDataAdapter1.Update(Me.DataSet1)
        Catch exp As Exception
            MsgBox(MyMsg.Get_Meldungstext(902))
            bOK = False
        End Try
        Return bOK
    End Function

    Private Sub DomainList_AfterInsert(ByVal sender As Object, ByVal e As System.EventArgs) Handles DomainList.AfterInsert
        Try
            Dim i As Integer
            ' Columns are found by DataField, so this works whatever the column order. New rows
            ' start with partnertyp 1 and both flags 0.
            For i = 0 To DomainList.Columns.Count - 1
                If (DomainList.Columns(i).DataField = "partnertyp") Then DomainList.Columns(i).Value = 1
                If (DomainList.Columns(i).DataField = "bl_periodische_auslieferung") Then DomainList.Columns(i).Value = 0
                If (DomainList.Columns(i).DataField = "banklagernd_erklaerung") Then DomainList.Columns(i).Value = 0
            Next
        Catch
        End Try
    End Sub

    Private Sub domainlist_aftercellupdate(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs) Handles DomainList.AfterColUpdate
        Try
            Dim i As Integer
            For i = 0 To DomainList.Columns.Count - 1
                If (DomainList.Columns(i).DataField = "mutiert_am") Then DomainList.Columns(i).Value = DateAndTime.Now
                If (DomainList.Columns(i).DataField = "mutierer") Then DomainList.Columns(i).Value = MitarbeiterNr
                ' This runs after every column edit, so partnertyp becomes 3 and overrides the 1
                ' set on insert.
                If (DomainList.Columns(i).DataField = "partnertyp") Then DomainList.Columns(i).Value = 3
            Next
            ' An empty first column marks a row without a key. Only then does it get a new key for
            ' "blkunde" and the current mandantnr.
            If DomainList.Columns(0).Value Is DBNull.Value Then
                Dim ck As New edokadb.clsMyKey_Tabelle
                ck.cpMainConnectionProvider = conn
                Dim key As Long
                key = ck.get_dbkey(Me.TableName)
                DomainList.Columns(0).Value = key
                For i = 0 To DomainList.Columns.Count - 1
                    If DomainList.Columns(i).DataField = "mandantnr" Then DomainList.Columns(i).Value = MandantNr
                Next
                ck.Dispose()
            End If
        Catch
        End Try


    End Sub


End Class
