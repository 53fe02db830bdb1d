' Stand-in for ComponentOne True DBGrid (C1.Win.C1TrueDBGrid): columns, splits, display columns, value items, styles,
' selected rows and the print/preview settings; each column wraps one DataGridViewColumn of the grid.
Imports System.Drawing.Printing

Namespace C1.Win.C1TrueDBGrid

    ''' <summary>A grid column: reads and writes the field DataField of the bound rows.</summary>
    Public Class C1DataColumn
        ''' <summary>
        ''' Each C1DataColumn wraps one DataGridViewColumn and stores itself in that column's Tag.
        ''' It reads and writes the bound field named by DataPropertyName through the grid's
        ''' RowView, Bookmark and SetValue. A value becomes shown text through ValueItems (when
        ''' Translate is on) or a value-translating DropDown, and otherwise through NumberFormat. A
        ''' click on a check-box column moves to the next value item. The display-column, split and
        ''' style classes forward width, visibility, lock and colours to the same
        ''' DataGridViewColumn, and PrintInfo draws the visible columns and rows into a print
        ''' preview.
        ''' </summary>
        Friend ReadOnly Grid As C1TrueDBGrid
        Friend Col As DataGridViewColumn
        Friend ReadOnly Display As C1DisplayColumn
        Private _filter As String = ""

        Friend Sub New(g As C1TrueDBGrid, c As DataGridViewColumn)
            Grid = g : Col = c : c.Tag = Me
            Display = New C1DisplayColumn(Me)
            ValueItems = New ValueItems(Me)
        End Sub

        Public ReadOnly Property DataField As String
            Get
                Return Col.DataPropertyName
            End Get
        End Property

        Public Property Caption As String
            Get
                Return Col.HeaderText
            End Get
            Set(value As String)
                Col.HeaderText = value
            End Set
        End Property

        Public ReadOnly Property DataType As Type
            Get
                Dim v = Grid.View
                If v IsNot Nothing AndAlso v.Table.Columns.Contains(DataField) Then Return v.Table.Columns(DataField).DataType
                Return If(Col.ValueType, GetType(String))
            End Get
        End Property

        Public ReadOnly Property ValueItems As ValueItems
        Public Property DropDown As C1TrueDBDropdown
        Public Property DefaultValue As Object
        Public Property EditMask As String
        Public Property EditMaskUpdate As Boolean

        Public Property NumberFormat As String
            Get
                Return Col.DefaultCellStyle.Format
            End Get
            Set(value As String)
                Col.DefaultCellStyle.Format = value
            End Set
        End Property

        Public Property FilterText As String
            Get
                Return _filter
            End Get
            Set(value As String)
                _filter = If(value, "")
                Grid.ApplyFilter()
            End Set
        End Property

        Public Property SortDirection As SortDirEnum
            Get
                Return CType(Col.HeaderCell.SortGlyphDirection, SortDirEnum)
            End Get
            Set(value As SortDirEnum)
                Col.HeaderCell.SortGlyphDirection = CType(value, SortOrder)
            End Set
        End Property

        ''' <summary>Value of this column in the current row (in the bound data).</summary>
        Public Property Value As Object
            Get
                Return CellValue(Grid.Bookmark)
            End Get
            Set(value As Object)
                Grid.SetValue(Grid.Bookmark, Me, value)
            End Set
        End Property

        ''' <summary>Shown text of the current row; while the user edits this cell, the text being edited.</summary>
        Public Property Text As String
            Get
                Dim c = Grid.CurrentCell
                If c IsNot Nothing AndAlso Grid.IsCurrentCellInEditMode AndAlso c.ColumnIndex = Col.Index Then Return CStr(c.EditedFormattedValue)
                Return CellText(Grid.Bookmark)
            End Get
            Set(value As String)
                Me.Value = value
            End Set
        End Property

        Public Function CellValue(row As Integer) As Object
            Dim rv = Grid.RowView(row)
            If rv Is Nothing OrElse DataField = "" Then Return DBNull.Value
            Return rv(DataField)
        End Function

        Public Function CellText(row As Integer) As String
            Return Shown(CellValue(row))
        End Function

        ''' <summary>Display value that ValueItems or the DropDown give for v, or Nothing.</summary>
        Friend Function Translate(v As Object) As Object
            If v Is Nothing OrElse v Is DBNull.Value Then Return Nothing
            If ValueItems.Translate Then
                For Each it In ValueItems.Values.Items
                    If it.Value IsNot Nothing AndAlso CStr(it.Value) = CStr(v) Then Return it.DisplayValue
                Next
            End If
            If DropDown IsNot Nothing AndAlso DropDown.ValueTranslate Then Return DropDown.Lookup(v)
            Return Nothing
        End Function

        Friend Function Shown(v As Object) As String
            If v Is Nothing OrElse v Is DBNull.Value Then Return ""
            Dim d = Translate(v)
            If d IsNot Nothing AndAlso Not TypeOf d Is Image Then Return CStr(d)
            If NumberFormat <> "" AndAlso TypeOf v Is IFormattable Then Return CType(v, IFormattable).ToString(NumberFormat, Nothing)
            Return v.ToString()
        End Function

        ''' <summary>Choices offered while editing: (stored value, shown text) from ValueItems or the DropDown.</summary>
        Friend Function Choices() As List(Of KeyValuePair(Of Object, String))
            Dim l As New List(Of KeyValuePair(Of Object, String))
            If ValueItems.Translate AndAlso ValueItems.Presentation <> PresentationEnum.CheckBox Then
                For Each it In ValueItems.Values.Items
                    If Not TypeOf it.DisplayValue Is Image Then l.Add(New KeyValuePair(Of Object, String)(it.Value, CStr(it.DisplayValue)))
                Next
            ElseIf DropDown IsNot Nothing AndAlso DropDown.ValueTranslate Then
                DropDown.AddChoices(l)
            End If
            Return l
        End Function

        Friend Function Conv(v As Object) As Object
            If v Is Nothing OrElse v Is DBNull.Value OrElse (TypeOf v Is String AndAlso CStr(v) = "" AndAlso DataType IsNot GetType(String)) Then Return DBNull.Value
            If TypeOf v Is IConvertible AndAlso DataType IsNot GetType(Object) Then Return Convert.ChangeType(v, DataType)
            Return v
        End Function

        ''' <summary>Shown as a check box that a click switches: Boolean fields and ValueItems.Presentation = CheckBox.</summary>
        Friend Function IsCheck() As Boolean
            Return ValueItems.Presentation = PresentationEnum.CheckBox OrElse DataType Is GetType(Boolean)
        End Function

        Friend Function CheckOf(v As Object) As CheckState
            For Each it In ValueItems.Values.Items
                If it.Value IsNot Nothing AndAlso Not IsDBNull(v) AndAlso CStr(it.Value) = CStr(v) Then
                    If TypeOf it.DisplayValue Is Boolean Then Return If(CBool(it.DisplayValue), CheckState.Checked, CheckState.Unchecked)
                    Return CheckState.Indeterminate
                End If
            Next
            Return If(Not IsDBNull(v) AndAlso v IsNot Nothing AndAlso (CStr(v) = "1" OrElse CStr(v) = "True"), CheckState.Checked, CheckState.Unchecked)
        End Function

        ''' <summary>The value a click moves to: the next value item, else 1/0.</summary>
        Friend Function NextCheckValue(v As Object) As Object
            Dim l = ValueItems.Values.Items
            For i = 0 To l.Count - 1
                If l(i).Value IsNot Nothing AndAlso Not IsDBNull(v) AndAlso CStr(l(i).Value) = CStr(v) Then Return l((i + 1) Mod l.Count).Value
            Next
            If l.Count > 0 Then Return l(0).Value
            Return If(CheckOf(v) = CheckState.Checked, 0, 1)
        End Function
    End Class

    Public Class C1DataColumnCollection
        Implements IEnumerable
        Private ReadOnly g As C1TrueDBGrid
        Friend Sub New(grid As C1TrueDBGrid)
            g = grid
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return g.BaseColumns.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As C1DataColumn
            Get
                Return g.Wrap(g.BaseColumns(index))
            End Get
        End Property

        ''' <summary>Column by caption, else by field name (case-insensitive).</summary>
        Default Public ReadOnly Property Item(name As String) As C1DataColumn
            Get
                For Each c As DataGridViewColumn In g.BaseColumns
                    If String.Equals(c.HeaderText, name, StringComparison.OrdinalIgnoreCase) Then Return g.Wrap(c)
                Next
                For Each c As DataGridViewColumn In g.BaseColumns
                    If String.Equals(c.DataPropertyName, name, StringComparison.OrdinalIgnoreCase) Then Return g.Wrap(c)
                Next
                Throw New ArgumentException("No column named " & name)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Dim l As New List(Of C1DataColumn)
            For i = 0 To Count - 1
                l.Add(Item(i))
            Next
            Return l.GetEnumerator()
        End Function
    End Class

    ''' <summary>Layout of a column in the split: width, visibility, lock and styles.</summary>
    Public Class C1DisplayColumn
        Public ReadOnly Property DataColumn As C1DataColumn
        Friend Sub New(dc As C1DataColumn)
            DataColumn = dc
        End Sub
        Private ReadOnly Property Col As DataGridViewColumn
            Get
                Return DataColumn.Col
            End Get
        End Property

        Public Property Width As Integer
            Get
                Return Col.Width
            End Get
            Set(value As Integer)
                If value < Col.MinimumWidth Then Col.MinimumWidth = Math.Max(2, value)
                Col.Width = Math.Max(2, value)
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return Col.Visible
            End Get
            Set(value As Boolean)
                DataColumn.Grid.Quiet += 1
                Try
                    Col.Visible = value
                Finally
                    DataColumn.Grid.Quiet -= 1
                End Try
            End Set
        End Property

        Public Property Locked As Boolean
            Get
                Return Col.ReadOnly
            End Get
            Set(value As Boolean)
                Col.ReadOnly = value
            End Set
        End Property

        Public Property FetchStyle As Boolean

        Public ReadOnly Property Style As Style
            Get
                Return New Style(Col.DefaultCellStyle)
            End Get
        End Property

        Public ReadOnly Property HeadingStyle As Style
            Get
                Return New Style(Col.HeaderCell.Style)
            End Get
        End Property

        Public Sub AutoSize()
            DataColumn.Grid.AutoResizeColumn(Col.Index, DataGridViewAutoSizeColumnMode.AllCells)
        End Sub
    End Class

    Public Class C1DisplayColumnCollection
        Private ReadOnly g As C1TrueDBGrid
        Friend Sub New(grid As C1TrueDBGrid)
            g = grid
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return g.BaseColumns.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer) As C1DisplayColumn
            Get
                Return g.Columns(index).Display
            End Get
        End Property
        Default Public ReadOnly Property Item(name As String) As C1DisplayColumn
            Get
                Return g.Columns(name).Display
            End Get
        End Property
    End Class

    Public Class GridSplit
        Public ReadOnly Property DisplayColumns As C1DisplayColumnCollection
        Public ReadOnly Property Rows As ViewRowCollection
        Friend Sub New(g As C1TrueDBGrid)
            DisplayColumns = New C1DisplayColumnCollection(g)
            Rows = New ViewRowCollection(g)
        End Sub
    End Class

    ''' <summary>The grid has one split.</summary>
    Public Class GridSplitCollection
        Private ReadOnly s As GridSplit
        Friend Sub New(g As C1TrueDBGrid)
            s = New GridSplit(g)
        End Sub
        Default Public ReadOnly Property Item(index As Integer) As GridSplit
            Get
                ' Only split 0 exists in this stub, and any other index throws. The library's grid
                ' can hold several splits.
                If index <> 0 Then Throw New ArgumentOutOfRangeException(NameOf(index))
                Return s
            End Get
        End Property
    End Class

    Public Class ViewRowCollection
        Private ReadOnly g As C1TrueDBGrid
        Friend Sub New(grid As C1TrueDBGrid)
            g = grid
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return If(g.View Is Nothing, 0, g.View.Count)
            End Get
        End Property
    End Class

    ''' <summary>Indexes of the rows the user marked (record selectors), ascending.</summary>
    Public Class SelectedRowCollection
        Implements IEnumerable
        Private ReadOnly g As C1TrueDBGrid
        Friend Sub New(grid As C1TrueDBGrid)
            g = grid
        End Sub

        Private Function Rows() As List(Of Integer)
            Dim l As New List(Of Integer)
            If g.MultiSelect = MultiSelectEnum.None Then Return l
            For Each r As DataGridViewRow In g.BaseSelectedRows
                If Not r.IsNewRow Then l.Add(r.Index)
            Next
            l.Sort()
            Return l
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As Integer
            Get
                Return Rows()(index)
            End Get
        End Property

        Public Sub Add(row As Integer)
            g.Rows(row).Selected = True
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Rows.GetEnumerator()
        End Function
    End Class

    Public Class ValueItems
        Private ReadOnly c As C1DataColumn
        Private _presentation As PresentationEnum
        Private _translate As Boolean
        Friend Sub New(col As C1DataColumn)
            c = col
            Values = New ValueItemCollection(Me)
        End Sub
        Public ReadOnly Property Values As ValueItemCollection
        Public Property DefaultItem As Integer
        Public Property CycleOnClick As Boolean
        Public Property Presentation As PresentationEnum
            Get
                Return _presentation
            End Get
            Set(value As PresentationEnum)
                _presentation = value : Changed()
            End Set
        End Property
        Public Property Translate As Boolean
            Get
                Return _translate
            End Get
            Set(value As Boolean)
                _translate = value : Changed()
            End Set
        End Property
        Friend Sub Changed()
            c.Grid.InvalidateColumn(c.Col.Index)
        End Sub
    End Class

    Public Class ValueItemCollection
        Private ReadOnly owner As ValueItems
        Friend ReadOnly Items As New List(Of ValueItem)
        Friend Sub New(o As ValueItems)
            owner = o
        End Sub
        Public Sub Add(item As ValueItem)
            Items.Add(item) : owner.Changed()
        End Sub
        Public Sub Clear()
            Items.Clear() : owner.Changed()
        End Sub
    End Class

    Public Class ValueItem
        Public Property Value As Object
        Public Property DisplayValue As Object
        Public Sub New()
        End Sub
        Public Sub New(value As String, displayValue As Object)
            Me.Value = value : Me.DisplayValue = displayValue
        End Sub
    End Class

    ''' <summary>Cell style; the grid's own styles write through to the DataGridView cell style they stand for.</summary>
    Public Class Style
        Private ReadOnly s As DataGridViewCellStyle
        Public Sub New()
            s = New DataGridViewCellStyle
        End Sub
        Friend Sub New(target As DataGridViewCellStyle)
            s = target
        End Sub
        Public Property ForeColor As Color
            Get
                Return s.ForeColor
            End Get
            Set(value As Color)
                s.ForeColor = value
            End Set
        End Property
        Public Property BackColor As Color
            Get
                Return s.BackColor
            End Get
            Set(value As Color)
                s.BackColor = value
            End Set
        End Property
        Public Property Font As Font
            Get
                Return s.Font
            End Get
            Set(value As Font)
                s.Font = value
            End Set
        End Property
        Public Property HorizontalAlignment As AlignHorzEnum
            Get
                Select Case s.Alignment
                    Case DataGridViewContentAlignment.MiddleLeft : Return AlignHorzEnum.Near
                    Case DataGridViewContentAlignment.MiddleCenter : Return AlignHorzEnum.Center
                    Case DataGridViewContentAlignment.MiddleRight : Return AlignHorzEnum.Far
                End Select
                Return AlignHorzEnum.General
            End Get
            Set(value As AlignHorzEnum)
                s.Alignment = {DataGridViewContentAlignment.NotSet, DataGridViewContentAlignment.MiddleLeft,
                    DataGridViewContentAlignment.MiddleCenter, DataGridViewContentAlignment.MiddleRight}(value)
            End Set
        End Property
    End Class

    Public Class GridLines
        Public Property Color As Color
        Public Property Style As LineStyleEnum
    End Class

    Public Class GridImageCollection
        Private ReadOnly l As New List(Of Image)
        Public Sub Add(img As Image)
            l.Add(img)
        End Sub
    End Class

    Public Class PreviewInfo
        Public Property Location As Point
        Public Property Size As Size
        Public Property ZoomFactor As Double = 75
    End Class

    ''' <summary>Printing of the grid: a print preview of its visible columns and rows with page header and footer.</summary>
    Public Class PrintInfo
        Public Enum RowHeightEnum
            rhNone
        End Enum
        Public Enum WrapTextEnum
            Auto
        End Enum
        Public Enum PageBreaksEnum
            Columns
        End Enum
        Public Enum FillEmptyEnum
            ZoomType
        End Enum

        Private ReadOnly g As C1TrueDBGrid
        Private _ps As PageSettings
        Friend Sub New(grid As C1TrueDBGrid)
            g = grid
        End Sub

        Public Property PageSettings As PageSettings
            Get
                If _ps Is Nothing Then _ps = New PageSettings
                Return _ps
            End Get
            Set(value As PageSettings)
                _ps = value
            End Set
        End Property
        Public Property PageHeader As String = ""
        Public Property PageFooter As String = ""
        Public ReadOnly Property PageHeaderStyle As New Style
        Public Property ShowProgressForm As Boolean
        Public Property UseGridColors As Boolean
        Public Property RepeatColumnHeaders As Boolean
        Public Property VarRowHeight As RowHeightEnum
        Public Property WrapText As WrapTextEnum
        Public Property PageBreak As PageBreaksEnum
        Public Property FillAreaWidth As FillEmptyEnum

        ''' <summary>Shows the grid's rows, paged, in a print preview window (the columns are scaled to the page width).</summary>
        Public Sub PrintPreview()
            ' Of the print settings, only PageHeader, PageFooter, RepeatColumnHeaders,
            ' PageSettings and the Font of PageHeaderStyle take effect. ShowProgressForm,
            ' UseGridColors, VarRowHeight, WrapText, PageBreak and FillAreaWidth are kept but
            ' ignored, unlike the library's printing.
            Dim cols As New List(Of C1DataColumn)
            For Each c As C1DataColumn In g.Columns
                If c.Col.Visible Then cols.Add(c)
            Next
            Dim n = g.Splits(0).Rows.Count
            Dim doc As New PrintDocument
            doc.DefaultPageSettings = PageSettings
            Dim row = 0, page = 0, pages = 0
            Dim f = g.Font, hf = If(PageHeaderStyle.Font, New Font(g.Font, FontStyle.Bold))
            AddHandler doc.BeginPrint, Sub(s, e)
                                           row = 0 : page = 0
                                           Dim ps = doc.DefaultPageSettings, lh = f.Height + 2
                                           Dim per = Math.Max(1, (ps.Bounds.Height - ps.Margins.Top - ps.Margins.Bottom - 3 * hf.Height - 4 * lh) \ lh)
                                           pages = Math.Max(1, CInt(Math.Ceiling(n / per)))
                                       End Sub
            AddHandler doc.PrintPage,
                Sub(s, e)
                    page += 1
                    Dim m = e.MarginBounds, gr = e.Graphics, lh = f.Height + 2, y = m.Top
                    gr.DrawString(PageHeader, hf, Brushes.Black, m.Left, y) : y += hf.Height * 2
                    Dim total = 0
                    For Each c In cols : total += c.Col.Width : Next
                    ' All visible columns are scaled to fit one page width, whatever PageBreak
                    ' says. For example, columns totalling 1000 px on a 650-unit margin width give
                    ' k = 0.65, so a 200 px column prints 130 units wide. Each cell is clipped to
                    ' a rectangle one line high, with no wrapping.
                    Dim k = If(total > 0, m.Width / total, 1.0)
                    Dim drawRow = Sub(texts As Func(Of C1DataColumn, String), fnt As Font)
                                      Dim x As Single = m.Left
                                      For Each c In cols
                                          Dim w = CSng(c.Col.Width * k)
                                          gr.DrawString(texts(c), fnt, Brushes.Black, New RectangleF(x, y, w - 2, lh))
                                          x += w
                                      Next
                                      y += lh
                                  End Sub
                    If page = 1 OrElse RepeatColumnHeaders Then drawRow(Function(c) c.Caption, hf)
                    While row < n AndAlso y + lh < m.Bottom - 2 * lh
                        Dim r = row
                        drawRow(Function(c) c.CellText(r), f)
                        row += 1
                    End While
                    Dim foot = PageFooter.Replace("\p", CStr(page)).Replace("\P", CStr(pages))
                    gr.DrawString(foot, f, Brushes.Black, m.Left, m.Bottom - 2 * lh)
                    e.HasMorePages = row < n
                End Sub
            Using dlg As New PrintPreviewDialog
                dlg.Document = doc
                dlg.Size = If(g.PreviewInfo.Size.Width > 0, g.PreviewInfo.Size, New Size(800, 600))
                If g.PreviewInfo.ZoomFactor > 0 Then dlg.PrintPreviewControl.Zoom = g.PreviewInfo.ZoomFactor / 100
                dlg.ShowDialog()
            End Using
        End Sub
    End Class

End Namespace
