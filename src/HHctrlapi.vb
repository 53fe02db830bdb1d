''' <summary>
''' Opens the compiled help file that sits next to the executable through the WinForms Help class,
''' with a hidden control as parent. Each method passes the path stored in HelpNamespace.
''' </summary>
Public Class HHctrlapi
    Private DummyControl As Control
    Private MyHelpProvider As HelpProvider
    Private Const SW_MAXIMIZE = 3
    Public Declare Function ShowWindow Lib "user32.dll" (ByVal hwnd As Int32, ByVal ByValnCmdShow As Int32) As Int32

    Sub New()
        DummyControl = New Control
        MyHelpProvider = New HelpProvider
        ' The path is built from Application.StartupPath, so the help file is looked up in the
        ' program folder, whatever the working directory is.
        MyHelpProvider.HelpNamespace = Application.StartupPath & "\EDOKA-Hilfe.chm"
    End Sub

    Function ShowHelpTopic()
        Help.ShowHelp(DummyControl, MyHelpProvider.HelpNamespace)
    End Function
    Function ShowHelpToc(ByVal context As String)
        ' The context gets ".htm" appended, so callers pass a page name without extension: "Start"
        ' opens Start.htm inside the help file.
        Help.ShowHelp(DummyControl, MyHelpProvider.HelpNamespace, context & ".htm")
    End Function
    Function ShowHelpIndex()
        Help.ShowHelpIndex(DummyControl, MyHelpProvider.HelpNamespace)
    End Function
    Function ShowSearch()
        Help.ShowHelp(DummyControl, MyHelpProvider.HelpNamespace, HelpNavigator.Find, "")
    End Function
End Class
