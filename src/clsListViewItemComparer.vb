' Orders ListViewItems by the text of one subitem column, either as decimals or as
' culture-sensitive strings, for use as a list view's sort comparer. Column and Numeric are read
' on each call, so changing them between sorts changes the ordering.
Imports System.Collections

Public Class clsListViewItemComparer
	Implements IComparer


    Private _Column As Integer
    Public Property Column() As Integer
        Get
            Return _Column
        End Get
        Set(ByVal Value As Integer)
            _Column = Value
        End Set
    End Property

    Private _Numeric As Boolean = False
    Public Property Numeric() As Boolean
        Get
            Return _Numeric
        End Get
        Set(ByVal Value As Boolean)
            _Numeric = Value
        End Set
    End Property

    ' Constructor
    Public Sub New(ByVal ColumnIndex As Integer)
        Column = ColumnIndex
    End Sub

    ''' <summary>
    ''' Throws if either argument is not a ListViewItem or has no subitem at index Column.
    ''' </summary>
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        Dim lvItem1 As ListViewItem
        Dim lvItem2 As ListViewItem
        lvItem1 = CType(x, ListViewItem)
        lvItem2 = CType(y, ListViewItem)

        ' Text that cannot be parsed counts as 0, so "abc" and "0" compare equal. "10" against "9"
        ' gives a positive result here but a negative one in the string branch below.
        If Numeric Then
            Dim val1 As Decimal
            Dim val2 As Decimal
            Try
                val1 = Decimal.Parse(lvItem1.SubItems(Column).Text)
            Catch
                val1 = 0
            End Try
            Try
                val2 = Decimal.Parse(lvItem2.SubItems(Column).Text)
            Catch
                val2 = 0
            End Try
            Compare = Decimal.Compare(val1, val2)
        Else
            Dim val1 As String = lvItem1.SubItems(Column).Text
            Dim val2 As String = lvItem2.SubItems(Column).Text
            Compare = String.Compare(val1, val2)
        End If
    End Function
End Class
