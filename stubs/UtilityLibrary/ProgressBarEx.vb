' Stands in for UtilityLibrary.WinControls.ProgressBarEx (a drawn progress bar of the UtilityLibrary
' control set), which can't be had: a ProgressBar that paints itself with the colours, bitmaps and text set on it.

Namespace UtilityLibrary.WinControls

    Public Class ProgressBarEx
        Inherits ProgressBar

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer, True)
        End Sub

        Public Property BackgroundBitmap As Bitmap
        Public Property BackgroundColor As Color = SystemColors.Control
        Public Property Border3D As Border3DStyle = Border3DStyle.Flat
        Public Property BorderColor As Color = SystemColors.ControlDark
        Public Property EnableBorder3D As Boolean
        Public Property ForegroundBitmap As Bitmap
        Public Property ForegroundColor As Color = SystemColors.Highlight
        Public Property GradientStartColor As Color
        Public Property GradientMiddleColor As Color
        Public Property GradientEndColor As Color
        Public Property ProgressTextColor As Color
        Public Property ProgressTextHiglightColor As Color
        Public Property ShowProgressText As Boolean
        Public Property Smooth As Boolean

        Public Shadows Property Value As Integer
            Get
                Return MyBase.Value
            End Get
            Set(value As Integer)
                MyBase.Value = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g = e.Graphics
            Dim r = ClientRectangle
            If BackgroundBitmap IsNot Nothing Then
                Using b As New TextureBrush(BackgroundBitmap)
                    g.FillRectangle(b, r)
                End Using
            Else
                Using b As New SolidBrush(BackgroundColor)
                    g.FillRectangle(b, r)
                End Using
            End If
            Dim innen = Rectangle.Inflate(r, -2, -2)
            Dim spanne = Math.Max(1, Maximum - Minimum)
            Dim breite = CInt(innen.Width * CDbl(MyBase.Value - Minimum) / spanne)
            Dim voll As New Rectangle(innen.X, innen.Y, breite, innen.Height)
            If breite > 0 Then
                If ForegroundBitmap IsNot Nothing Then
                    Using b As New TextureBrush(ForegroundBitmap)
                        g.FillRectangle(b, voll)
                    End Using
                ElseIf Not GradientStartColor.IsEmpty AndAlso Not GradientEndColor.IsEmpty Then
                    Using b As New LinearGradientBrush(innen, GradientStartColor, GradientEndColor, LinearGradientMode.Horizontal)
                        If Not GradientMiddleColor.IsEmpty Then
                            b.InterpolationColors = New ColorBlend With {
                                .Colors = {GradientStartColor, GradientMiddleColor, GradientEndColor},
                                .Positions = {0.0F, 0.5F, 1.0F}}
                        End If
                        g.FillRectangle(b, voll)
                    End Using
                Else
                    Using b As New SolidBrush(ForegroundColor)
                        g.FillRectangle(b, voll)
                    End Using
                End If
            End If
            If ShowProgressText Then
                Dim text = CInt(100.0 * (MyBase.Value - Minimum) / spanne).ToString() & " %"
                Dim flags = TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter
                TextRenderer.DrawText(g, text, Font, r, If(ProgressTextColor.IsEmpty, ForeColor, ProgressTextColor), flags)
                If breite > 0 AndAlso Not ProgressTextHiglightColor.IsEmpty Then
                    g.SetClip(voll)
                    TextRenderer.DrawText(g, text, Font, r, ProgressTextHiglightColor, flags)
                    g.ResetClip()
                End If
            End If
            If EnableBorder3D Then
                ControlPaint.DrawBorder3D(g, r, Border3D)
            Else
                ControlPaint.DrawBorder(g, r, BorderColor, ButtonBorderStyle.Solid)
            End If
        End Sub
    End Class

End Namespace
