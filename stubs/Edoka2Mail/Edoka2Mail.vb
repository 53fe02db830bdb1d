' Stands in for EDOKA2Mail.exe, the bank's mail program that sends a link into EDOKA by e-mail; the hit list's "Link
' versenden" starts it with: user's TG number, ShowDoc (show the document) | PosDoc (go to the document) | PosFolder
' (go to the folder), partner number, document id (PosFolder: the folder) and the folder, blanks in them given as @@@.
' No mail system can be reached here: it writes the link to EDOKA2Mail.log in the temp folder with its process id and
' shows it in a window.
Module Edoka2Mail

    <STAThread()>
    Sub Main(ByVal args() As String)
        Dim art As String = If(args.Length > 1, args(1), "")
        Dim felder() As String = {"Absender", "Link", "Partner", If(art = "PosFolder", "Ordner", "Dokument"), "Pfad"}
        Dim zeilen As New List(Of String)
        For i As Integer = 0 To Math.Min(args.Length, felder.Length) - 1
            zeilen.Add(felder(i) & ": " & args(i).Replace("@@@", " "))
        Next
        IO.File.AppendAllText(IO.Path.Combine(IO.Path.GetTempPath(), "EDOKA2Mail.log"),
            Now.ToString("yyyy-MM-dd HH:mm:ss") & " PID: " & Diagnostics.Process.GetCurrentProcess().Id & " | " & String.Join(" | ", zeilen) & Environment.NewLine)

        Application.EnableVisualStyles()
        Dim f As New Form With {.Text = "EDOKA2Mail - Link versenden", .Size = New Size(560, 320), .StartPosition = FormStartPosition.CenterScreen}
        Dim txt As New TextBox With {.Multiline = True, .ReadOnly = True, .Dock = DockStyle.Fill, .ScrollBars = ScrollBars.Vertical,
                                     .Text = "Link für eine E-Mail (kein Mailsystem angeschlossen)" & vbCrLf & vbCrLf & String.Join(vbCrLf, zeilen)}
        Dim btn As New Button With {.Text = "Schliessen", .Dock = DockStyle.Bottom, .Height = 30}
        AddHandler btn.Click, Sub() f.Close()
        f.Controls.Add(txt)
        f.Controls.Add(btn)
        f.ActiveControl = btn
        Application.Run(f)
    End Sub

End Module
