' Stand-in for ComponentOne Input for WinForms (C1.Win.C1Input): C1TextBox (a TextBox with Value) and C1DateEdit
' (a date box with a drop-down calendar; empty means DBNull).
Namespace C1.Win.C1Input

    ''' <summary>
    ''' C1TextBox stores Value as its text, turning Nothing and DBNull into empty text. C1DateEdit
    ''' parses that text back with Date.TryParse (DBNull when parsing fails), rewrites valid input
    ''' as a short date on validation, and fills the box from a MonthCalendar in a drop-down below
    ''' it; FormatType is stored but not applied.
    ''' </summary>
    Public Class C1TextBox
        Inherits TextBox
        Implements System.ComponentModel.ISupportInitialize

        Public Overridable Property Value As Object
            Get
                Return Text
            End Get
            Set(value As Object)
                Text = If(value Is Nothing OrElse value Is DBNull.Value, "", value.ToString())
            End Set
        End Property

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>Date entry: typed (parsed on leaving) or chosen from the calendar of the drop-down button.</summary>
    Public Class C1DateEdit
        Inherits C1TextBox

        Private ReadOnly _btn As New Button With {.Dock = DockStyle.Right, .Width = 18, .TabStop = False, .FlatStyle = FlatStyle.Flat, .Cursor = Cursors.Default}
        Private _drop As ToolStripDropDown

        Public Sub New()
            Controls.Add(_btn)
            AddHandler _btn.Click, AddressOf ShowCalendar
            AddHandler _btn.Paint, Sub(s, e) ControlPaint.DrawComboButton(e.Graphics, _btn.ClientRectangle, ButtonState.Normal)
        End Sub

        Public Property FormatType As FormatTypeEnum = FormatTypeEnum.ShortDate

        Public Property VisibleButtons As DropDownControlButtonFlags
            Get
                Return If(_btn.Visible, DropDownControlButtonFlags.DropDown, 0)
            End Get
            Set(value As DropDownControlButtonFlags)
                _btn.Visible = (value And DropDownControlButtonFlags.DropDown) <> 0
            End Set
        End Property

        ''' <summary>The date shown, or DBNull when the box is empty.</summary>
        Public Overrides Property Value As Object
            Get
                Dim d As Date
                If Date.TryParse(Text, d) Then Return d
                Return DBNull.Value
            End Get
            Set(value As Object)
                If value Is Nothing OrElse value Is DBNull.Value Then
                    Text = ""
                Else
                    Text = CDate(value).ToShortDateString()
                End If
            End Set
        End Property

        Protected Overrides Sub OnValidating(e As System.ComponentModel.CancelEventArgs)
            Dim d As Date
            If Date.TryParse(Text, d) Then Text = d.ToShortDateString()
            MyBase.OnValidating(e)
        End Sub

        Private Sub ShowCalendar(sender As Object, e As EventArgs)
            Dim cal As New MonthCalendar With {.MaxSelectionCount = 1}
            If TypeOf Value Is Date Then cal.SetDate(CDate(Value))
            _drop = New ToolStripDropDown With {.Padding = Padding.Empty}
            _drop.Items.Add(New ToolStripControlHost(cal) With {.Padding = Padding.Empty})
            AddHandler cal.DateSelected, Sub(s, a)
                                             Value = a.Start
                                             _drop.Close()
                                             Focus()
                                         End Sub
            _drop.Show(Me, 0, Height)
        End Sub
    End Class

    Public Enum FormatTypeEnum
        ShortDate = 18
    End Enum

    <Flags>
    Public Enum DropDownControlButtonFlags
        DropDown = 2
    End Enum

End Namespace
