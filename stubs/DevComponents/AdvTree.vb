' Stands in for DevComponents.AdvTree (DotNetBar's multi-column tree control), which can't be had:
' a TreeView whose nodes show their further cells after the node text, with Ctrl+click multi-selection.

Namespace DevComponents.AdvTree

    ''' <summary>
    ''' A plain WinForms TreeView rather than DotNetBar's own drawn control: a node's further cells
    ''' are joined to its text with " | " instead of being drawn in columns, and Ctrl+click
    ''' multi-selection is kept in a list and shown with highlight colours.
    ''' </summary>
    Public Class AdvTree
        Inherits TreeView
        Implements ISupportInitialize

        Private ReadOnly _nodes As NodeCollection
        Private ReadOnly _auswahl As New List(Of Node)
        Private _connector As NodeConnector
        Private _nodeStyle As DotNetBar.ElementStyle

        Public Sub New()
            _nodes = New NodeCollection(MyBase.Nodes)
            HideSelection = False
        End Sub

        Public Shadows ReadOnly Property Nodes As NodeCollection
            Get
                Return _nodes
            End Get
        End Property

        ''' <summary>
        ''' Columns and Styles are only kept as lists, so no column headers are shown, whereas
        ''' AdvTree shows its columns with headers.
        ''' </summary>
        Public ReadOnly Property Columns As New List(Of ColumnHeader)
        Public ReadOnly Property Styles As New List(Of DotNetBar.ElementStyle)
        Public ReadOnly Property BackgroundStyle As New DotNetBar.ElementStyle
        ''' <summary>
        ''' DragDropEnabled, DragDropNodeCopyEnabled and AllowExternalDrop are only stored and let
        ''' no node be dragged here, whereas AdvTree moves nodes by drag and drop when
        ''' DragDropEnabled is set.
        ''' </summary>
        Public Property DragDropEnabled As Boolean
        Public Property DragDropNodeCopyEnabled As Boolean
        Public Property AllowExternalDrop As Boolean
        Public Property LicenseKey As String
        Public Property MultiSelect As Boolean

        Public Property NodesConnector As NodeConnector
            Get
                Return _connector
            End Get
            Set(value As NodeConnector)
                _connector = value
                If value IsNot Nothing AndAlso Not value.LineColor.IsEmpty Then LineColor = value.LineColor
            End Set
        End Property

        Public Property NodeStyle As DotNetBar.ElementStyle
            Get
                Return _nodeStyle
            End Get
            Set(value As DotNetBar.ElementStyle)
                _nodeStyle = value
                If value IsNot Nothing AndAlso Not value.TextColor.IsEmpty Then ForeColor = value.TextColor
            End Set
        End Property

        Public Shadows Property SelectedNode As Node
            Get
                Return TryCast(MyBase.SelectedNode, Node)
            End Get
            Set(value As Node)
                MyBase.SelectedNode = value
            End Set
        End Property

        ''' <summary>The selected node and, with MultiSelect, the nodes added to it by Ctrl+click.</summary>
        Public ReadOnly Property SelectedNodes As List(Of Node)
            Get
                _auswahl.RemoveAll(Function(n) n.TreeView IsNot Me)
                Dim sel = SelectedNode
                If sel IsNot Nothing AndAlso Not _auswahl.Contains(sel) Then _auswahl.Insert(0, sel)
                Return New List(Of Node)(_auswahl)
            End Get
        End Property

        Protected Overrides Sub OnAfterSelect(e As TreeViewEventArgs)
            Dim n = TryCast(e.Node, Node)
            Dim mehrfach = MultiSelect AndAlso (Control.ModifierKeys And Keys.Control) = Keys.Control
            If Not mehrfach Then
                For Each alt In _auswahl
                    alt.BackColor = Color.Empty
                    alt.ForeColor = Color.Empty
                Next
                _auswahl.Clear()
            Else
                For Each alt In _auswahl
                    alt.BackColor = SystemColors.Highlight
                    alt.ForeColor = SystemColors.HighlightText
                Next
            End If
            If n IsNot Nothing AndAlso Not _auswahl.Contains(n) Then _auswahl.Add(n)
            MyBase.OnAfterSelect(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            BeginUpdate()
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            EndUpdate()
        End Sub
    End Class

    Public Class Node
        Inherits TreeNode

        Private ReadOnly _cells As CellCollection
        Private ReadOnly _nodes As NodeCollection

        Public Sub New()
            _cells = New CellCollection(Me)
            _nodes = New NodeCollection(MyBase.Nodes)
        End Sub

        ''' <summary>The node's own text; it is also its first cell, Cells(0).</summary>
        Public Shadows Property Text As String
            Get
                Return _cells.Item(0).Text
            End Get
            Set(value As String)
                _cells.Item(0).Text = value
            End Set
        End Property

        Public ReadOnly Property Cells As CellCollection
            Get
                Return _cells
            End Get
        End Property

        Public Shadows ReadOnly Property Nodes As NodeCollection
            Get
                Return _nodes
            End Get
        End Property

        Public Shadows ReadOnly Property Parent As Node
            Get
                Return TryCast(MyBase.Parent, Node)
            End Get
        End Property

        Public Shadows Property ImageIndex As Integer
            Get
                Return MyBase.ImageIndex
            End Get
            Set(value As Integer)
                MyBase.ImageIndex = value
                MyBase.SelectedImageIndex = value
            End Set
        End Property

        Public Property Expanded As Boolean
            Get
                Return IsExpanded
            End Get
            Set(value As Boolean)
                If value Then Expand() Else Collapse()
            End Set
        End Property

        ''' <summary>Shows the cells one after the other, separated by " | ".</summary>
        Friend Sub Anzeigen()
            Dim teile As New List(Of String)
            For i = 0 To _cells.Count - 1
                teile.Add(_cells.Item(i).Text)
            Next
            Dim s = String.Join(" | ", teile)
            If MyBase.Text <> s Then MyBase.Text = s
        End Sub
    End Class

    Public Class NodeCollection
        Implements IEnumerable

        Private ReadOnly _inner As TreeNodeCollection

        Friend Sub New(inner As TreeNodeCollection)
            _inner = inner
        End Sub

        Public Sub Add(node As Node)
            Dim aufklappen = node.IsExpanded
            _inner.Add(node)
            If aufklappen Then node.Expand()
        End Sub

        Public Sub AddRange(nodes As Node())
            For Each n In nodes
                Add(n)
            Next
        End Sub

        Public Sub Clear()
            _inner.Clear()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _inner.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As Node
            Get
                Return CType(_inner(index), Node)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _inner.GetEnumerator()
        End Function
    End Class

    Public Class Cell
        Private _text As String = ""
        Friend Owner As Node

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = If(value, "")
                If Owner IsNot Nothing Then Owner.Anzeigen()
            End Set
        End Property
    End Class

    Public Class CellCollection
        Private ReadOnly _owner As Node
        Private ReadOnly _cells As New List(Of Cell)

        Friend Sub New(owner As Node)
            _owner = owner
            _cells.Add(New Cell With {.Owner = owner})
        End Sub

        Public Sub Add(cell As Cell)
            cell.Owner = _owner
            _cells.Add(cell)
            _owner.Anzeigen()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _cells.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As Cell
            Get
                Return _cells(index)
            End Get
        End Property
    End Class

    Public Class ColumnHeader
        Public Property Name As String
        Public Property Text As String
        Public Property SortingEnabled As Boolean = True
        Public ReadOnly Property Width As New ColumnWidth
    End Class

    Public Class ColumnWidth
        Public Property Absolute As Integer
        Public Property AutoSize As Boolean
        Public Property AutoSizeMinHeader As Boolean
    End Class

    Public Class NodeConnector
        Public Property LineColor As Color
    End Class

End Namespace
