''' <summary>
''' Start of the program (StartupObject ElneVex.mMain).
''' </summary>
Public Module mMain

    ''' <summary>
    ''' A second start hands its command line to the running EDOKA of the same user and ends. The first start reads the
    ''' connection string from ConnectionFileName beside the program and the command line into EDOKALib.Common.Action,
    ''' and runs EDOKAMain as the single instance.
    ''' </summary>
    Public Sub Main(ByVal args() As String)
        Application.EnableVisualStyles()
        If SingleInstance.Forward(args) Then Exit Sub

        ConnectionFileName = IO.Path.Combine(Application.StartupPath, "ElneVex.connection")
        Try
            sConnectionString = IO.File.ReadAllText(ConnectionFileName).Trim
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "EDOKA")
            Exit Sub
        End Try
        EDOKALib.Common.Action.Load(args)
        AddHandler Application.ThreadException, AddressOf Fehler_Anzeigen

        Dim f As New EDOKAMain
        f.CmdArgsSimulated = args
        SingleInstance.Run(f)
    End Sub

    ''' <summary>
    ''' An error no handler caught is shown and the program goes on, as the .NET error dialog's "Continue" does (Mono
    ''' ends the program instead where it has no dialog, e.g. under Xvfb).
    ''' </summary>
    Private Sub Fehler_Anzeigen(ByVal sender As Object, ByVal e As Threading.ThreadExceptionEventArgs)
        Console.WriteLine(e.Exception.ToString)
        MsgBox(e.Exception.Message, MsgBoxStyle.Critical, "EDOKA")
    End Sub

    ''' <summary>
    ''' One EDOKA per user and installation: the first instance listens on a local TCP port (its number in PortFile);
    ''' a second start sends its command line there. The running window gets it as a WM_COPYDATA message through its
    ''' WndProc, whose LParam points to the command line (Unicode, arguments separated by line feeds).
    ''' </summary>
    Public Class SingleInstance

        ''' <summary>
        ''' The main window of the single instance passes its window messages on through WndProc2.
        ''' </summary>
        Public Interface ISingleInstanceForm
            Delegate Sub _WndProc(ByRef m As Message)
            Event WndProc2 As _WndProc
        End Interface

        Public Const WM_COPYDATA As Integer = &H4A

        Private Shared s_Form As Form
        Private Shared s_Listener As Net.Sockets.TcpListener

        ''' <summary>Per user and installation (program folder).</summary>
        Private Shared Function PortFile() As String
            Dim ort As Integer = LCase(Application.StartupPath).GetHashCode And &H7FFFFFFF
            Return IO.Path.Combine(IO.Path.GetTempPath(), "ElneVex." & Environment.UserName & "." & ort & ".port")
        End Function

        ''' <summary>True when a running instance took the command line.</summary>
        Public Shared Function Forward(ByVal args() As String) As Boolean
            Try
                Dim port As Integer = CInt(IO.File.ReadAllText(PortFile()).Trim)
                Using c As New Net.Sockets.TcpClient("127.0.0.1", port)
                    Dim s As Net.Sockets.NetworkStream = c.GetStream()
                    Dim b() As Byte = Text.Encoding.UTF8.GetBytes(String.Join(vbLf, args))
                    s.Write(b, 0, b.Length)
                    c.Client.Shutdown(Net.Sockets.SocketShutdown.Send)
                    Dim antwort(1) As Byte
                    Return s.Read(antwort, 0, 2) = 2 AndAlso Text.Encoding.ASCII.GetString(antwort) = "OK"
                End Using
            Catch
                Return False
            End Try
        End Function

        Public Shared Sub Run(ByVal f As Form)
            s_Form = f
            Try
                s_Listener = New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
                s_Listener.Start()
                IO.File.WriteAllText(PortFile(), CStr(CType(s_Listener.LocalEndpoint, Net.IPEndPoint).Port))
                Dim t As New Threading.Thread(AddressOf Listen)
                t.IsBackground = True
                t.Start()
            Catch
                s_Listener = Nothing
            End Try
            Application.Run(f)
            If s_Listener IsNot Nothing Then
                s_Listener.Stop()
                Try
                    IO.File.Delete(PortFile())
                Catch
                End Try
            End If
        End Sub

        Private Shared Sub Listen()
            Do
                Dim cmdline As String
                Try
                    Using c As Net.Sockets.TcpClient = s_Listener.AcceptTcpClient()
                        Dim s As Net.Sockets.NetworkStream = c.GetStream()
                        Dim ms As New IO.MemoryStream
                        Dim buf(4095) As Byte
                        Dim n As Integer = s.Read(buf, 0, buf.Length)
                        While n > 0
                            ms.Write(buf, 0, n)
                            n = s.Read(buf, 0, buf.Length)
                        End While
                        cmdline = Text.Encoding.UTF8.GetString(ms.ToArray)
                        s.Write(Text.Encoding.ASCII.GetBytes("OK"), 0, 2)
                    End Using
                Catch
                    Exit Sub
                End Try
                Deliver(cmdline)
            Loop
        End Sub

        ''' <summary>Calls the window's WndProc on its own thread with the command line as WM_COPYDATA.</summary>
        Private Shared Sub Deliver(ByVal cmdline As String)
            Dim p As IntPtr = Runtime.InteropServices.Marshal.StringToHGlobalUni(cmdline)
            Try
                s_Form.Invoke(New MethodInvoker(Sub()
                                                    Dim m As Message = Message.Create(s_Form.Handle, WM_COPYDATA, IntPtr.Zero, p)
                                                    Dim wndproc As Reflection.MethodInfo = GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic, Nothing, New Type() {GetType(Message).MakeByRefType()}, Nothing)
                                                    wndproc.Invoke(s_Form, New Object() {m})
                                                End Sub))
            Catch
            Finally
                Runtime.InteropServices.Marshal.FreeHGlobal(p)
            End Try
        End Sub

    End Class

End Module
