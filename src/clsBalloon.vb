' Turns a Windows Forms ToolTip into a balloon tip by editing its native window directly. The
' handle comes from a private field read by reflection, and the window style is rewritten through
' GetWindowLong and SetWindowLong. Further messages then set a fixed title and colors.
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.Drawing

Public Class clsBalloon

  Private Enum ToolTipStyle
    TTS_BALLOON = &H40
    WS_BORDER = &H800000 'nicht offiziell
    TTS_NOPREFIX = &H2
    ''' <summary>
    ''' Tooltip messages are WM_USER, which is 1024, plus an offset.
    ''' </summary>
    TTM_SETTITLE = (1024 + 32)
    TTM_UPDATETIPTEXT = (1024 + 12)
    TTM_SETTIPBKCOLOR = (1024 + 19)
    TTM_SETTIPTEXTCOLOR = (1024 + 20)
  End Enum

  Private Enum ToolTipIcon
    TTI_INFO = 1
    TTI_WARNING = 2
    TTI_ERROR = 3
  End Enum

  Public Sub CustomBalloon(ByVal tip As ToolTip, Optional ByVal style As Int32 = 0)
    Dim tt As NativeWindow
    ' If the ToolTip type has no private instance field named window, GetField returns Nothing and
    ' this line throws.
    tt = CType(GetType(ToolTip).GetField("window", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(tip), NativeWindow)
    style = Win32.GetWindowLong(tt.Handle, Win32.GWL_STYLE)
    ' And Not clears the border bit, whether or not it was set.
    style = style And Not ToolTipStyle.WS_BORDER
    style = style Or ToolTipStyle.TTS_BALLOON Or ToolTipStyle.TTS_NOPREFIX
    Win32.SetWindowLong(tt.Handle, Win32.GWL_STYLE, style)
    'Title Setzen
    SetToolTipCaption(tt, "HOT-Keys")
    '' Hintergrundfarbe setzen
    SetToolTipBackColor(tt, Color.LemonChiffon)
    '' Forgergundfarbe setzen
    SetToolTipForeColor(tt, Color.Black)
  End Sub

  Private Sub SetToolTipCaption(ByVal tip As NativeWindow, ByVal Caption As String)
    Win32.SendMessage(tip.Handle, ToolTipStyle.TTM_SETTITLE, 1, Caption)
  End Sub

  Private Sub SetToolTipBackColor(ByVal tip As NativeWindow, ByVal c As Color)
    ' Rebuilding the color from R, G and B drops the alpha channel before ToWin32 packs it into
    ' the COLORREF integer the message expects.
    Dim cref As Int32 = ColorTranslator.ToWin32(Color.FromArgb(Convert.ToInt32(c.R), Convert.ToInt32(c.G), Convert.ToInt32(c.B)))
    Win32.SetToolColors(tip.Handle, ToolTipStyle.TTM_SETTIPBKCOLOR, cref, 0)
  End Sub

  Private Sub SetToolTipForeColor(ByVal tip As NativeWindow, ByVal c As Color)
    Dim cref As Int32 = ColorTranslator.ToWin32(Color.FromArgb(Convert.ToInt32(c.R), Convert.ToInt32(c.G), Convert.ToInt32(c.B)))
    Win32.SetToolColors(tip.Handle, ToolTipStyle.TTM_SETTIPTEXTCOLOR, cref, 0)
  End Sub

End Class
