' Stands in for DevComponents.DotNetBar (ListBoxAdv, ListBoxItem, ElementStyle), which can't be had:
' a ListBox that draws each item's image and text and raises ItemClick when an item is clicked.
Namespace DevComponents.DotNetBar

    ''' <summary>
    ''' BackgroundStyle, AutoScroll and DragDropSupport are only stored here and change nothing,
    ''' unlike in DotNetBar's ListBoxAdv.
    ''' </summary>
    Public Class ListBoxAdv
        Inherits ListBox

        Public Event ItemClick As EventHandler

        Public Sub New()
            DrawMode = DrawMode.OwnerDrawFixed
            BackColor = SystemColors.Window
            ItemHeight = 20
            IntegralHeight = False
        End Sub

        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public Property AutoScroll As Boolean
        Public Property ContainerControlProcessDialogKey As Boolean
        Public Property DragDropSupport As Boolean
        Public Property LicenseKey As String

        Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
            e.DrawBackground()
            If e.Index < 0 OrElse e.Index >= Items.Count Then Return
            Dim item = Items(e.Index)
            Dim bild As Image = Nothing
            Dim text As String
            Dim lbi = TryCast(item, ListBoxItem)
            If lbi IsNot Nothing Then
                bild = lbi.Image
                text = lbi.Text
            Else
                text = Convert.ToString(item)
            End If
            Dim x = e.Bounds.X + 2
            If bild IsNot Nothing Then
                Dim h = e.Bounds.Height - 2
                e.Graphics.DrawImage(bild, New Rectangle(x, e.Bounds.Y + 1, h, h))
                x += h + 4
            End If
            Dim farbe = If((e.State And DrawItemState.Selected) = DrawItemState.Selected, SystemColors.HighlightText, ForeColor)
            TextRenderer.DrawText(e.Graphics, text, Font, New Rectangle(x, e.Bounds.Y, e.Bounds.Right - x, e.Bounds.Height), farbe,
                                  TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.EndEllipsis)
            e.DrawFocusRectangle()
        End Sub

        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            Dim i = IndexFromPoint(e.Location)
            If i >= 0 Then
                If SelectedIndex <> i Then SelectedIndex = i
                RaiseEvent ItemClick(Items(i), EventArgs.Empty)
            End If
        End Sub
    End Class

    Public Class ListBoxItem
        Public Property Name As String
        Public Property Text As String = ""
        Public Property Tag As Object
        Public Property Image As Image
        Public Property IsSelected As Boolean

        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    Public Class ElementStyle
        Public Property Name As String
        Public Property [Class] As String
        Public Property CornerType As eCornerType
        Public Property TextColor As Color
    End Class

    Public Enum eCornerType
        Square = 1
    End Enum

End Namespace
