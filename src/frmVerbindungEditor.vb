Imports ElneVex.EDOKA
Imports ElneVex.sysadmin
Imports UtilityLibrary

''' <summary>
''' Left and right grids show the two reference tables; the bottom grid shows linking rows for the
''' current row of the focused side.
''' </summary>
Public Class frmVerbindungEditor
    ''' <summary>
    ''' Fokus decides which side's current row filters the bottom grid and which side supplies the
    ''' single fixed key when connecting.
    ''' </summary>
    Dim Fokus As Integer = 1  '1=left, 2=right
    Dim Domaintableleft As Sysadmin.DomainTable
    Dim Domaintableright As Sysadmin.DomainTable
    Dim domaintablebottom As Sysadmin.DomainTable
    Dim SpaltenTitel As New Tabellenspalte
    Dim SysadminfunktionNr As Integer
    Dim TablenameLeft As String
    Dim TablenameRight As String
    Dim TablenameBottom As String
    ''' <summary>
    ''' Stays True until Load finishes, so check_changes does not prompt during the first bottom
    ''' load.
    ''' </summary>
    Dim first As Boolean = True

    Public Sub New(ByVal TableLeft As String, ByVal TableRight As String, ByVal TableBottom As String, ByVal SysadminfnktNr As Integer)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        Domaintableleft = New Sysadmin.DomainTable(TableLeft, 0, "")
        Domaintableright = New Sysadmin.DomainTable(TableRight, 0, "")

        TablenameLeft = TableLeft
        TablenameRight = TableRight
        TablenameBottom = TableBottom
        SysadminfunktionNr = SysadminfnktNr
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

    Private Sub FrmVerbindungEditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.c1DatenLeft.DataSource = Domaintableleft.Tabledata
        Me.c1DatenLeft.DataMember = Domaintableleft.Tabledata.Tables(0).TableName
        Me.c1DatenRight.DataSource = Domaintableright.Tabledata
        Me.c1DatenRight.DataMember = Domaintableright.Tabledata.Tables(0).TableName

        ' Must follow the left and right binding, because the bottom key is read from column 0 of
        ' the focused grid's current row.
        Refresh_Bottomtable()

        'Umschalten auf Not allowed
        Me.c1DatenLeft.AllowAddNew = False
        Me.c1DatenLeft.AllowDelete = False
        Me.c1DatenLeft.AllowUpdate = False
        Me.c1DatenRight.AllowAddNew = False
        Me.c1DatenRight.AllowDelete = False
        Me.c1DatenRight.AllowUpdate = False
        ' AllowUpdate stays as set in the designer, so link rows can be edited here but only
        ' created through Verbinden.
        Me.c1DatenBottom.AllowAddNew = False
        Me.c1DatenBottom.AllowDelete = False

        GrpBoxLeft.Text = TablenameLeft
        GrpBoxRight.Text = TablenameRight
        GrpBoxBottom.Text = TablenameBottom
        first = False

        ' Exact, case-sensitive names; any other spelling hides the copy menu.
        If TablenameBottom = "Dokumentaufhebung" Or TablenameBottom = "dokumentindexmutation" Then
            CtxMenuDokumentaufhebung.Visible = True
        Else : CtxMenuDokumentaufhebung.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Offers to save, releases the old bottom table and reloads it for the focused row; a failed
    ''' save keeps the table and its edits. On the first call no bottom table exists yet; that
    ''' exception is ignored and the reload proceeds.
    ''' </summary>
    Private Sub Refresh_Bottomtable()

        If Not check_changes() Then Exit Sub
        Try
            domaintablebottom.dispose()
        Catch ex As Exception

        End Try
        Dim AktivNr As String = ""
        If Fokus = 1 Then
            AktivNr = CType(Me.c1DatenLeft.Columns(0).Value, String)
        Else : AktivNr = CType(Me.c1DatenRight.Columns(0).Value, String)
        End If
        domaintablebottom = New Sysadmin.DomainTable(TablenameBottom, Fokus, AktivNr)
        Me.c1DatenBottom.DataSource = domaintablebottom.Tabledata
        Me.c1DatenBottom.DataMember = domaintablebottom.Tabledata.Tables(0).TableName

    End Sub


    Private Sub BtnFocusLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFocusLeft.Click
        Fokus = 1
        BtnFocusLeft.ImageIndex = 1
        BtnFocusRight.ImageIndex = 2
        Refresh_Bottomtable()
    End Sub


    Private Sub BtnFocusRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFocusRight.Click
        Fokus = 2
        BtnFocusRight.ImageIndex = 1
        BtnFocusLeft.ImageIndex = 2
        Refresh_Bottomtable()
    End Sub

    ''' <summary>
    ''' OkCancel (1) Or AbortRetryIgnore (2) gives 3, the YesNoCancel style, so Yes is a possible
    ''' result. No and Cancel both continue without saving. False when Yes was answered and the
    ''' save failed.
    ''' </summary>
    Private Function check_changes() As Boolean
        check_changes = True
        If first = True Then Exit Function ' wir haben noch keine Daten um welche es geht
        If domaintablebottom.Tabledata.HasChanges Then
            Dim mb As MsgBoxResult = MsgBox("Daten wurden verändert.Speichern?", MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Question)
            If mb = MsgBoxResult.Yes Then
                check_changes = domaintablebottom.Save_Data()
            End If
        End If
    End Function

    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        check_changes()
        Close()
    End Sub

    Private Sub TSBtnQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBtnQuit.Click
        check_changes()
        Close()
    End Sub

    Private Sub FrmVerbindungEditor_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        BtnFocusRight.Left = Me.Width - (BtnFocusRight.Width + 10)
        ' Division runs before subtraction, so the button is centred on the splitter: 467 - 84 / 2
        ' = 425.
        BtnVerbinden.Left = CInt(SplitContainer2.Panel1.Width - BtnVerbinden.Width / 2)

    End Sub

    Private Sub TSBtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBtnSave.Click
        domaintablebottom.Save_Data()


    End Sub
    ''' <summary>
    ''' Any column edit stamps the mutiert_am and mutierer fields of the row; DataField is matched
    ''' case-insensitively.
    ''' </summary>
    Private Sub C1DatenBottom_AfterColUpdate(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs) Handles c1DatenBottom.AfterColUpdate
        Dim i As Integer
        For i = 0 To Me.c1DatenBottom.Columns.Count - 1

            If LCase(Me.c1DatenBottom.Columns(i).DataField) = "mutiert_am" Then

                Me.c1DatenBottom.Columns(i).Value = Now
            End If
            If LCase(Me.c1DatenBottom.Columns(i).DataField) = "mutierer" Then

                Me.c1DatenBottom.Columns(i).Value = MitarbeiterNr
            End If

        Next


    End Sub

    ''' <summary>
    ''' Double-click connects exactly like the Verbinden button; exceptions are ignored.
    ''' </summary>
    Private Sub C1DatenLeft_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles c1DatenLeft.DoubleClick
        Try  'Zellinhalt übergeben und verbinden
            Call BtnVerbinden_Click(sender, e)
        Catch
        End Try
    End Sub

    Private Sub TBLeft_Click(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles c1DatenLeft.RowColChange
        Try
            Refresh_Bottomtable()
        Catch
        End Try
    End Sub

    Private Sub C1DatenRight_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles c1DatenRight.DoubleClick
        Try 'Zellinhalt übergeben und verbinden 
            Call BtnVerbinden_Click(sender, e)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TBRight_Click(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles c1DatenRight.RowColChange
        Refresh_Bottomtable()
    End Sub

    ''' <summary>
    ''' The focused side gives one key from its current row; each selected row on the other side
    ''' yields one link. With Fokus = 1 and three right rows selected, three links with the same
    ''' left key are inserted. More than one selected row on the focused side ends silently.
    ''' </summary>
    Private Sub BtnVerbinden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnVerbinden.Click
        check_changes()
        Dim AnzSelectedRowsleft As Integer = Me.c1DatenLeft.SelectedRows.Count
        Dim AnzSelectedRowsright As Integer = Me.c1DatenRight.SelectedRows.Count
        Dim AnzahlRows As Integer = 0
        Dim NewRowCheck As Boolean
        Dim Rows As C1.Win.C1TrueDBGrid.SelectedRowCollection
        Dim idLeft As Integer = 0
        Dim idRight As Integer = 0

        If (Fokus = 1 And AnzSelectedRowsleft > 1) Or (Fokus = 2 And AnzSelectedRowsright > 1) Then
            Exit Sub 'es ist kein neuer Eintrag da und es sind zwei Rows selektiert
        ElseIf Fokus = 1 Then
            AnzahlRows = AnzSelectedRowsright
            Rows = c1DatenRight.SelectedRows
        ElseIf Fokus = 2 Then
            AnzahlRows = AnzSelectedRowsleft
            Rows = c1DatenLeft.SelectedRows
        End If
        ' With nothing selected, one pass uses the other grid's current row.
        If AnzahlRows = 0 Then 'es ist später daten zu speichern, deswegen einen Eintrag hinzufügen
            AnzahlRows += 1
            NewRowCheck = True
        End If
        Dim x As Integer
        For x = 0 To AnzahlRows - 1
            If Fokus = 1 Then
                idLeft = CType(c1DatenLeft.Columns(0).Value, Integer)
                If NewRowCheck Then
                    idRight = CType(c1DatenRight.Columns(0).Value, Integer)
                Else : idRight = CType(c1DatenRight.Columns(0).CellValue(Rows(x)), Integer)
                End If
            Else
                idRight = CType(c1DatenRight.Columns(0).Value, Integer)
                If NewRowCheck Then
                    idLeft = CType(c1DatenLeft.Columns(0).Value, Integer)
                Else : idLeft = CType(c1DatenLeft.Columns(0).CellValue(Rows(x)), Integer)
                End If
            End If
            ' Columns 1 and 2 of the link table take the left and right key, as the bottom grid
            ' filters them; each link is saved on its own.
            domaintablebottom.Insert_Bottom_Table(domaintablebottom.Tabledata.Tables(0).Columns(1).ColumnName, idLeft, domaintablebottom.Tabledata.Tables(0).Columns(2).ColumnName, CStr(idRight))
            domaintablebottom.Save_Data()
        Next
        Refresh_Bottomtable()


    End Sub

    ''' <summary>
    ''' Copies every active link of the current left row to the entered document type number,
    ''' keeping the right key from column 2. Only runs with Fokus = 1, when the bottom grid is
    ''' filtered by the left row.
    ''' </summary>
    Private Sub VonDokumenttypKopierenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VonDokumenttypKopierenToolStripMenuItem.Click
        If Fokus <> 1 Then
            MsgBox("Bitte den Fokus der Tabellen wechseln.")
            Exit Sub 'für copy verfahren des Dokumentindex
        End If

        check_changes()

        Dim antwort As String = InputBox("Bitte geben Sie die Dokumenttyp-Nr. ein, zu welcher die Daten kopiert werden sollen." + Chr(13) + Chr(10) + "Von Dokumenttyp: " + Me.c1DatenLeft.Columns(0).Value.ToString() + " nach...")
        If antwort = "" Then Exit Sub
        If Not IsNumeric(antwort) Then Exit Sub
        Dim AnzSelectedRowsleft As Integer = Me.c1DatenLeft.SelectedRows.Count
        Dim AnzSelectedRowsright As Integer = Me.c1DatenRight.Splits(0).Rows.Count
        Dim AnzahlRows As Integer = 0
        Dim NewRowCheck As Boolean
        Dim Rows As C1.Win.C1TrueDBGrid.SelectedRowCollection
        Dim idLeft As Integer = 0
        Dim idRight As Integer = 0

        If (Fokus = 1 And AnzSelectedRowsleft > 1) Or (Fokus = 2 And AnzSelectedRowsright > 1) Then
            Exit Sub 'es ist kein neuer Eintrag da und es sind zwei Rows selektiert
        End If

        'Hier werden alle Werte kopiert, deswegen immer der aktuelle Wert
        Dim x As Integer


        For x = 0 To domaintablebottom.Tabledata.Tables(0).Rows.Count - 1

            If domaintablebottom.Tabledata.Tables(0).Rows(x).Item("Aktiv") = True Then
                idLeft = CType(antwort, Integer)
                idRight = CType(domaintablebottom.Tabledata.Tables(0).Rows(x).Item(2), Integer)
                domaintablebottom.Insert_Bottom_Table(domaintablebottom.Tabledata.Tables(0).Columns(1).ColumnName, idLeft, domaintablebottom.Tabledata.Tables(0).Columns(2).ColumnName, CStr(idRight))
            End If
        Next

        ' Unlike Verbinden, all copied links are saved together once.
        If domaintablebottom.Tabledata.HasChanges Then domaintablebottom.Save_Data()
        Refresh_Bottomtable()
        MsgBox("Kopiervorgang abgeschlossen.")
    End Sub

End Class
