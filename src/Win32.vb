' Declares the Win32 window-style and message calls used by the balloon tooltip code, binding to
' the ANSI entry points of user32.
Imports System.Runtime.InteropServices
Public Class Win32

  Public Const GWL_STYLE As Int32 = -16

  Public Declare Function SendMessage Lib "user32.dll" Alias _
  "SendMessageA" (ByVal hwnd As IntPtr, _
                  ByVal wMsg As Int32, _
                  ByVal wParam As Int32, _
                  ByVal lParam As String) As Int32

  ''' <summary>
  ''' A second binding of SendMessageA whose last argument is an integer, so callers can pass
  ''' numeric values such as colors where SendMessage takes a string.
  ''' </summary>
  Public Declare Function SetToolColors Lib "user32.dll" Alias _
  "SendMessageA" (ByVal hwnd As IntPtr, _
                  ByVal wMsg As Int32, _
                  ByVal wParam As Int32, _
                  ByVal lParam As Int32) As Int32


  Public Declare Function GetWindowLong Lib "user32" Alias _
  "GetWindowLongA" (ByVal hwnd As IntPtr, _
                    ByVal nIndex As Integer) As Integer

  Public Declare Function SetWindowLong Lib "user32" Alias _
  "SetWindowLongA" (ByVal hwnd As IntPtr, _
                    ByVal nIndex As Integer, _
                    ByVal dwNewLong As Integer) As Integer
End Class
