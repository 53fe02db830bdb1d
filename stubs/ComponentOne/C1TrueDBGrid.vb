' Stand-in for ComponentOne True DBGrid for WinForms (C1.Win.C1TrueDBGrid.C1TrueDBGrid and C1TrueDBDropdown): a DataGridView
' that shows the bound DataSource/DataMember, writes edits back to it and raises the grid events the program handles.
Namespace C1.Win.C1TrueDBGrid

    ''' <summary>
    ''' This stub is built on the WinForms DataGridView, so the members it inherits (Rows,
    ''' CurrentCell, HitTest and the rest) behave as DataGridView's do, not as the library grid's
    ''' own.
    ''' </summary>
    Public Class C1TrueDBGrid
        Inherits DataGridView

        Public Event RowColChange(sender As Object, e As RowColChangeEventArgs)
        Public Event BeforeRowColChange(sender As Object, e As CancelEventArgs)
        Public Event BeforeColUpdate(sender As Object, e As BeforeColUpdateEventArgs)
        Public Event AfterColUpdate(sender As Object, e As ColEventArgs)
        Public Event AfterColEdit(sender As Object, e As ColEventArgs)
        Public Event BeforeInsert(sender As Object, e As CancelEventArgs)
        Public Event AfterInsert(sender As Object, e As EventArgs)
        Public Event FetchRowStyle(sender As Object, e As FetchRowStyleEventArgs)
        Public Event FetchCellStyle(sender As Object, e As FetchCellStyleEventArgs)
        Public Event FetchScrollTips(sender As Object, e As FetchScrollTipsEventArgs)
        Public Event FilterChange(sender As Object, e As EventArgs)
        ''' <summary>Raised by hierarchical (band) display only, which this grid does not offer.</summary>
        Public Event Expand(sender As Object, e As BandEventArgs)
        Public Event Collapse(sender As Object, e As BandEventArgs)

        Friend Quiet As Integer
        Private _src As Object, _member As String = ""
        Private _view As DataView
        Private _multi As MultiSelectEnum = MultiSelectEnum.Simple
        Private _last As New Point(-1, -1)
        Private _dirty As Boolean
        Private _filterBar, _allowSort As Boolean
        Private _tip As ToolTip, _filterEditor As TextBox, _filterCol As Integer
        Private _allowAdd, _newEdited As Boolean, _newRv As DataRowView

        Public Sub New()
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            StandardTab = True
            RowHeadersWidth = 22
            _allowSort = True
            Columns = New C1DataColumnCollection(Me)
            Splits = New GridSplitCollection(Me)
            SelectedRows = New SelectedRowCollection(Me)
            PrintInfo = New PrintInfo(Me)
        End Sub

        Public Shadows ReadOnly Property Columns As C1DataColumnCollection
        Public ReadOnly Property Splits As GridSplitCollection
        Public Shadows ReadOnly Property SelectedRows As SelectedRowCollection
        Public ReadOnly Property PrintInfo As PrintInfo
        Public ReadOnly Property PreviewInfo As New PreviewInfo
        Public ReadOnly Property Images As New GridImageCollection
        Public ReadOnly Property RowDivider As New GridLines
        Public Property PropBag As String
        Public Property GroupByCaption As String
        Public Property FetchRowStyles As Boolean
        Public Property ScrollTips As Boolean
        Public Property AllowUpdateOnBlur As Boolean = True
        Public Property AllowFilter As Boolean = True
        Public Property FilterActive As Boolean
        Public Property AllowDrag As Boolean
        Public Property AllowArrows As Boolean
        ''' <summary>
        ''' The grid code here reads none of CellTips, MarqueeStyle, DataView, FlatStyle or the
        ''' three colors below, so setting them does not change drawing or tips, unlike in the
        ''' library.
        ''' </summary>
        Public Property CellTips As CellTipEnum
        Public Property MarqueeStyle As MarqueeEnum
        Public Property DataView As DataViewEnum
        Public Property FlatStyle As FlatModeEnum
        Public Property RowSubDividerColor As Color
        Public Property CollapseColor As Color
        Public Property ExpandColor As Color

        Friend ReadOnly Property BaseColumns As DataGridViewColumnCollection
            Get
                Return MyBase.Columns
            End Get
        End Property
        Friend ReadOnly Property BaseSelectedRows As DataGridViewSelectedRowCollection
            Get
                Return MyBase.SelectedRows
            End Get
        End Property
        Friend ReadOnly Property View As DataView
            Get
                Return _view
            End Get
        End Property

        Friend Function Wrap(c As DataGridViewColumn) As C1DataColumn
            Return If(TryCast(c.Tag, C1DataColumn), New C1DataColumn(Me, c))
        End Function

        Friend Function RowView(row As Integer) As DataRowView
            If _view Is Nothing OrElse row < 0 OrElse row >= _view.Count Then Return Nothing
            Return _view(row)
        End Function

        Friend Sub SetValue(row As Integer, c As C1DataColumn, value As Object)
            Dim rv = RowView(row)
            If rv Is Nothing Then Return
            rv(c.DataField) = c.Conv(value)
            ' Set while the grid has no focus, the value goes into the table at once, as leaving the grid stores a row's edits.
            If AllowUpdateOnBlur AndAlso Not ContainsFocus AndAlso rv IsNot _newRv Then rv.EndEdit()
            ' A row that the stored value filters out (a note set inactive) is no longer there to redraw.
            If row < Rows.Count Then InvalidateRow(row)
        End Sub

#Region "Binding"
        ''' <summary>DataSet (with DataMember, else its first table), DataTable or DataView.</summary>
        Public Shadows Property DataSource As Object
            Get
                Return _src
            End Get
            Set(value As Object)
                _src = value : Rebind()
            End Set
        End Property

        Public Shadows Property DataMember As String
            Get
                Return _member
            End Get
            Set(value As String)
                _member = If(value, "") : Rebind()
            End Set
        End Property

        ''' <summary>
        ''' When the source resolves to the view that is already bound, this returns without
        ''' touching rows or columns, whereas the library's Rebind reinitializes the grid with data
        ''' from its data source.
        ''' </summary>
        Public Sub Rebind()
            Dim v As DataView = Nothing
            If TypeOf _src Is DataSet Then
                Dim ds = CType(_src, DataSet)
                If _member <> "" AndAlso ds.Tables.Contains(_member) Then
                    v = ds.Tables(_member).DefaultView
                ElseIf _member = "" AndAlso ds.Tables.Count > 0 Then
                    v = ds.Tables(0).DefaultView
                End If
            ElseIf TypeOf _src Is DataTable Then
                v = CType(_src, DataTable).DefaultView
            ElseIf TypeOf _src Is DataView Then
                v = CType(_src, DataView)
            End If
            If v Is _view AndAlso MyBase.DataSource Is v Then Return
            Quiet += 1
            Try
                If BindingContext Is Nothing Then BindingContext = New BindingContext
                ' Mono's DataGridView binds its source again when its handle is made (a hidden tab page shown first), which
                ' would drop the column setup made after binding: the handle is made before.
                If Not IsHandleCreated Then CreateHandle()
                _view = v : _newRv = Nothing
                MyBase.DataSource = v
            Finally
                Quiet -= 1
                _last = CurrentCellAddress
            End Try
        End Sub

        ''' <summary>Index of the current row (in the bound view).</summary>
        Public Property Bookmark As Integer
            Get
                Dim r = CurrentCellAddress.Y
                If r < 0 AndAlso _view IsNot Nothing AndAlso BindingContext IsNot Nothing Then r = BindingContext(_view).Position
                Return r
            End Get
            Set(value As Integer)
                If value < 0 OrElse value >= Rows.Count OrElse value = CurrentCellAddress.Y Then Return
                ' The marked rows stay marked (Mono's DataGridView clears them when the current row moves).
                Dim marked = SelectedRows.Cast(Of Integer).ToList()
                Dim c = CurrentCellAddress.X
                If c < 0 OrElse Not MyBase.Columns(c).Visible Then
                    Dim fc = MyBase.Columns.GetFirstColumn(DataGridViewElementStates.Visible)
                    c = If(fc Is Nothing, -1, fc.Index)
                End If
                If c >= 0 Then
                    CurrentCell = MyBase.Item(c, value)
                ElseIf _view IsNot Nothing Then
                    BindingContext(_view).Position = value
                End If
                For Each r In marked : MyBase.Rows(r).Selected = True : Next
            End Set
        End Property

        Public Property Row As Integer
            Get
                Return Bookmark
            End Get
            Set(value As Integer)
                Bookmark = value
            End Set
        End Property

        Public ReadOnly Property Col As Integer
            Get
                Return CurrentCellAddress.X
            End Get
        End Property

        ''' <summary>Value of column col in row row.</summary>
        Default Public Shadows ReadOnly Property Item(row As Integer, col As Integer) As Object
            Get
                Return Columns(col).CellValue(row)
            End Get
        End Property

        Public Function RowContaining(y As Integer) As Integer
            Return HitTest(RowHeadersWidth \ 2, y).RowIndex
        End Function

        Public Function CellContaining(x As Integer, y As Integer, ByRef rowAt As Integer, ByRef colAt As Integer) As Boolean
            Dim h = HitTest(x, y)
            rowAt = h.RowIndex : colAt = h.ColumnIndex
            Return h.Type = DataGridViewHitTestType.Cell
        End Function

        Public Sub BeginInit()
            CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        End Sub
        Public Sub EndInit()
            CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        End Sub
#End Region

#Region "Options"
        Public Property AllowUpdate As Boolean
            Get
                Return Not [ReadOnly]
            End Get
            Set(value As Boolean)
                [ReadOnly] = Not value
            End Set
        End Property

        ''' <summary>The user adds rows below the last one (Down or Enter on the last row, or a click on the marked row under it).</summary>
        Public Property AllowAddNew As Boolean
            Get
                Return _allowAdd
            End Get
            Set(value As Boolean)
                _allowAdd = value : Invalidate()
            End Set
        End Property

        Public Property AllowDelete As Boolean
            Get
                Return AllowUserToDeleteRows
            End Get
            Set(value As Boolean)
                AllowUserToDeleteRows = value
            End Set
        End Property

        Public Property AllowSort As Boolean
            Get
                Return _allowSort
            End Get
            Set(value As Boolean)
                _allowSort = value
                For Each c As DataGridViewColumn In MyBase.Columns
                    c.SortMode = If(value, DataGridViewColumnSortMode.Automatic, DataGridViewColumnSortMode.NotSortable)
                Next
            End Set
        End Property

        Public Property AllowRowSelect As Boolean
            Get
                Return SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
            End Get
            Set(value As Boolean)
                SelectionMode = If(value, DataGridViewSelectionMode.RowHeaderSelect, DataGridViewSelectionMode.CellSelect)
            End Set
        End Property

        Public Shadows Property MultiSelect As MultiSelectEnum
            Get
                Return _multi
            End Get
            Set(value As MultiSelectEnum)
                _multi = value
                MyBase.MultiSelect = value <> MultiSelectEnum.None
                If value = MultiSelectEnum.None Then ClearSelection()
            End Set
        End Property

        Public Property TabAction As TabActionEnum
            Get
                Return If(StandardTab, TabActionEnum.ControlNavigation, TabActionEnum.ColumnNavigation)
            End Get
            Set(value As TabActionEnum)
                StandardTab = value <> TabActionEnum.ColumnNavigation
            End Set
        End Property

        Public Property AlternatingRows As Boolean
            Get
                Return AlternatingRowsDefaultCellStyle.BackColor <> Color.Empty
            End Get
            Set(value As Boolean)
                ' Alternating rows get one fixed back color in this stub; the library's grid takes
                ' their look from EvenRowStyle and OddRowStyle instead.
                AlternatingRowsDefaultCellStyle.BackColor = If(value, Color.FromArgb(236, 242, 250), Color.Empty)
            End Set
        End Property

        ''' <summary>A second line in the column headers where the user types a filter for each column.</summary>
        Public Property FilterBar As Boolean
            Get
                Return _filterBar
            End Get
            Set(value As Boolean)
                If value = _filterBar Then Return
                _filterBar = value
                ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
                ColumnHeadersHeight = If(value, 2, 1) * (Font.Height + 9)
                If Not value AndAlso _filterEditor IsNot Nothing Then _filterEditor.Visible = False
            End Set
        End Property
#End Region

#Region "Filter"
        ''' <summary>Filters the bound view by the columns' FilterText (text columns: starts with; others: equal).</summary>
        Friend Sub ApplyFilter()
            If _view Is Nothing OrElse Not AllowFilter Then Return
            Dim parts As New List(Of String)
            For Each c As DataGridViewColumn In MyBase.Columns
                Dim w = TryCast(c.Tag, C1DataColumn)
                If w Is Nothing OrElse w.FilterText = "" OrElse Not _view.Table.Columns.Contains(w.DataField) Then Continue For
                Dim t = w.FilterText.Replace("'", "''")
                If w.DataType Is GetType(String) Then
                    Dim esc As New System.Text.StringBuilder
                    For Each ch In t
                        If "[]*%".IndexOf(ch) >= 0 Then esc.Append("[" & ch & "]") Else esc.Append(ch)
                    Next
                    parts.Add("[" & w.DataField & "] LIKE '" & esc.ToString() & "*'")
                Else
                    parts.Add("Convert([" & w.DataField & "], 'System.String') = '" & t & "'")
                End If
            Next
            Quiet += 1
            Try
                _view.RowFilter = String.Join(" AND ", parts)
            Finally
                Quiet -= 1
                _last = CurrentCellAddress
            End Try
            Invalidate()
        End Sub

        Private Sub ShowFilterEditor(col As Integer)
            If _filterEditor Is Nothing Then
                _filterEditor = New TextBox With {.BorderStyle = BorderStyle.FixedSingle}
                Controls.Add(_filterEditor)
                AddHandler _filterEditor.TextChanged, Sub()
                                                          If Not _filterEditor.Visible Then Return
                                                          Columns(_filterCol).FilterText = _filterEditor.Text
                                                          RaiseEvent FilterChange(Me, EventArgs.Empty)
                                                      End Sub
                AddHandler _filterEditor.KeyDown, Sub(s, e) If e.KeyCode = Keys.Enter OrElse e.KeyCode = Keys.Escape Then Focus()
                AddHandler _filterEditor.Leave, Sub() _filterEditor.Visible = False
            End If
            Dim r = GetCellDisplayRectangle(col, -1, True)
            _filterCol = col
            _filterEditor.Visible = False
            _filterEditor.Text = Columns(col).FilterText
            _filterEditor.SetBounds(r.X, r.Y + r.Height \ 2, r.Width, r.Height - r.Height \ 2)
            _filterEditor.Visible = True
            _filterEditor.Focus()
        End Sub
#End Region

#Region "Events"
        Protected Overrides Sub OnColumnAdded(e As DataGridViewColumnEventArgs)
            MyBase.OnColumnAdded(e)
            If Not _allowSort Then e.Column.SortMode = DataGridViewColumnSortMode.NotSortable
        End Sub

        Protected Overrides Sub OnCurrentCellChanged(e As EventArgs)
            MyBase.OnCurrentCellChanged(e)
            Dim p = CurrentCellAddress
            If _newRv IsNot Nothing AndAlso p.Y >= 0 AndAlso RowView(p.Y) IsNot _newRv Then
                If IsHandleCreated Then BeginInvoke(New MethodInvoker(AddressOf FinishNewRow)) Else FinishNewRow()
            End If
            If p.X < 0 OrElse p = _last Then Return
            _last = p
            If Quiet = 0 Then RaiseEvent RowColChange(Me, New RowColChangeEventArgs)
        End Sub

#Region "Adding rows"
        ' The add-new row is the grid's own: the DataGridView one fails on bound tables under Mono.
        Private Sub AddNewRow()
            If Not _allowAdd OrElse _view Is Nothing OrElse [ReadOnly] OrElse _newRv IsNot Nothing OrElse Not EndEdit() Then Return
            Dim a As New CancelEventArgs
            RaiseEvent BeforeInsert(Me, a)
            If a.Cancel Then Return
            Dim cm = BindingContext(_view)
            cm.AddNew()
            _newRv = TryCast(cm.Current, DataRowView) : _newEdited = False
            If _newRv Is Nothing Then Return
            For Each c As DataGridViewColumn In MyBase.Columns
                Dim w = TryCast(c.Tag, C1DataColumn)
                If w IsNot Nothing AndAlso w.DefaultValue IsNot Nothing AndAlso w.DataField <> "" Then _newRv(w.DataField) = w.Conv(w.DefaultValue)
            Next
            Bookmark = _view.Count - 1
            RaiseEvent AfterInsert(Me, EventArgs.Empty)
        End Sub

        ''' <summary>A new row the user typed into is kept, one left untouched is dropped; the cursor stays where it is.</summary>
        Private Sub FinishNewRow()
            Dim rv = _newRv
            If rv Is Nothing Then Return
            _newRv = Nothing
            If _newEdited Then rv.EndEdit() Else rv.CancelEdit()
            If Rows.Count = _view.Count Then Return
            Dim p = CurrentCellAddress
            Quiet += 1
            Try
                CType(BindingContext(_view), CurrencyManager).Refresh()
                If p.X >= 0 AndAlso p.Y >= 0 AndAlso p.Y < Rows.Count Then CurrentCell = MyBase.Item(p.X, p.Y)
            Finally
                Quiet -= 1
                _last = CurrentCellAddress
            End Try
        End Sub

        Private Function NewRowArea() As Rectangle
            If Not _allowAdd OrElse _view Is Nothing OrElse _newRv IsNot Nothing Then Return Rectangle.Empty
            Dim y = ColumnHeadersHeight + 1
            If Rows.Count > 0 Then
                Dim r = GetRowDisplayRectangle(Rows.Count - 1, False)
                If r.Height = 0 Then Return Rectangle.Empty
                y = r.Bottom
            End If
            Return New Rectangle(1, y, ClientSize.Width - 2, RowTemplate.Height)
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim r = NewRowArea()
            If r.IsEmpty Then Return
            e.Graphics.FillRectangle(SystemBrushes.Window, r)
            e.Graphics.DrawRectangle(SystemPens.ControlDark, r.X, r.Y, r.Width - 1, r.Height - 1)
            TextRenderer.DrawText(e.Graphics, "*", Font, New Rectangle(r.X, r.Y, RowHeadersWidth, r.Height), ForeColor)
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            If NewRowArea().Contains(e.Location) Then AddNewRow()
            ' A right click leaves the marked rows marked; a click on a record selector makes its row current as well
            ' (Mono's DataGridView clears the marks on any click and only marks the row of a record selector).
            Dim marked = If(e.Button = MouseButtons.Right, SelectedRows.Cast(Of Integer).ToList(), New List(Of Integer))
            MyBase.OnMouseDown(e)
            For Each r In marked : MyBase.Rows(r).Selected = True : Next
            Dim h = HitTest(e.X, e.Y)
            If e.Button = MouseButtons.Left AndAlso h.Type = DataGridViewHitTestType.RowHeader Then Bookmark = h.RowIndex
        End Sub

        Protected Overrides Function ProcessDataGridViewKey(e As KeyEventArgs) As Boolean
            If (e.KeyData = Keys.Down OrElse e.KeyData = Keys.Enter) AndAlso _allowAdd AndAlso Rows.Count > 0 AndAlso CurrentCellAddress.Y = Rows.Count - 1 AndAlso _newRv Is Nothing Then
                AddNewRow()
                Return True
            End If
            Return MyBase.ProcessDataGridViewKey(e)
        End Function
#End Region

        Protected Overrides Sub OnCellValidating(e As DataGridViewCellValidatingEventArgs)
            _dirty = False
            If Quiet = 0 Then
                If IsCurrentCellInEditMode AndAlso Not Equals(e.FormattedValue, CurrentCell.FormattedValue) Then
                    Dim a As New BeforeColUpdateEventArgs(e.ColumnIndex)
                    RaiseEvent BeforeColUpdate(Me, a)
                    If a.Cancel Then CancelEdit() Else _dirty = True
                End If
            End If
            MyBase.OnCellValidating(e)
        End Sub

        Protected Overrides Sub OnCellLeave(e As DataGridViewCellEventArgs)
            MyBase.OnCellLeave(e)
            If Quiet = 0 Then RaiseEvent BeforeRowColChange(Me, New CancelEventArgs)
        End Sub

        Protected Overrides Sub OnCellEndEdit(e As DataGridViewCellEventArgs)
            MyBase.OnCellEndEdit(e)
            If Quiet > 0 Then Return
            If _dirty AndAlso _newRv IsNot Nothing AndAlso RowView(e.RowIndex) Is _newRv Then _newEdited = True
            If _dirty Then RaiseEvent AfterColUpdate(Me, New ColEventArgs)
            _dirty = False
            RaiseEvent AfterColEdit(Me, New ColEventArgs)
            ' A new row goes into the table once a cell of it is typed: the form's save and close find it also when the
            ' cursor never left the row (in an empty grid there is no other row to move to).
            If _newEdited AndAlso RowView(e.RowIndex) Is _newRv Then
                If IsHandleCreated Then BeginInvoke(New MethodInvoker(AddressOf FinishNewRow)) Else FinishNewRow()
            End If
        End Sub

        ''' <summary>Leaving the grid stores the current row's edits in the bound table.</summary>
        Protected Overrides Sub OnLeave(e As EventArgs)
            If AllowUpdateOnBlur AndAlso _view IsNot Nothing AndAlso BindingContext IsNot Nothing AndAlso (_filterEditor Is Nothing OrElse Not _filterEditor.Focused) Then
                EndEdit()
                If _newRv IsNot Nothing Then FinishNewRow() Else BindingContext(_view).EndCurrentEdit()
            End If
            MyBase.OnLeave(e)
        End Sub

        Protected Overrides Sub OnCellFormatting(e As DataGridViewCellFormattingEventArgs)
            MyBase.OnCellFormatting(e)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse RowView(e.RowIndex) Is Nothing Then Return
            If FetchRowStyles Then RaiseEvent FetchRowStyle(Me, New FetchRowStyleEventArgs(e.RowIndex, New Style(e.CellStyle)))
            Dim w = TryCast(MyBase.Columns(e.ColumnIndex).Tag, C1DataColumn)
            If w Is Nothing Then Return
            If w.Display.FetchStyle Then RaiseEvent FetchCellStyle(Me, New FetchCellStyleEventArgs(e.RowIndex, New Style(e.CellStyle)))
            If w.IsCheck() Then Return
            Dim d = w.Translate(e.Value)
            If d IsNot Nothing Then
                e.Value = If(TypeOf d Is Image, "", CStr(d))
                e.FormattingApplied = True
            End If
        End Sub

        Protected Overrides Sub OnCellParsing(e As DataGridViewCellParsingEventArgs)
            Dim w = TryCast(MyBase.Columns(e.ColumnIndex).Tag, C1DataColumn)
            If w IsNot Nothing Then
                For Each kv In w.Choices()
                    If kv.Value = CStr(e.Value) Then
                        e.Value = w.Conv(kv.Key) : e.ParsingApplied = True
                        Exit For
                    End If
                Next
            End If
            MyBase.OnCellParsing(e)
        End Sub

        ''' <summary>Columns with value items or a drop-down offer their shown texts while typing.</summary>
        Protected Overrides Sub OnEditingControlShowing(e As DataGridViewEditingControlShowingEventArgs)
            MyBase.OnEditingControlShowing(e)
            Dim tb = TryCast(e.Control, TextBox)
            If tb Is Nothing Then Return
            Dim w = TryCast(CurrentCell.OwningColumn.Tag, C1DataColumn)
            Dim ch = If(w Is Nothing, Nothing, w.Choices())
            If ch Is Nothing OrElse ch.Count = 0 Then
                tb.AutoCompleteMode = AutoCompleteMode.None
                Return
            End If
            Dim src As New AutoCompleteStringCollection
            For Each kv In ch : src.Add(kv.Value) : Next
            tb.AutoCompleteCustomSource = src
            tb.AutoCompleteSource = AutoCompleteSource.CustomSource
            tb.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        End Sub

        Protected Overrides Sub OnCellPainting(e As DataGridViewCellPaintingEventArgs)
            MyBase.OnCellPainting(e)
            If e.Handled OrElse e.ColumnIndex < 0 Then Return
            If e.RowIndex = -1 AndAlso _filterBar Then
                Dim b = e.CellBounds, h = b.Height \ 2
                e.PaintBackground(e.ClipBounds, False)
                TextRenderer.DrawText(e.Graphics, CStr(e.Value), e.CellStyle.Font, New Rectangle(b.X + 2, b.Y, b.Width - 4, h), e.CellStyle.ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
                Dim fr As New Rectangle(b.X + 1, b.Y + h, b.Width - 3, b.Height - h - 2)
                e.Graphics.FillRectangle(SystemBrushes.Window, fr)
                Dim w = TryCast(MyBase.Columns(e.ColumnIndex).Tag, C1DataColumn)
                If w IsNot Nothing Then TextRenderer.DrawText(e.Graphics, w.FilterText, e.CellStyle.Font, fr, SystemColors.WindowText, TextFormatFlags.VerticalCenter)
                e.Handled = True
            ElseIf e.RowIndex >= 0 Then
                Dim w = TryCast(MyBase.Columns(e.ColumnIndex).Tag, C1DataColumn)
                If w Is Nothing Then Return
                Dim b = e.CellBounds
                If w.IsCheck() Then
                    e.Paint(e.ClipBounds, DataGridViewPaintParts.All And Not DataGridViewPaintParts.ContentForeground)
                    Dim st = w.CheckOf(e.Value)
                    ControlPaint.DrawCheckBox(e.Graphics, New Rectangle(b.X + (b.Width - 13) \ 2, b.Y + (b.Height - 13) \ 2, 13, 13),
                        If(st = CheckState.Unchecked, ButtonState.Normal, If(st = CheckState.Checked, ButtonState.Checked, ButtonState.Checked Or ButtonState.Inactive)))
                    e.Handled = True
                    Return
                End If
                Dim img = TryCast(w.Translate(e.Value), Image)
                If img Is Nothing Then Return
                e.Paint(e.ClipBounds, DataGridViewPaintParts.All And Not DataGridViewPaintParts.ContentForeground)
                e.Graphics.DrawImage(img, b.X + 2, b.Y + (b.Height - img.Height) \ 2, img.Width, img.Height)
                e.Handled = True
            End If
        End Sub

        Protected Overrides Sub OnCellBeginEdit(e As DataGridViewCellCancelEventArgs)
            Dim w = TryCast(MyBase.Columns(e.ColumnIndex).Tag, C1DataColumn)
            If w IsNot Nothing AndAlso w.IsCheck() Then e.Cancel = True
            MyBase.OnCellBeginEdit(e)
        End Sub

        ''' <summary>A click on a value-item check box moves the field to the next value.</summary>
        Protected Overrides Sub OnCellMouseClick(e As DataGridViewCellMouseEventArgs)
            MyBase.OnCellMouseClick(e)
            If e.Button <> MouseButtons.Left OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse RowView(e.RowIndex) Is Nothing Then Return
            Dim w = TryCast(MyBase.Columns(e.ColumnIndex).Tag, C1DataColumn)
            If w Is Nothing OrElse Not w.IsCheck() OrElse [ReadOnly] OrElse w.Col.ReadOnly Then Return
            ' The row keeps its place (one the new value filters out as well) until its change events have run and the click is done.
            Dim rv = RowView(e.RowIndex)
            If rv IsNot _newRv Then rv.BeginEdit() : BeginInvoke(New MethodInvoker(AddressOf rv.EndEdit))
            SetValue(e.RowIndex, w, w.NextCheckValue(w.CellValue(e.RowIndex)))
            If rv Is _newRv Then _newEdited = True
            RaiseEvent AfterColUpdate(Me, New ColEventArgs)
            RaiseEvent AfterColEdit(Me, New ColEventArgs)
        End Sub

        Protected Overrides Sub OnColumnHeaderMouseClick(e As DataGridViewCellMouseEventArgs)
            If _filterBar AndAlso e.Y > ColumnHeadersHeight \ 2 Then
                ShowFilterEditor(e.ColumnIndex)
                Return
            End If
            MyBase.OnColumnHeaderMouseClick(e)
        End Sub

        Protected Overrides Sub OnScroll(e As ScrollEventArgs)
            MyBase.OnScroll(e)
            If Not ScrollTips Then Return
            Dim vert = e.ScrollOrientation = ScrollOrientation.VerticalScroll
            Dim a As New FetchScrollTipsEventArgs(FirstDisplayedScrollingRowIndex, FirstDisplayedScrollingColumnIndex,
                                                  If(vert, ScrollBarEnum.VScrollBar, ScrollBarEnum.HScrollBar))
            RaiseEvent FetchScrollTips(Me, a)
            If a.ScrollTip = "" Then Return
            If _tip Is Nothing Then _tip = New ToolTip
            If a.TipStyle.ForeColor <> Color.Empty Then _tip.ForeColor = a.TipStyle.ForeColor
            Dim p = PointToClient(Cursor.Position)
            _tip.Show(a.ScrollTip, Me, p.X - 60, p.Y + 16, 1000)
        End Sub
#End Region

        ''' <summary>Writes the shown texts of the visible columns, one line per row, separated by delim.</summary>
        Public Sub ExportToDelimitedFile(path As String, selector As RowSelectorEnum, delim As String)
            ' The selector argument is ignored and every row is written, which matches AllRows,
            ' the only value this stub's RowSelectorEnum has.
            Dim lines As New List(Of String)
            For r = 0 To Splits(0).Rows.Count - 1
                Dim cells As New List(Of String)
                For Each c As C1DataColumn In Columns
                    If c.Col.Visible Then cells.Add(c.CellText(r))
                Next
                lines.Add(String.Join(delim, cells))
            Next
            System.IO.File.WriteAllLines(path, lines, System.Text.Encoding.Default)
        End Sub
    End Class

    ''' <summary>A list that a grid column uses to translate its stored values (DataField of DataSource) to shown texts (ListField).</summary>
    Public Class C1TrueDBDropdown
        Inherits DataGridView

        ''' <summary>
        ''' This stub's dropdown is a read-only DataGridView that nothing here opens beside a cell;
        ''' the library's dropdown drops down as a list under the grid cell being edited.
        ''' </summary>
        Public Sub New()
            [ReadOnly] = True
            AllowUserToAddRows = False
        End Sub

        Public Property DataField As String = ""
        Public Property ListField As String = ""
        Public Property ValueTranslate As Boolean
        Public Property AllowColMove As Boolean
        Public Property AllowColSelect As Boolean
        Public Property AllowRowSizing As RowSizingEnum
        Public Property FetchRowStyles As Boolean
        Public Property ScrollTips As Boolean
        Public Property ColumnCaptionHeight As Integer
        Public Property ColumnFooterHeight As Integer
        Public Property CaptionStyle As Style
        Public Property EvenRowStyle As Style
        Public Property OddRowStyle As Style
        Public Property FooterStyle As Style
        Public Property HeadingStyle As Style
        Public Property HighLightRowStyle As Style
        Public Property RecordSelectorStyle As Style
        Public Property Style As Style
        Public Property PropBag As String
        Public Property RowSubDividerColor As Color
        Public ReadOnly Property RowDivider As New GridLines
        Public ReadOnly Property Images As New GridImageCollection

        Public Property AlternatingRows As Boolean
            Get
                Return AlternatingRowsDefaultCellStyle.BackColor <> Color.Empty
            End Get
            Set(value As Boolean)
                ' This uses the same fixed color as the grid; EvenRowStyle and OddRowStyle above
                ' are not used for it, unlike in the library.
                AlternatingRowsDefaultCellStyle.BackColor = If(value, Color.FromArgb(236, 242, 250), Color.Empty)
            End Set
        End Property

        Private Function Table() As DataTable
            If TypeOf DataSource Is DataTable Then Return CType(DataSource, DataTable)
            If TypeOf DataSource Is DataView Then Return CType(DataSource, DataView).Table
            Return Nothing
        End Function

        Friend Function Lookup(v As Object) As Object
            Dim t = Table()
            If t Is Nothing OrElse Not t.Columns.Contains(DataField) OrElse Not t.Columns.Contains(ListField) Then Return Nothing
            For Each r As DataRow In t.Rows
                If r.RowState <> DataRowState.Deleted AndAlso Not IsDBNull(r(DataField)) AndAlso CStr(r(DataField)) = CStr(v) Then Return r(ListField)
            Next
            Return Nothing
        End Function

        Friend Sub AddChoices(l As List(Of KeyValuePair(Of Object, String)))
            Dim t = Table()
            If t Is Nothing OrElse Not t.Columns.Contains(DataField) OrElse Not t.Columns.Contains(ListField) Then Return
            For Each r As DataRow In t.Rows
                If r.RowState <> DataRowState.Deleted Then l.Add(New KeyValuePair(Of Object, String)(r(DataField), r(ListField).ToString()))
            Next
        End Sub
    End Class

End Namespace
