Imports ElneVex

''' <summary>
''' Forms under Xvfb: the session state init_system sets up, the user's keys, typing and clicks, message pumping, and
''' message boxes answered with Answer (their texts kept in Boxes) instead of blocking the test.
''' </summary>
Public Module Ui
    Private s_LoggedIn As Boolean
    Private WithEvents s_Timer As Timer
    Private ReadOnly s_Dialoge As New HashSet(Of Form)
    Private Const Flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
    Public Boxes As New List(Of String)
    Public Answer As DialogResult = DialogResult.No
    Public Dialog As Action(Of Form)

    ''' <summary>The user, tenant and application data, read as init_system reads them.</summary>
    Public Sub Login()
        TestDb.Init()
        Boxes.Clear()
        Answer = DialogResult.No
        Dialog = Nothing
        If s_LoggedIn Then Exit Sub
        Assert.True(Globals.Mitarbeiter.Get_Mitarbeiter())
        Globals.Applikationsdaten = Globals.DivFnkt.Get_Appldata(1, Globals.Version)
        Globals.AppldataRow = 0
        s_LoggedIn = True
    End Sub

    Public Sub Pump(Optional ByVal ms As Integer = 100)
        If s_Timer Is Nothing Then
            s_Timer = New Timer With {.Interval = 200}
            s_Timer.Start()
        End If
        Dim t As Date = Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While Now < t
    End Sub

    ' True once the document's file is in doks (NewFileCheck stores it when it finds Word closed); waits up to 10 s.
    Public Function Gespeichert(ByVal dokumentid As String) As Boolean
        For i As Integer = 1 To 100
            If CInt(TestDb.Scalar("select count(*) from doks where dokumentid = @p0", dokumentid)) > 0 Then Return True
            Pump(100)
        Next
        Return False
    End Function

    ''' <summary>Waits until the documents closed in Office are stored (NewFileCheck finishes them off the UI thread).</summary>
    Public Sub Fertig()
        For i As Integer = 1 To 100
            If Globals.NewFileWacher.FilesToWatch.Count = 0 Then Exit For
            Pump(100)
        Next
    End Sub

    ' The first column of the rows a query gives.
    Public Function Liste(ByVal sql As String, ParamArray values() As Object) As List(Of Object)
        Dim t As New DataTable
        Using da As New SqlDataAdapter(sql, TestDb.ConnectionString)
            For i As Integer = 0 To values.Length - 1
                da.SelectCommand.Parameters.AddWithValue("@p" & i, values(i))
            Next
            da.Fill(t)
        End Using
        Return t.Rows.Cast(Of DataRow).Select(Function(r) r(0)).ToList()
    End Function

    ' Removes a document that a test made, with what was recorded for it.
    Public Sub Entfernen(ByVal dokumentid As String)
        For Each t As String In {"doks", "statushistory", "notizen", "dokumentinfo_wert", "dokumentzuordnungen", "dokumentinfomeldung",
                                 "dokumentfunktionsgruppe", "dokumentcoldindexwert", "dokument_in_bearbeitung", "journal_dokumentzugriff", "dokument"}
            TestDb.Scalar("delete from " & t & " where dokumentid = @p0", dokumentid)
        Next
    End Sub

    Public Function Open(Of T As Form)(ByVal f As T) As T
        Pump(0)
        f.Show()
        Pump()
        Return f
    End Function

    ''' <summary>A key the user presses in the grid.</summary>
    Public Sub Key(ByVal grid As DataGridView, ByVal k As Keys)
        GetType(DataGridView).GetMethod("ProcessDataGridViewKey", Flags).Invoke(grid, {New KeyEventArgs(k)})
        Pump()
    End Sub

    ''' <summary>The user types text into the cell of column field in the grid's current row.</summary>
    Public Sub Type(ByVal grid As DataGridView, ByVal field As String, ByVal text As String)
        Dim col = grid.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.DataPropertyName = field)
        grid.CurrentCell = grid.Item(col.Index, grid.CurrentCellAddress.Y)
        grid.BeginEdit(True)
        grid.EditingControl.Text = text
        grid.EndEdit()
        Pump()
    End Sub

    ''' <summary>A click of the user with button on the cell of column field in row row of the grid (no field: the row's record selector).</summary>
    Public Sub Click(ByVal grid As DataGridView, ByVal row As Integer, Optional ByVal field As String = Nothing, Optional ByVal button As MouseButtons = MouseButtons.Left)
        Dim col = If(field Is Nothing, -1, grid.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.DataPropertyName = field).Index)
        Dim r = grid.GetCellDisplayRectangle(col, row, False)
        Dim e As New MouseEventArgs(button, 1, r.X + r.Width \ 2, r.Y + r.Height \ 2, 0)
        grid.Focus()
        GetType(Control).GetMethod("OnMouseDown", Flags).Invoke(grid, {e})
        GetType(Control).GetMethod("OnMouseUp", Flags).Invoke(grid, {e})
        GetType(Control).GetMethod("OnMouseClick", Flags).Invoke(grid, {e})
        Pump()
    End Sub

    ''' <summary>A click on button i of the toolbar.</summary>
    Public Sub Press(ByVal bar As ToolBar, ByVal i As Integer)
        GetType(ToolBar).GetMethod("OnButtonClick", Flags).Invoke(bar, {New ToolBarButtonClickEventArgs(bar.Buttons(i))})
        Pump()
    End Sub

    ''' <summary>The first row of the grid whose cell in column field reads value, or -1.</summary>
    Public Function RowOf(ByVal grid As C1.Win.C1TrueDBGrid.C1TrueDBGrid, ByVal field As String, ByVal value As Object) As Integer
        For i As Integer = 0 To grid.Splits(0).Rows.Count - 1
            If CStr(grid.Columns(field).CellValue(i)) = CStr(value) Then Return i
        Next
        Return -1
    End Function

    ''' <summary>All nodes of the tree, each before its children.</summary>
    Public Function Knoten(ByVal nodes As TreeNodeCollection) As IEnumerable(Of TreeNode)
        Return nodes.Cast(Of TreeNode).SelectMany(Function(n) {n}.Concat(Knoten(n.Nodes)))
    End Function

    ''' <summary>The first node whose tag (trimmed) is tag, anywhere in the tree, or Nothing.</summary>
    Public Function Knoten(ByVal nodes As TreeNodeCollection, ByVal tag As String) As TreeNode
        Return Knoten(nodes).FirstOrDefault(Function(n) Trim(CStr(n.Tag)) = tag)
    End Function

    ''' <summary>The user types a number into the hit list and presses Enter.</summary>
    Public Sub Eingeben(ByVal liste As frmTrefferliste, ByVal nr As String)
        liste.txtnrpar00.Text = nr
        GetType(Control).GetMethod("OnKeyDown", Flags).Invoke(liste.txtnrpar00, {New KeyEventArgs(Keys.Enter)})
        Pump()
    End Sub

    ''' <summary>The user clicks the folder of document type dokumentart under the partner in the hit list.</summary>
    Public Sub Ordner(ByVal liste As frmTrefferliste, ByVal partner As String, ByVal dokumentart As Integer)
        liste.tvstruktur.SelectedNode = Knoten(liste.tvstruktur.Nodes, partner & "- " & dokumentart)
        Pump()
    End Sub

    ''' <summary>The modal dialogs to come, each handled by its step in turn.</summary>
    Public Sub Dialoge(ByVal ParamArray schritte() As Action(Of Form))
        Dim i As Integer = 0
        Dim naechster As Action(Of Form) = Nothing
        naechster = Sub(d)
                        Dim schritt As Action(Of Form) = schritte(i)
                        i += 1
                        If i < schritte.Length Then Dialog = naechster
                        schritt(d)
                    End Sub
        Dialog = naechster
    End Sub

    ''' <summary>An input box (InputBox) answered with text.</summary>
    Public Function Eingabe(ByVal text As String) As Action(Of Form)
        Return Sub(d)
                   d.Controls.OfType(Of TextBox)().First().Text = text
                   d.AcceptButton.PerformClick()
               End Sub
    End Function

    ' The dialog must be closed once the test's action on it is done; if not, or if the action fails, that is noted.
    Private Sub Bedienen(ByVal d As Action(Of Form), ByVal f As Form)
        Try
            d(f)
        Catch ex As Exception
            Boxes.Add(f.Name & ": " & ex.Message)
        End Try
        If f.Visible AndAlso f.DialogResult = DialogResult.None Then
            Boxes.Add(f.Name & " bleibt offen")
            f.Close()
        End If
    End Sub

    ' An open message box (Mono's MessageBoxForm) is answered: the button of Answer, else its first one. Another modal
    ' dialog is handed to Dialog (once, after the tick, once it is shown), or closed and its name kept in Boxes.
    Private Sub s_Timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles s_Timer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Visible OrElse Not f.Modal Then Continue For
            If Not CBool(GetType(Form).GetField("shown_raised", Flags).GetValue(f)) Then Continue For ' its Load still runs
            If Not s_Dialoge.Add(f) Then Continue For
            If f.GetType.Name <> "MessageBoxForm" Then
                If Dialog Is Nothing Then
                    Boxes.Add(f.GetType.Name)
                    f.Close()
                Else
                    Dim d As Action(Of Form) = Dialog
                    Dialog = Nothing
                    f.BeginInvoke(New MethodInvoker(Sub() Bedienen(d, f)))
                End If
                Continue For
            End If
            Dim target As Button = Nothing
            For Each b As Button In f.Controls.OfType(Of Button)()
                If b.Text.Replace("&", "") = Answer.ToString OrElse target Is Nothing Then target = b
            Next
            Boxes.Add(CStr(f.GetType.GetField("msgbox_text", Flags).GetValue(f)))
            If target IsNot Nothing Then target.PerformClick() Else f.Close()
        Next
    End Sub

    ''' <summary>The number of the default printer's last job (CUPS numbers them in order).</summary>
    Public Function Letzter_Druckauftrag() As Integer
        Dim p = Process.Start(New ProcessStartInfo("lpstat", "-W all -o") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim zeilen As String() = p.StandardOutput.ReadToEnd().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
        p.WaitForExit()
        Return zeilen.Select(Function(z) CInt(z.Split(" "c)(0).Split("-"c).Last())).DefaultIfEmpty(0).Max()
    End Function
End Module
