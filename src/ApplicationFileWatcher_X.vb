' Watches whether a document opened in an external program is still open, and can bring its window
' to the front. Start builds the expected window captions from Filename and ApplicationType, then
' starts a one-second timer. On each tick, TimerFired checks that the process ProcessID still
' exists, or for type 3 that some process title contains Dokumentid, and raises DocumentClosed
' when the check fails. Filename, ApplicationType and ProcessID must be set before Start, because
' the constructors assign nothing. The timer is not restarted after DocumentClosed is raised.
Imports System.Threading.Thread
Imports System.Timers

Public Class ApplicationFileWatcher_X

    Private m_isActive As Boolean
    Public Event DocumentClosed()

    ''' <summary>
    ''' Capacity of the StringBuilder buffers that receive window captions; the same value is passed
    ''' to GetWindowText as the maximum length.
    ''' </summary>
    Const STRING_BUFFER_LENGTH As Integer = 255

    Dim m_Filename As String
    Dim m_ApplicationType As Integer
    Dim m_Applicationname As String
    Dim m_WindowNameDC As String
    Dim m_WindowName As String
    Dim m_WindowNameKomp As String
    Dim m_WindowNamePreview As String
    Dim m_processid As Long
    Dim m_dokumentid As String
    ''' <summary>
    ''' Receives the caption strings added by FillActiveWindowsList during the window enumeration
    ''' started in Search_List.
    ''' </summary>
    Dim WindowArray As New ArrayList
    ''' <summary>
    ''' Ticks every 1000 ms. With no synchronizing object, Elapsed runs on a thread-pool thread, so
    ''' TimerFired and DocumentClosed handlers run off the caller's thread.
    ''' </summary>
    Private WithEvents MyTimer As New Timer(1000)
    ''' <summary>
    ''' SetWindowName appends one candidate caption per matching configuration row and never clears
    ''' the list, so entries from earlier calls remain.
    ''' </summary>
    Dim Office2016Names As New List(Of String)

    Public Property Filename() As String
        Get
            Return m_Filename
        End Get
        Set(ByVal Value As String)
            m_Filename = Value
        End Set
    End Property

    ''' <summary>
    ''' Backed by an Integer. Values 1, 2 and 3 select the Word, Excel and Adobe Reader captions and
    ''' process searches; any other value takes the generic branches.
    ''' </summary>
    Public Property ApplicationType() As Object
        Get
            Return m_ApplicationType
        End Get
        Set(ByVal Value As Object)
            m_ApplicationType = Value
        End Set
    End Property

    Public Property Appname() As String
        Get
            Return m_Applicationname
        End Get
        Set(ByVal Value As String)
            m_Applicationname = Value
        End Set
    End Property

    Public Property WindowNameDC() As String
        Get
            Return m_WindowNameDC
        End Get
        Set(ByVal Value As String)
            m_WindowNameDC = Value
        End Set
    End Property


    Public Property WindowName() As String
        Get
            Return m_WindowName
        End Get
        Set(ByVal Value As String)
            m_WindowName = Value
        End Set
    End Property

    Public Property WindowNameKompatibilitaet() As String
        Get
            Return m_WindowNameKomp
        End Get
        Set(ByVal Value As String)
            m_WindowNameKomp = Value
        End Set
    End Property

    Public Property WindowNamePreview() As String
        Get
            Return m_WindowNamePreview
        End Get
        Set(ByVal Value As String)
            m_WindowNamePreview = Value
        End Set
    End Property

    Public Property ProcessID() As Long
        Get
            Return m_processid
        End Get
        Set(ByVal Value As Long)
            m_processid = Value
        End Set
    End Property

    ''' <summary>
    ''' Text that GetHandle looks for inside process main window titles.
    ''' </summary>
    Public Property Dokumentid() As String
        Get
            Return m_dokumentid
        End Get
        Set(ByVal Value As String)
            m_dokumentid = Value
        End Set
    End Property

    Sub New()
        Return
    End Sub
    Sub New(ByVal typ As Integer, ByVal DocFileName As String)
        Return
    End Sub
    ''' <summary>
    ''' Only drops the window list; polling continues until Stopp is called.
    ''' </summary>
    Public Sub Dispose()
        WindowArray = Nothing

    End Sub
    ''' <summary>
    ''' Captions are computed before polling begins, and the first check happens one second later.
    ''' </summary>
    Public Sub Start()
        SetWindowName()
        MyTimer.Start()
    End Sub
    Public Sub Stopp()
        MyTimer.Stop()
        Return
    End Sub
    ''' <summary>
    ''' Recomputes the captions, then activates the top-level window whose title equals WindowName
    ''' exactly; the compatibility and preview captions are not tried.
    ''' </summary>
    Public Sub BringWindowToTop()
        Dim i As Integer
        SetWindowName()
        i = FindWindow(Nothing, WindowName)
        ' Zero means no window has that exact title, so nothing is activated.
        If i <> 0 Then
            ' set the focus 
            SetForegroundWindow(i)
            i = ShowWindow(i, 9)
        End If

    End Sub
    ''' <summary>
    ''' True only when process ProcessID still exists and GetHandle finds a process title containing
    ''' Dokumentid. A missing process makes GetProcessById throw, which yields False.
    ''' </summary>
    Public Function doc_is_active() As Boolean
        Dim erg As Boolean = False
        Try
            Dim ProcessObject As Process = Process.GetProcessById(ProcessID)
            If ProcessObject.Id = ProcessID Then
                ' GetHandle returns the matching process id as text, for example "4321", and it is
                ' compared numerically with zero.
                If GetHandle(Dokumentid) <> 0 Then
                    erg = True
                End If
                If ProcessObject.Id = 0 Then
                    erg = False
                End If
            End If
        Catch ex As Exception
            erg = False
        End Try
        Return erg
    End Function
    ''' <summary>
    ''' Returns the id, as text, of the first process whose main window title contains caption. It
    ''' searches only winword for type 1, only excel for type 2, and every process otherwise. It
    ''' repeats up to try_count_search rounds with a 500 ms pause after each unsuccessful round, so
    ''' the caller blocks meanwhile.
    ''' </summary>
    Function GetHandle(ByVal caption As String) As String
        Try
            Dim i As Integer
            For i = 1 To try_count_search
                If ApplicationType = 1 Then 'word
                    Dim myprocess() As Process = Process.GetProcessesByName("winword")
                    Dim a As Process
                    For Each a In myprocess
                        ' IndexOf is case-sensitive, and an empty caption matches position 0, so
                        ' the first process scanned would be returned.
                        If a.MainWindowTitle.IndexOf(caption) > -1 Then
                            Return a.Id.ToString
                        End If
                    Next
                End If

                If ApplicationType = 2 Then 'excel
                    Dim myprocess() As Process = Process.GetProcessesByName("excel")
                    Dim a As Process
                    For Each a In myprocess
                        If a.MainWindowTitle.IndexOf(caption) > -1 Then
                            Return a.Id.ToString
                        End If
                    Next
                End If

                If ApplicationType <> 1 And ApplicationType <> 2 Then
                    Dim myprocess() As Process = Process.GetProcesses
                    Dim a As Process
                    For Each a In myprocess
                        If a.MainWindowTitle.IndexOf(caption) > -1 Then
                            Return a.Id.ToString
                        End If
                    Next
                End If
                Sleep(500)
            Next
            ' Zero after every round has found nothing.
            Return 0
        Catch ex As Exception
            ' Logs the failure and falls through to the end of the function without an explicit
            ' return value.
            PerfMon.force_insert_entry(Dokumentid & ": Prozess-ID konnte nicht ermittelt werden: " & ex.Message)
            GoTo weiter
        End Try
weiter:
    End Function
    Public Sub SetWindowName()
        'WindowNamePreview
        Dim TempRow As DataRow
        ' Loads the caption templates on first use when the table is still empty.
        If Office2010WatchFIles.Rows.Count = 0 Then
            DivFnkt.Get_Office2016_Params()
        End If
        If UseOffice2016 = False Then
            Select Case ApplicationType
                Case 1
                    ' Example: Filename "Bericht.docx" gives "Bericht.docx - Microsoft Word".
                    WindowName = Filename & " - Microsoft Word"
                    WindowNameKompatibilitaet = Filename & " [Kompatibilitätsmodus] - Microsoft Word"
                    WindowNamePreview = Filename & " (Seitenansicht) - Microsoft Word"
                    WindowNameDC = Filename & " - DC"
                Case 2
                    WindowName = "Microsoft Excel - " & Filename
                    WindowNameKompatibilitaet = "Microsoft Excel - " & Filename & "  [Kompatibilitätsmodus]"
                    WindowNameKompatibilitaet = Filename & "  [Kompatibilitätsmodus] - Excel"
                    WindowNamePreview = "Microsoft Excel - " & Filename
                    WindowNameDC = Filename & ""
                Case 3
                    WindowName = Filename & " - Adobe Reader"
                    WindowNameKompatibilitaet = Filename & " - Adobe Reader"
                    WindowNamePreview = Filename & " - Adobe Reader"
                    WindowNameDC = Filename & ""
                Case 4
                    ' Type 4 keeps whatever WindowName and WindowNamePreview the caller set
                    ' beforehand.
                    WindowName = WindowName
                    WindowNamePreview = WindowNamePreview
                    WindowNameDC = Filename & ""
                Case Else
            End Select
        End If
        ' Template mode: each row for the application adds its caption with "[Filename]" replaced.
        ' The row whose first column is 1, 10 or 20 (for Word, Excel or Adobe) also sets
        ' WindowName. Example: the template "[Filename] - Word" with Filename "a.docx" gives
        ' "a.docx - Word".
        If UseOffice2016 = True Then
            For Each TempRow In Office2010WatchFIles.Rows
                Select Case ApplicationType
                    Case 1
                        If TempRow("applikation") = "Word" Then
                            If TempRow(0) = 1 Then ' Standard: Office 2010
                                WindowName = TempRow("WindowName").ToString.Replace("[Filename]", Filename)
                            End If
                            Office2016Names.Add(TempRow("WindowName").ToString.Replace("[Filename]", Filename))
                        End If
                    Case 2
                        If TempRow("applikation") = "Excel" Then
                            If TempRow(0) = 10 Then ' Standard: Office 2010
                                WindowName = TempRow("WindowName").ToString.Replace("[Filename]", Filename)
                            End If
                            Office2016Names.Add(TempRow("WindowName").ToString.Replace("[Filename]", Filename))
                        End If
                    Case 3
                        If TempRow("applikation") = "Adobe" Then
                            If TempRow(0) = 20 Then ' Standard: Office 2010
                                WindowName = TempRow("WindowName").ToString.Replace("[Filename]", Filename)
                            End If
                            Office2016Names.Add(TempRow("WindowName").ToString.Replace("[Filename]", Filename))
                        End If
                    ' For other types, every row is added regardless of its application column.
                    Case Else
                        Office2016Names.Add(TempRow("WindowName").ToString.Replace("[Filename]", Filename))
                End Select

            Next
        End If
    End Sub
    Public Function getWindowName() As String
        Return WindowName
    End Function
    ''' <summary>
    ''' Stopping first keeps ticks from overlapping while GetHandle sleeps between retries; the
    ''' timer restarts only if the document is still open.
    ''' </summary>
    Sub TimerFired(ByVal sender As Object, ByVal e As ElapsedEventArgs) Handles MyTimer.Elapsed
        Me.MyTimer.Stop()

        Dim retVal As Boolean = False
        Dim tries As Integer = 0
        Try
            Dim ProcessObject As Process = Process.GetProcessById(ProcessID)
            If ProcessObject.Id = ProcessID Then
                retVal = True
            End If
        Catch ex As Exception
            retVal = False
        End Try
        ' For type 3 the caption search replaces the process check entirely, so a live process
        ' with no matching title still counts as closed.
        If ApplicationType = 3 Then
            If GetHandle(Dokumentid) > 0 Then
                retVal = True
            Else
                retVal = False
            End If
        End If
        If retVal = False Then
            System.GC.Collect()
            System.GC.WaitForPendingFinalizers()
            System.GC.Collect()
            System.GC.WaitForPendingFinalizers()
            RaiseEvent DocumentClosed()
        Else
            Me.MyTimer.Start()
        End If
        retVal = False
    End Sub

    ''' <summary>
    ''' Enumerates the top-level windows, calling FillActiveWindowsList for each one, and then waits
    ''' wait_after_searchlist.
    ''' </summary>
    Private Sub Search_List()

        EnumWindowsDllImport(AddressOf FillActiveWindowsList, 0)
        Threading.Thread.Sleep(wait_after_searchlist)

    End Sub

    ''' <summary>
    ''' Enumeration callback. Returning True tells enumeration to continue with the next window.
    ''' </summary>
    Public Function FillActiveWindowsList(ByVal hWnd As Integer, ByVal lParam As Integer) As Boolean
        Dim Textfenster As New System.Text.StringBuilder(STRING_BUFFER_LENGTH)
        GetWindowText(hWnd, Textfenster, STRING_BUFFER_LENGTH)
        ' ProcessIsActiveWindow returns True for every handle, so each enumerated caption, empty
        ' ones included, is added.
        If ProcessIsActiveWindow(hWnd) = True Then
            WindowArray.Add(Textfenster.ToString)
        End If
        Return True
    End Function

    Public Function ProcessIsActiveWindow(ByVal hWnd As Integer) As Boolean
        Dim Textfenster As New System.Text.StringBuilder(STRING_BUFFER_LENGTH)
        GetWindowText(hWnd, Textfenster, STRING_BUFFER_LENGTH)
        Dim lRet = GetWindow(hWnd, 4)
        Dim isVis As Boolean = (lRet <> 0)
        Dim isTaskWindow As Boolean
        Dim IsAppWindow As Boolean
        Dim exstyle As Integer
        exstyle = GetWindowLong(hWnd, -20)

        Return True

    End Function

End Class
