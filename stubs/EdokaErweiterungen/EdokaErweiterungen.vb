' Stands in for EDOKA_Erweiterungen.exe, the host that runs an EDOKA plug-in (an extension module) in its own window;
' frmOpenPlugin starts it with /Plugin=<the plug-in's name> /MA=<employee number>. The plug-ins themselves can't be
' had: it writes the call to EDOKA_Erweiterungen.log in the temp folder with its process id and shows it in a window. The name may contain
' blanks (the caller does not quote it): everything up to the next switch belongs to the switch before it.
Module EdokaErweiterungen

    <STAThread()>
    Sub Main(ByVal args() As String)
        Dim werte As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Dim schalter As String = ""
        For Each a As String In args
            Dim pos As Integer = a.IndexOf("="c)
            If a.StartsWith("/") AndAlso pos > 1 Then
                schalter = a.Substring(1, pos - 1)
                werte(schalter) = a.Substring(pos + 1)
            ElseIf schalter <> "" Then
                werte(schalter) = werte(schalter) & " " & a
            End If
        Next
        Dim plugin As String = If(werte.ContainsKey("Plugin"), werte("Plugin"), "")
        Dim ma As String = If(werte.ContainsKey("MA"), werte("MA"), "")
        Dim zeile As Byte() = Text.Encoding.UTF8.GetBytes(Now.ToString("yyyy-MM-dd HH:mm:ss") & " PID: " & Diagnostics.Process.GetCurrentProcess().Id &
            " | Plugin=" & plugin & " | MA=" & ma & " | " & String.Join(" ", args) & Environment.NewLine)
        ' Hosts started at the same moment take turns (a lock on the log), so none writes over another's line.
        Using s As New IO.FileStream(IO.Path.Combine(IO.Path.GetTempPath(), "EDOKA_Erweiterungen.log"), IO.FileMode.OpenOrCreate, IO.FileAccess.Write, IO.FileShare.ReadWrite)
            For i As Integer = 1 To 100
                Try
                    s.Lock(0, 1)
                    Exit For
                Catch ex As IO.IOException
                    Threading.Thread.Sleep(20)
                End Try
            Next
            s.Seek(0, IO.SeekOrigin.End)
            s.Write(zeile, 0, zeile.Length)
        End Using

        Application.EnableVisualStyles()
        Dim f As New Form With {.Text = "EDOKA-Erweiterungen - " & plugin, .Size = New Size(480, 240),
                                .StartPosition = FormStartPosition.CenterScreen}
        Dim lbl As New Label With {.Dock = DockStyle.Fill, .Padding = New Padding(12),
                                   .Text = "Erweiterung: " & plugin & vbCrLf & "Mitarbeiter-Nr.: " & ma & vbCrLf & vbCrLf &
                                           "Aufruf: " & String.Join(" ", args)}
        Dim btn As New Button With {.Text = "Schliessen", .Dock = DockStyle.Bottom, .Height = 30}
        AddHandler btn.Click, Sub() f.Close()
        f.Controls.Add(lbl)
        f.Controls.Add(btn)
        f.ActiveControl = btn
        Application.Run(f)
    End Sub

End Module
