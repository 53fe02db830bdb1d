Option Explicit On
Option Strict On
Imports ElneVex.Globals
Imports System.XML
Public Class frmOpenPlugin
    Public PluginName As String
    ''' <summary>
    ''' PluginName must be set before the form loads. Each load starts a new host process, which shows the plug-in in its
    ''' own window; the form then closes.
    ''' </summary>
    Private Sub frmOpenPlugin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Gegeben: pluginname = als parameter mitgegeben, muss 100% übereinstimmen

        Dim p As System.Diagnostics.Process = New System.Diagnostics.Process()
        p.StartInfo.FileName = New clsPlugin().get_path() & "\EDOKA_Erweiterungen.exe"
        ' The host receives the module name and the employee number as /Plugin= and /MA= switches.
        p.StartInfo.Arguments = "/Plugin=" & PluginName & " " & "/MA=" & MitarbeiterNr.ToString
        p.StartInfo.WindowStyle = ProcessWindowStyle.Minimized
        p.Start()
        p.Dispose()
        Dim HandleOffice1 As IntPtr
        Me.Close()
    End Sub
End Class
