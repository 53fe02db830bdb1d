' Stand-in for ComponentOne True DBGrid (C1.Win.C1TrueDBGrid): the event arguments and enumerations the program uses.
Namespace C1.Win.C1TrueDBGrid

    ''' <summary>
    ''' Carries nothing in this stub; the library's RowColChangeEventArgs gives the previous row and
    ''' column (LastRow, LastCol).
    ''' </summary>
    Public Class RowColChangeEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>
    ''' Carries nothing in this stub, while the library's ColEventArgs tells which column the event
    ''' is about (ColIndex, Column).
    ''' </summary>
    Public Class ColEventArgs
        Inherits EventArgs
    End Class

    Public Class BandEventArgs
        Inherits EventArgs
    End Class

    Public Class CancelEventArgs
        Inherits EventArgs
        Public Property Cancel As Boolean
    End Class

    Public Class BeforeColUpdateEventArgs
        Inherits CancelEventArgs
        Public ReadOnly Property ColIndex As Integer
        Friend Sub New(col As Integer)
            ColIndex = col
        End Sub
    End Class

    Public Class FetchRowStyleEventArgs
        Inherits EventArgs
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property CellStyle As Style
        Friend Sub New(row As Integer, st As Style)
            Me.Row = row : CellStyle = st
        End Sub
    End Class

    Public Class FetchCellStyleEventArgs
        Inherits FetchRowStyleEventArgs
        Friend Sub New(row As Integer, st As Style)
            MyBase.New(row, st)
        End Sub
    End Class

    Public Class FetchScrollTipsEventArgs
        Inherits EventArgs
        Public Property ScrollTip As String = ""
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property ColIndex As Integer
        Public ReadOnly Property ScrollBar As ScrollBarEnum
        Public ReadOnly Property TipStyle As New Style
        Friend Sub New(row As Integer, col As Integer, bar As ScrollBarEnum)
            Me.Row = row : ColIndex = col : ScrollBar = bar
        End Sub
    End Class

    Public Enum AlignHorzEnum
        General
        Near
        Center
        Far
    End Enum
    Public Enum CellTipEnum
        Anchored = 1
        Floating = 2
    End Enum
    Public Enum DataViewEnum
        [Default]
    End Enum
    Public Enum FlatModeEnum
        Flat = 1
    End Enum
    Public Enum LineStyleEnum
        None
        [Single]
    End Enum
    Public Enum MarqueeEnum
        SolidCellBorder = 1
    End Enum
    Public Enum MultiSelectEnum
        None = 0
        [False] = 0
        Simple = 1
        Extended = 2
    End Enum
    Public Enum PresentationEnum
        Normal
        ComboBox
        CheckBox
    End Enum
    Public Enum RowSelectorEnum
        AllRows
    End Enum
    Public Enum RowSizingEnum
        AllRows = 1
        IndividualRows = 2
    End Enum
    Public Enum ScrollBarEnum
        HScrollBar = 0
        VScrollBar = 1
        Vertical = 1
    End Enum
    Public Enum SortDirEnum
        None
        Ascending
        Descending
    End Enum
    Public Enum TabActionEnum
        ControlNavigation
        ColumnNavigation
    End Enum

End Namespace
