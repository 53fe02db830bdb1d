''' <summary>
''' The window functions the program calls. There is no user32 under Mono on Linux, so they work on
''' the windows of this program only (its open forms, by handle); a window of another program (Word,
''' a plug-in host) is not found: FindWindow returns 0 and the others do nothing.
''' </summary>
Public Module Win32API

    Public Delegate Function EnumWindowsProc(ByVal hWnd As Integer, ByVal lParam As Integer) As Boolean

    Private Function Fenster(ByVal hWnd As IntPtr) As Control
        If hWnd = IntPtr.Zero Then Return Nothing
        Return Control.FromHandle(hWnd)
    End Function

    ''' <summary>Handle of an open form with this title; 0 if none or if only a class name is given.</summary>
    Public Function FindWindow(ByVal lpClassName As String, ByVal lpWindowName As String) As Integer
        If lpWindowName Is Nothing Then Return 0
        For Each f As Form In Application.OpenForms
            If f.Text = lpWindowName Then Return f.Handle.ToInt32
        Next
        Return 0
    End Function

    Public Function SetForegroundWindow(ByVal hWnd As Integer) As Integer
        Dim f As Form = TryCast(Fenster(New IntPtr(hWnd)), Form)
        If f Is Nothing Then Return 0
        f.Activate()
        Return 1
    End Function

    ''' <summary>nCmdShow: 0 hide, 2/6 minimize, 3 maximize, 9 restore, others show.</summary>
    Public Function ShowWindow(ByVal hWnd As Integer, ByVal nCmdShow As Integer) As Integer
        Dim c As Control = Fenster(New IntPtr(hWnd))
        If c Is Nothing Then Return 0
        Dim war As Integer = If(c.Visible, 1, 0)
        Dim f As Form = TryCast(c, Form)
        Select Case nCmdShow
            Case 0
                c.Hide()
            Case 2, 6
                If Not f Is Nothing Then f.WindowState = FormWindowState.Minimized
            Case 3
                c.Show()
                If Not f Is Nothing Then f.WindowState = FormWindowState.Maximized
            Case 9
                c.Show()
                If Not f Is Nothing Then f.WindowState = FormWindowState.Normal
            Case Else
                c.Show()
        End Select
        Return war
    End Function

    Public Function SetParent(ByVal hWndChild As IntPtr, ByVal hWndNewParent As IntPtr) As IntPtr
        Dim kind As Control = Fenster(hWndChild)
        Dim eltern As Control = Fenster(hWndNewParent)
        If kind Is Nothing OrElse eltern Is Nothing Then Return IntPtr.Zero
        Dim alt As IntPtr = If(kind.Parent Is Nothing, IntPtr.Zero, kind.Parent.Handle)
        If TypeOf kind Is Form Then CType(kind, Form).TopLevel = False
        eltern.Controls.Add(kind)
        Return alt
    End Function

    Public Function GetWindowText(ByVal hWnd As Integer, ByVal lpString As System.Text.StringBuilder, ByVal cch As Integer) As Integer
        Dim c As Control = Fenster(New IntPtr(hWnd))
        lpString.Length = 0
        If c Is Nothing OrElse cch <= 0 Then Return 0
        Dim t As String = c.Text
        If t.Length > cch - 1 Then t = t.Substring(0, cch - 1)
        lpString.Append(t)
        Return t.Length
    End Function

    ''' <summary>uCmd 4 (GW_OWNER): the handle of the owner form; 0 otherwise.</summary>
    Public Function GetWindow(ByVal hWnd As Integer, ByVal uCmd As Integer) As Integer
        Dim f As Form = TryCast(Fenster(New IntPtr(hWnd)), Form)
        If f Is Nothing OrElse uCmd <> 4 OrElse f.Owner Is Nothing Then Return 0
        Return f.Owner.Handle.ToInt32
    End Function

    ''' <summary>No window styles exist here: always 0.</summary>
    Public Function GetWindowLong(ByVal hWnd As Integer, ByVal nIndex As Integer) As Integer
        Return 0
    End Function

    ''' <summary>Calls lpEnumFunc for each open form of this program until it returns False.</summary>
    Public Function EnumWindowsDllImport(ByVal lpEnumFunc As EnumWindowsProc, ByVal lParam As Integer) As Boolean
        Dim liste As New List(Of Form)
        For Each f As Form In Application.OpenForms
            liste.Add(f)
        Next
        For Each f As Form In liste
            If Not lpEnumFunc(f.Handle.ToInt32, lParam) Then Return False
        Next
        Return True
    End Function

End Module
