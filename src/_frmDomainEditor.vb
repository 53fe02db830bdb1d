''' <summary>
''' Base form of the single-table editors of the system administration. A subclass sets TableName
''' in its Load and either binds DomainList to its own adapter's DataSet (and saves it in its own
''' Save_Data), or leaves DomainList unbound, in which case the base loads TableName through
''' Sysadmin.DomainTable and saves it. Toolbar button 0 and MenuItem2 close, button 1 and
''' MenuItem3 save.
''' </summary>
Public Class _frmDomainEditor

    Private m_TableName As String
    Private m_Eintragnr As Long
    Private m_Eintrag As String
    Private m_TransferKey As Long
    Private m_ToSelect As Boolean
    Private m_DomainTable As Sysadmin.DomainTable
    Private m_CloseVersucht As Boolean

    Public Property TableName() As String
        Get
            Return m_TableName
        End Get
        Set(ByVal Value As String)
            m_TableName = Value
        End Set
    End Property

    Public Property Eintragnr() As Long
        Get
            Return m_Eintragnr
        End Get
        Set(ByVal Value As Long)
            m_Eintragnr = Value
        End Set
    End Property

    Public Property Eintrag() As String
        Get
            Return m_Eintrag
        End Get
        Set(ByVal Value As String)
            m_Eintrag = Value
        End Set
    End Property

    Public Property TransferKey() As Long
        Get
            Return m_TransferKey
        End Get
        Set(ByVal Value As Long)
            m_TransferKey = Value
        End Set
    End Property

    Public Property ToSelect() As Boolean
        Get
            Return m_ToSelect
        End Get
        Set(ByVal Value As Boolean)
            m_ToSelect = Value
        End Set
    End Property

    ''' <summary>
    ''' Window geometry from the sysadmin function Eintragnr (a stored 0 keeps the designer value),
    ''' then the caption from Eintrag and the position saved by WinPos.
    ''' </summary>
    Private Sub FormSize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If m_Eintragnr <> 0 Then
            Dim clsSysFktn As New edokadb.clsSysadminfunktion
            Try
                clsSysFktn.cpMainConnectionProvider = conn
                clsSysFktn.iSysadminfnktnr = New SqlTypes.SqlInt32(CInt(m_Eintragnr))
                clsSysFktn.SelectOne()
                If Not clsSysFktn.iFleft.IsNull AndAlso clsSysFktn.iFleft.Value <> 0 Then Left = clsSysFktn.iFleft.Value
                If Not clsSysFktn.iFtop.IsNull AndAlso clsSysFktn.iFtop.Value <> 0 Then Top = clsSysFktn.iFtop.Value
                If Not clsSysFktn.iFwidth.IsNull AndAlso clsSysFktn.iFwidth.Value <> 0 Then Width = clsSysFktn.iFwidth.Value
                If Not clsSysFktn.iFheight.IsNull AndAlso clsSysFktn.iFheight.Value <> 0 Then Height = clsSysFktn.iFheight.Value
            Catch
            Finally
                clsSysFktn.Dispose()
            End Try
        End If
        If m_Eintrag <> "" Then
            Text = m_Eintrag
            MenuItem1.Text = m_Eintrag
        End If
        Try
            WinPos.Get_Position(Me)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Runs after every Load handler: a subclass that bound DomainList itself is left alone,
    ''' otherwise the base loads TableName.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        If DomainList.DataSource Is Nothing AndAlso m_TableName <> "" Then
            Try
                m_DomainTable = New Sysadmin.DomainTable(m_TableName, 0, "")
                DomainList.DataSource = m_DomainTable.Tabledata
                DomainList.DataMember = m_DomainTable.Tabledata.Tables(0).TableName
                SpaltenTitel_Aktualisieren(m_DomainTable.Tabledata)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Captions, widths, locks and check boxes of DomainList from table Spalten for TableName. A
    ''' column without a width is hidden.
    ''' </summary>
    Public Sub SpaltenTitel_Aktualisieren(ByVal ds As DataSet)
        Dim Tabspalte As New EDOKA.Tabellenspalte
        Dim i As Integer
        Tabspalte.Tabelle = m_TableName
        For i = 0 To DomainList.Columns.Count - 1
            Tabspalte.Feld = DomainList.Columns(i).DataField
            Tabspalte.getspalte()
            DomainList.Columns(i).Caption = Tabspalte.spaltenname
            If Tabspalte.ColWith = 0 Then
                DomainList.Splits(0).DisplayColumns(i).Width = 0
                DomainList.Splits(0).DisplayColumns(i).Visible = False
            Else
                DomainList.Splits(0).DisplayColumns(i).Width = Tabspalte.ColWith
            End If
            If Tabspalte.locked = True Then
                DomainList.Splits(0).DisplayColumns(i).Locked = True
            End If
            If Tabspalte.AlsHacken = True Then
                DomainList.Columns(i).ValueItems.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.CheckBox
            End If
            If DomainList.Columns(i).DataField = "aktiv" Then
                DomainList.Columns(i).ValueItems.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.CheckBox
                DomainList.Columns(i).ValueItems.DefaultItem = -1
                DomainList.Columns(i).DefaultValue = True
                DomainList.Columns(i).FilterText = True
            End If
            If DomainList.Columns(i).DataField = "erstellt_am" Then
                DomainList.Columns(i).DefaultValue = Now()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Saves the table the base loaded itself. Subclasses with their own adapter override it (or
    ''' declare their own and handle toolbar and menu themselves).
    ''' </summary>
    Public Overridable Function Save_Data() As Boolean
        If m_DomainTable Is Nothing Then Return True
        Return m_DomainTable.Save_Data()
    End Function

    Public Overridable Sub DomainList_RowColChange(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles DomainList.RowColChange
    End Sub

    ''' <summary>
    ''' Every edit stamps mutiert_am and mutierer of the row, as in the link editors.
    ''' </summary>
    Private Sub DomainList_AfterColEdit(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs) Handles DomainList.AfterColEdit
        If m_DomainTable Is Nothing Then Exit Sub
        Dim i As Integer
        For i = 0 To DomainList.Columns.Count - 1
            If LCase(DomainList.Columns(i).DataField) = "mutiert_am" Then DomainList.Columns(i).Value = Now
            If LCase(DomainList.Columns(i).DataField) = "mutierer" Then DomainList.Columns(i).Value = MitarbeiterNr
        Next
    End Sub

    ''' <summary>
    ''' Button 0 closes, button 1 saves. Subclasses that handle the toolbar themselves close the
    ''' form in their own handler, so the base closes only after the click when nobody has tried.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0
                m_CloseVersucht = False
                BeginInvoke(New MethodInvoker(AddressOf ToolbarClose))
            Case 1
                Save_Data()
        End Select
    End Sub

    Private Sub ToolbarClose()
        If Not m_CloseVersucht AndAlso Not IsDisposed Then Close()
    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        m_CloseVersucht = True
        MyBase.OnClosing(e)
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Close()
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Save_Data()
    End Sub

    ''' <summary>
    ''' Asks to save the changes of the table the base loaded (subclasses ask for their own data),
    ''' and stores the window position.
    ''' </summary>
    Private Sub frmClose(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If m_DomainTable IsNot Nothing AndAlso m_DomainTable.Tabledata.HasChanges Then
            Select Case MyMsg.Show_MessageYesNoCancel(2)
                Case MsgBoxResult.Yes
                    If Not Save_Data() Then e.Cancel = True
                Case MsgBoxResult.Cancel
                    e.Cancel = True
            End Select
        End If
        If Not e.Cancel Then
            Try
                WinPos.Set_Position(Me)
            Catch
            End Try
        End If
    End Sub

End Class
