' Stand-in for ComponentOne List for WinForms (C1.Win.C1List.C1Combo): a ComboBox filled with AddItem; the list's styling
' settings are kept but not drawn.
Namespace C1.Win.C1List

    ''' <summary>
    ''' C1Combo is a plain ComboBox. AddItem appends each string as one whole item, so
    ''' AddItemSeparator never splits it into columns as the library does. The Editor colours and
    ''' font write through to the box's own BackColor, ForeColor and Font, and AutoCompletion turns
    ''' Append completion over the list items on or off.
    ''' </summary>
    Public Class C1Combo
        Inherits ComboBox
        Implements System.ComponentModel.ISupportInitialize

        Private ReadOnly _col As New ComboColumn

        Public Sub AddItem(item As String)
            Items.Add(item)
        End Sub

        Public Sub ClearItems()
            Items.Clear()
        End Sub

        ''' <summary>Index of the first item from start on whose text equals s (ignoring case), else -1.</summary>
        Public Overloads Function FindStringExact(s As String, start As Integer, col As Integer) As Integer
            ' The col argument is ignored because this list has only one column.
            For i = Math.Max(0, start) To Items.Count - 1
                If String.Equals(GetItemText(Items(i)), s, StringComparison.CurrentCultureIgnoreCase) Then Return i
            Next
            Return -1
        End Function

        ''' <summary>The list has one column (split 0, column 0).</summary>
        Public ReadOnly Property Splits(index As Integer) As ComboSplit
            Get
                Return New ComboSplit(_col)
            End Get
        End Property

        Public ReadOnly Property Columns(index As Integer) As ComboColumn
            Get
                Return _col
            End Get
        End Property

        Public Property AutoCompletion As Boolean
            Get
                Return AutoCompleteMode <> AutoCompleteMode.None
            End Get
            Set(value As Boolean)
                AutoCompleteSource = AutoCompleteSource.ListItems
                AutoCompleteMode = If(value, AutoCompleteMode.Append, AutoCompleteMode.None)
            End Set
        End Property

        Public Property EditorBackColor As Color
            Get
                Return BackColor
            End Get
            Set(value As Color)
                BackColor = value
            End Set
        End Property
        Public Property EditorForeColor As Color
            Get
                Return ForeColor
            End Get
            Set(value As Color)
                ForeColor = value
            End Set
        End Property
        Public Property EditorFont As Font
            Get
                Return Font
            End Get
            Set(value As Font)
                Font = value
            End Set
        End Property

        Public Property AutoDropDown As Boolean
        Public Property AddItemSeparator As Char = ";"c
        Public Property Caption As String
        Public Property CaptionHeight As Integer
        Public Property CaptionVisible As Boolean
        Public Property CharacterCasing As CharacterCasing
        Public Property ColumnCaptionHeight As Integer
        Public Property ColumnFooterHeight As Integer
        Public Property ColumnHeaders As Boolean
        Public Property ContentHeight As Integer
        Public Property DataMode As DataModeEnum
        Public Property DeadAreaBackColor As Color
        Public Property EditorHeight As Integer
        Public Property MatchEntryTimeout As Long
        Public Property MouseCursor As Cursor
        Public Property PropBag As String
        Public Property RowSubDividerColor As Color
        Public Property CaptionStyle As Style
        Public Property EvenRowStyle As Style
        Public Property OddRowStyle As Style
        Public Property FooterStyle As Style
        Public Property HeadingStyle As Style
        Public Property HighLightRowStyle As Style
        Public Property SelectedStyle As Style
        Public Property Style As Style
        Public ReadOnly Property RowDivider As New GridLines
        Public ReadOnly Property Images As New GridImageCollection

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class ComboColumn
        Public Property Caption As String = ""
        Public Property Width As Integer
    End Class

    Public Class ComboSplit
        Private ReadOnly c As ComboColumn
        Friend Sub New(col As ComboColumn)
            c = col
        End Sub
        Public ReadOnly Property DisplayColumns(index As Integer) As ComboColumn
            Get
                Return c
            End Get
        End Property
    End Class

    Public Class Style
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

    Public Enum DataModeEnum
        AddItem = 4
    End Enum

    Public Enum LineStyleEnum
        None
    End Enum

End Namespace
