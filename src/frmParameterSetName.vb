' Lets the user pick, name, save and delete named parameter sets for one report and the current
' employee, shown in the DomainList grid bound to DataSet1. The caller sets ReportNr, and
' optionally ParameterSetNameID, ParameterDataset, DatenModus and DatenSpeichern, before showing
' the form; Load queries the names and selects the row with the given ID. In Laden mode, picking a
' row fills ParameterSetName and TransferKey and closes the form. In Speichern mode every cell
' edit calls Save_Data, which writes the name rows through SqlDataAdapter1 and then copies the
' rows of ParameterDataset into the set's list. It inserts them when the grid has just added a row
' and updates or replaces them otherwise; every list call works on the ParameterSetNameID of the
' grid's current row.
Imports EDOKALib.Common
Imports EDOKALib.BusinessFacade
Imports ElneVex.edokaDB

Public Class frmParameterSetName

    Private m_iReportNr As Integer
    ''' <summary>
    ''' Caller-supplied parameter rows in table 0 that Save_Data copies into the selected set's
    ''' list; each row needs Reportreportfeldregelnr, ParameterDisplayValue,
    ''' ParameterNavigationValue and datenherkunft columns.
    ''' </summary>
    Private m_dsParameterDataset As DataSet
    Private m_sParameterSetName As String
    ''' <summary>
    ''' ID of the row to preselect on load; a value of 0 or less preselects nothing.
    ''' </summary>
    Private m_iParameterSetNameID As Integer
    ''' <summary>
    ''' Mirrors DatenSpeichern; the grid's add and update permissions follow it.
    ''' </summary>
    Private m_bDatenSpeichern As Boolean = False
    ''' <summary>
    ''' Set by the grid's BeforeInsert so that the next Save_Data inserts a fresh list instead of
    ''' updating one, then cleared by Save_Data.
    ''' </summary>
    Private m_bNewParameterSetListe As Boolean = False
    ''' <summary>
    ''' Read by Activated, the toolbar and Uebenehmen: Laden means pick and close, Speichern means
    ''' edit and save.
    ''' </summary>
    Private m_iDatenModus As Enum_DatenModus

    Public Enum Enum_DatenModus
        Speichern
        Laden
    End Enum

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Setzt den Datenmodus fest 
    ''' </summary>
    Public Property DatenModus()
        Get
            DatenModus = DatenModus
        End Get
        Set(ByVal Value)
            ' Takes effect when the form is next activated, where Laden hides the save button and
            ' menu item.
            m_iDatenModus = Value
        End Set
    End Property

    Public Property DatenSpeichern()
        Get
            Return m_bDatenSpeichern
        End Get
        Set(ByVal Value)
            m_bDatenSpeichern = Value
            ' Turning saving off also stops the user from adding or editing grid rows, so no cell
            ' edit reaches AfterColUpdate, which saves.
            DomainList.AllowAddNew = m_bDatenSpeichern
            DomainList.AllowUpdate = m_bDatenSpeichern
        End Set
    End Property

    Public Property ParameterSetNameID()
        Get
            Return m_iParameterSetNameID
        End Get
        Set(ByVal Value)
            m_iParameterSetNameID = Value
        End Set
    End Property

    Public Property ParameterDataset()
        Get
            Return m_dsParameterDataset
        End Get
        Set(ByVal Value)
            m_dsParameterDataset = Value
        End Set
    End Property
    ''' <summary>
    ''' Name des Parametersets
    ''' </summary>
    Public Property ParameterSetName()
        Get
            Return m_sParameterSetName
        End Get
        Set(ByVal Value)
            m_sParameterSetName = Value
        End Set
    End Property
    ''' <summary>
    ''' Nr des Reports
    ''' </summary>
    Public Property ReportNr()
        Get
            Return m_iReportNr
        End Get
        Set(ByVal Value)
            m_iReportNr = Value
        End Set
    End Property


    Private Sub frmParameterSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DomainList.ContextMenu = cmUebernehmen
        TableName = "ParameterSetName"
        Dim i As Long

        Dim db As New EDOKA.DB_Connection
        'Verbindung herstellen
        SqlConnection1.ConnectionString = sConnectionString
        SqlConnection1.Open()
        ' The parameters added here stay on the select command and are reused by
        ' RefreshParameterlist.
        SqlDataAdapter1.SelectCommand.Parameters.Clear()
        SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@mitarbeiternr", MitarbeiterNr)
        SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@reportnr", ReportNr)
        SqlDataAdapter1.Fill(DataSet1)
        DomainList.DataSource = DataSet1
        DomainList.DataMember = DataSet1.Tables(0).TableName
        SpaltenTitel_Aktualisieren(DataSet1)
        DomainList.FetchRowStyles = True
        ' Preselects the row whose ID cell matches ParameterSetNameID; for example, ID 7 in the
        ' third row sets Bookmark to 2. The scan stops at the first match and leaves the current
        ' row unchanged if nothing matches.
        If ParameterSetNameID > 0 Then
            For i = 0 To DomainList.Splits(0).Rows.Count - 1
                If DomainList.Columns("ParameterSetNameID").CellText(i) = ParameterSetNameID Then
                    DomainList.Bookmark = i
                    Exit For
                End If
            Next
        End If
    End Sub

    Private Sub frmParameterSetName_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        ' In Laden mode, toolbar button 1 and MenuItem3, which both call Save_Data, are hidden;
        ' Speichern leaves them visible.
        Select Case m_iDatenModus

            Case Enum_DatenModus.Laden
                ToolBar1.Buttons(1).Visible = False
                MenuItem3.Visible = False

            Case Enum_DatenModus.Speichern

        End Select
    End Sub

    Private Sub frmParameterSetName_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Only pending changes in DataSet1 trigger the prompt; without them the form closes at
        ' once. No closes without saving, Yes closes only if Save_Data returns True, and Cancel
        ' keeps the form open.
        If DataSet1.HasChanges Then
            Dim answer As MsgBoxResult
            answer = MyMsg.Show_MessageYesNoCancel(2)
            If answer = vbNo Then
                e.Cancel = False
            End If
            If answer = vbYes Then
                If Save_Data() Then
                    e.Cancel = False
                Else
                    e.Cancel = True
                End If

            End If
            If answer = vbCancel Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub mnuUebernehmen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUebernehmen.Click
        Uebenehmen()
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        ' TransferKey 0 is the same result Uebenehmen gives when no row is picked.
        TransferKey = 0
        Close()
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

        ' Button 0 picks in Laden mode and closes in Speichern mode, where Closing then offers to
        ' save pending changes; button 1 saves.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)

            'Erster Tooolbarbutton Speichern und Schliessen  und Schliessen
            Case 0
                Select Case m_iDatenModus
                    Case Enum_DatenModus.Laden
                        Uebenehmen()
                    Case Enum_DatenModus.Speichern
                        Close()
                End Select

            Case 1
                Save_Data()

        End Select

    End Sub


    Private Sub MenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Save_Data()
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Save_Data()
    End Sub

    Private Sub MenuItem5_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Dim answer As MsgBoxResult
        ' Confirmation message 218, with the current row's bezeichnung filled in.
        answer = MyMsg.show_MessageYesNo_ReplaceText(218, CStr(DomainList.Columns("bezeichnung").Value), "")
        If answer = MsgBoxResult.Yes Then
            ' List rows go first, then the name row; both read ParameterSetNameID from the current
            ' grid row, so the grid is reloaded only after both deletes.
            DeleteParameterSetList()
            DeleteParameterSetName()
            RefreshParameterlist()
        End If

    End Sub


    ''' <summary>
    ''' In Laden mode, returns the current row to the caller through ParameterSetName, TransferKey
    ''' and ToSelect, or sets TransferKey to 0 when the grid has no rows or the current row's ID is
    ''' DBNull, and closes the form either way. Does nothing in Speichern mode.
    ''' </summary>
    Private Sub Uebenehmen()
        Select Case m_iDatenModus
            Case Enum_DatenModus.Laden
                If DomainList.Splits(0).Rows.Count >= 1 And DomainList.Columns("ParameterSetNameID").Value Is System.DBNull.Value = False Then
                    ToSelect = True
                    ParameterSetName = DomainList.Columns("bezeichnung").Value
                    TransferKey = DomainList.Columns("ParameterSetNameID").Value
                Else
                    TransferKey = 0
                End If
                Close()
            Case Enum_DatenModus.Speichern
        End Select
    End Sub

    ''' <summary>
    ''' Returns False when writing the names or the list fails. Names are written before the list,
    ''' which takes its ParameterSetNameID from the grid's current row.
    ''' </summary>
    Private Function Save_Data() As Boolean

        Save_Data = True

        ' Moves focus off the grid so that an edit still open in a grid cell is ended before the
        ' adapter writes DataSet1.
        Me.ActiveControl = Me.ToolBar1
        Try
            SqlDataAdapter1.Update(CType(Me.DataSet1, DataSet))
            If m_bNewParameterSetListe Then
                If InsertParameterList() = False Then
                    Save_Data = False
                End If
            Else
                If UpdateParameterList() = False Then
                    Save_Data = False
                End If
            End If
            ' The flag is cleared whenever no exception reaches this Catch, even when the insert
            ' or update reported False, so the next save takes the update path.
            m_bNewParameterSetListe = False
        Catch ex As System.Exception
            ' Message 902 is shown for any exception from the adapter or the list writes; the
            ' exception's own text is not shown.
            MsgBox(MyMsg.Get_Meldungstext(902))
            Save_Data = False
        End Try


    End Function

    ''' <summary>
    ''' Writes one ParameterSetList record per row of ParameterDataset table 0, each with a new key
    ''' from get_dbkey and a Reihenfolge equal to the row index; three rows give Reihenfolge 0, 1
    ''' and 2 and three new keys. Returns False and shows the exception text if any step throws;
    ''' rows inserted before the failure are not removed here.
    ''' </summary>
    Private Function InsertParameterList() As Boolean
        Dim Counter As Long
        Dim lKey As Long
        Dim objParameterSetList As New clsParameterSetList
        Dim objMyKey As New clsMyKey_Tabelle

        InsertParameterList = True

        Try
            conn.OpenConnection()
            objMyKey.cpMainConnectionProvider = conn
            For Counter = 0 To m_dsParameterDataset.Tables(0).Rows.Count - 1
                objParameterSetList = New clsParameterSetList
                With objParameterSetList
                    'ParameterSetListID holen
                    lKey = objMyKey.get_dbkey("ParameterSetList")

                    conn.OpenConnection()
                    .cpMainConnectionProvider = conn
                    .iParameterSetListID = lKey
                    ' Every row goes to the set in the grid's current row.
                    .iParameterSetNameID = CInt(DomainList.Columns("ParameterSetNameID").Value)
                    .iReportReportfeldregelNr = CInt(m_dsParameterDataset.Tables(0).Rows(Counter).Item("Reportreportfeldregelnr"))
                    ' DBNull values are not assigned: they stay Null in the object made fresh for this row.
                    If Not m_dsParameterDataset.Tables(0).Rows(Counter).Item("ParameterDisplayValue") Is System.DBNull.Value Then
                        .sParameterDisplayValue = CStr(m_dsParameterDataset.Tables(0).Rows(Counter).Item("ParameterDisplayValue"))
                    End If
                    If Not m_dsParameterDataset.Tables(0).Rows(Counter).Item("ParameterNavigationValue") Is System.DBNull.Value Then
                        .sParameterNavigationValue = CStr(m_dsParameterDataset.Tables(0).Rows(Counter).Item("ParameterNavigationValue"))
                    End If
                    If Not m_dsParameterDataset.Tables(0).Rows(Counter).Item("datenherkunft") Is System.DBNull.Value Then
                        .sDatenherkunft = CStr(m_dsParameterDataset.Tables(0).Rows(Counter).Item("datenherkunft"))
                    End If
                    .iReihenfolge = Counter
                    .iMandantnr = MandantNr
                    .bAktiv = 1
                    .daErstellt_am = Now
                    .daMutiert_am = Now
                    .iMutierer = MitarbeiterNr
                End With
                objParameterSetList.Insert()
            Next
        Catch ex As Exception
            InsertParameterList = False
            MessageBox.Show(ex.Message, "Einfügefehler", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
        ' Runs after the Try, so the connection is closed on success and on failure.
        conn.CloseConnection(True)

        objParameterSetList.Dispose()
        objMyKey.Dispose()

    End Function

    ''' <summary>
    ''' If the stored row count for the current set equals the number of rows in ParameterDataset,
    ''' each row is updated in place; otherwise the set's list is deleted and inserted afresh. For
    ''' example, 4 stored rows and 5 dataset rows take the delete-and-insert path, giving 5 new keys
    ''' and Reihenfolge 0 to 4.
    ''' </summary>
    Private Function UpdateParameterList() As Boolean
        Dim objParameterSetList_Update As New SqlClient.SqlCommand
        Dim objParameterSetList As New clsParameterSetList
        Dim dtParameterSetList As New DataTable
        Dim i As Long


        UpdateParameterList = True
        objParameterSetList_Update.CommandText = "dbo.[sp_ParameterSetList_Update]"
        objParameterSetList_Update.CommandType = CommandType.StoredProcedure

        conn.OpenConnection()
        objParameterSetList.cpMainConnectionProvider = conn
        dtParameterSetList = objParameterSetList.SelectAll()
        conn.CloseConnection(True)

        Try
            ' GetRecordcount returns 0 after its own error message, which also leads to
            ' delete-and-insert unless the dataset is empty.
            If GetRecordcount() = m_dsParameterDataset.Tables(0).Rows.Count Then
                conn.OpenConnection()
                objParameterSetList_Update.Connection = conn.scoDBConnection
                For i = 0 To m_dsParameterDataset.Tables(0).Rows.Count - 1

                    objParameterSetList_Update.Parameters.Clear()
                    ' Parameters are rebuilt for each row; no Reihenfolge or key is sent, unlike
                    ' the insert path.
                    objParameterSetList_Update.Parameters.Add(New SqlClient.SqlParameter("@ParameterDisplayValue", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_dsParameterDataset.Tables(0).Rows(i).Item("ParameterDisplayValue")))
                    objParameterSetList_Update.Parameters.Add(New SqlClient.SqlParameter("@ParameterNavigationValue", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_dsParameterDataset.Tables(0).Rows(i).Item("ParameterNavigationValue")))
                    objParameterSetList_Update.Parameters.Add(New SqlClient.SqlParameter("@Datenherkunft", SqlDbType.VarChar, 2048, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_dsParameterDataset.Tables(0).Rows(i).Item("datenherkunft")))
                    objParameterSetList_Update.Parameters.Add(New SqlClient.SqlParameter("@mutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MitarbeiterNr))
                    objParameterSetList_Update.Parameters.Add(New SqlClient.SqlParameter("@ParametesetNameID", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DomainList.Columns("ParameterSetNameID").Value))
                    objParameterSetList_Update.Parameters.Add(New SqlClient.SqlParameter("@ReportReportfeldregelNr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_dsParameterDataset.Tables(0).Rows(i).Item("Reportreportfeldregelnr")))

                    objParameterSetList_Update.ExecuteNonQuery()

                Next
            Else
                ' Both helpers report their own failures in their Catch blocks, and their results
                ' are not checked, so this branch leaves the True result in place.
                DeleteParameterSetList()
                InsertParameterList()
            End If

        Catch ex As Exception
            UpdateParameterList = False
            MessageBox.Show(ex.Message, "Update Parameterliste", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        Finally
            objParameterSetList_Update.Dispose()

        End Try
        conn.CloseConnection(True)


    End Function

    ''' <summary>
    ''' Deletes every list row of the current grid row's set through the stored procedure; returns
    ''' False and shows the error if execution throws.
    ''' </summary>
    Private Function DeleteParameterSetList() As Boolean
        Dim objParameterSetList_Delete As New SqlClient.SqlCommand

        DeleteParameterSetList = True

        objParameterSetList_Delete.CommandText = "dbo.[sp_ParameterSetList_Delete]"
        objParameterSetList_Delete.CommandType = CommandType.StoredProcedure

        conn.OpenConnection()
        objParameterSetList_Delete.Connection = conn.scoDBConnection
        Try
            objParameterSetList_Delete.Parameters.Clear()
            objParameterSetList_Delete.Parameters.Add(New SqlClient.SqlParameter("@ParameterSetNameID", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DomainList.Columns("ParameterSetNameID").Value))
            objParameterSetList_Delete.ExecuteNonQuery()
        Catch ex As Exception
            DeleteParameterSetList = False
            MessageBox.Show(ex.Message, "Parametersetliste löschen", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)

        Finally
            objParameterSetList_Delete.Dispose()

        End Try
        conn.CloseConnection(True)

    End Function

    ''' <summary>
    ''' Deletes the name row of the current grid row's set; DataSet1 still holds that row until
    ''' RefreshParameterlist refills it.
    ''' </summary>
    Private Function DeleteParameterSetName() As Boolean
        Dim objParameterSetList_Delete As New SqlClient.SqlCommand

        DeleteParameterSetName = True

        objParameterSetList_Delete.CommandText = "dbo.[sp_ParameterSetName_Delete]"
        objParameterSetList_Delete.CommandType = CommandType.StoredProcedure

        conn.OpenConnection()
        objParameterSetList_Delete.Connection = conn.scoDBConnection

        Try
            objParameterSetList_Delete.Parameters.Clear()
            objParameterSetList_Delete.Parameters.Add(New SqlClient.SqlParameter("@ParameterSetNameID", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DomainList.Columns("ParameterSetNameID").Value))
            objParameterSetList_Delete.ExecuteNonQuery()
            DomainList.Refresh()
        Catch ex As Exception
            DeleteParameterSetName = False
            MessageBox.Show(ex.Message, "ParametersetNamen löschen", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        Finally
            objParameterSetList_Delete.Dispose()

        End Try
        conn.CloseConnection(True)

    End Function


    ''' <summary>
    ''' Reuses the adapter's select parameters from Load, so the same employee and report are
    ''' queried. Clearing first stops Fill from leaving the deleted set in the table or adding rows
    ''' twice.
    ''' </summary>
    Private Sub RefreshParameterlist()

        DataSet1.Clear()
        SqlDataAdapter1.Fill(DataSet1)

        DomainList.DataSource = DataSet1
        DomainList.DataMember = DataSet1.Tables(0).TableName

    End Sub


    Public Function GetRecordcount() As Integer
        Dim objSqlCommand As New SqlClient.SqlCommand

        objSqlCommand.CommandText = "dbo.[sp_ParameterSetList_anzahl]"
        objSqlCommand.CommandType = CommandType.StoredProcedure
        conn.OpenConnection()
        objSqlCommand.Connection = conn.scoDBConnection
        Try
            objSqlCommand.Parameters.Add(New SqlClient.SqlParameter("@ParameterSetNameID", SqlDbType.Int, 4, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, DomainList.Columns("ParameterSetNameID").Value))
            objSqlCommand.Parameters.Add(New SqlClient.SqlParameter("@Anzahl", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, GetRecordcount))
            objSqlCommand.ExecuteNonQuery()
            GetRecordcount = CInt(objSqlCommand.Parameters("@Anzahl").Value)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Anzahl Parametersetliste ", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)

        Finally
            objSqlCommand.Dispose()
            conn.CloseConnection(True)
        End Try


    End Function

    Private Sub DomainList_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DomainList.MouseDown
        'Rechtsklick = auswahl des zelleninhalts für contextmenu
        If e.Button = MouseButtons.Right Then
            ' A right-click makes the row under the cursor current, so context-menu actions act on
            ' the clicked row.
            DomainList.Bookmark = DomainList.RowContaining(e.Y)
        End If
    End Sub

    Private Sub DomainList_BeforeInsert(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.CancelEventArgs) Handles DomainList.BeforeInsert
        ' Marks that a new name row was added, so Save_Data inserts the list for it instead of
        ' updating.
        If m_bNewParameterSetListe = False Then
            m_bNewParameterSetListe = True
        End If
    End Sub

    ''' <summary>
    ''' A double-click picks the row in Laden mode; in Speichern mode Uebenehmen does nothing.
    ''' </summary>
    Private Sub DomainList_Dblklick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DomainList.DoubleClick
        Uebenehmen()



    End Sub

    Private Sub DomainList_AfterInsert(ByVal sender As Object, ByVal e As System.EventArgs) Handles DomainList.AfterInsert
        ' Gives the new row's beschreibung cell a value right after the row is added.
        DomainList.Columns("beschreibung").Text = ""
    End Sub


    ''' <summary>
    ''' Stamps the current row with the report, mandant and employee numbers after every cell edit,
    ''' then saves at once. Any exception here is swallowed, and Save_Data reports its own failures.
    ''' </summary>
    Private Sub domainlist_aftercellupdate(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs) Handles DomainList.AfterColUpdate
        Try
            DomainList.Columns("reportNr").Value = m_iReportNr
            DomainList.Columns("mandantnr").Value = MandantNr
            DomainList.Columns("mitarbeiternr").Value = MitarbeiterNr

            Call Save_Data()
        Catch
        End Try
    End Sub

    Private Sub DomainList_BeforeRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.CancelEventArgs) Handles DomainList.BeforeRowColChange

    End Sub

End Class
