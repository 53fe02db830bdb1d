' Dialog around a MonthCalendar: on load it sizes itself to fit the calendar and the button,
' either button just closes it, and double-clicking the calendar shows a message box.
Imports System

Public Class frmCalendar_SP

   Public Sub New()
      MyBase.New()

      'This call is required by the Windows Form Designer.
      InitializeComponent()

   End Sub

   Dim m_datum As Date

   Private Sub btnAbbruch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbbruch.Click
      Me.Close()
   End Sub

   Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
      Me.Close()
   End Sub

   ''' <summary>
   ''' Form size comes from the control sizes, e.g. calendar 227 by 162 and button height 23 give
   ''' 234 by 195.
   ''' </summary>
   Private Sub frmCalendar_SP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
      Me.Width = MonthCalendar1.Width + 7
      Me.Height = MonthCalendar1.Height + Button1.Height + 10
   End Sub

   Private Sub MonthCalendar1_DateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar1.DateChanged
   End Sub

   Private Sub MonthCalendar1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MonthCalendar1.DoubleClick
      MsgBox("Hallo")
   End Sub
End Class
