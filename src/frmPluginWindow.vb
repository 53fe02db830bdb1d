' Starts the plug-in host executable from the configured path and embeds its main window,
' maximized, inside this form.
Imports System
Imports System.Windows.Forms
Imports System.Resources
Imports System.Data.SqlClient
Imports ElneVex.Globals
Imports EDOKALib.BusinessLogic
Partial Public Class frmPluginWindow
    Private Sub frmPluginWindow_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
    Public Sub Get_Plugins()
        Dim p As System.Diagnostics.Process = New System.Diagnostics.Process()
        p.StartInfo.FileName = New clsPlugin().get_path() & "\EDOKA_Erweiterungen.exe"
        ' Gives the host the handle of the parent form (or of this form when it has none) as its argument.
        p.StartInfo.Arguments = If(Me.ParentForm, Me).Handle.ToString()
        p.StartInfo.WindowStyle = ProcessWindowStyle.Minimized
        p.Start()
        Dim HandleOffice1 As IntPtr
        HandleOffice1 = Win32API.FindWindow(vbNullString, "EDOKA_Erweiterungen.exe")
        Dim AktuelleZeit As DateTime = Now

        ' Pumps messages for one second so this form stays responsive while the host starts.
        While Now < AktuelleZeit.AddSeconds(1)
            System.Windows.Forms.Application.DoEvents()
        End While
        p.WaitForInputIdle()
        ' Reparents the host's main window so that it is shown inside this form's client area.
        Win32API.SetParent(p.MainWindowHandle, Me.Handle)
        p.WaitForInputIdle()
        'Maximieren
        Win32API.ShowWindow(CInt(p.MainWindowHandle), 3)
        ' Disposing frees only the Process object, and the host keeps running.
        p.Dispose()
    End Sub
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

End Class
