' Stands in for coldstrt.exe, the program that asks the COLD archive (OnDemand) for a document and shows it in the
' archive's viewer; frmcoldview starts it with Shell: /e viewer /S server /U user /P password /f folder /d document id
' /t date [/b HOST|UVM|ZV /a order number /g document type]. No archive can be reached here: it writes the request
' to coldstrt.log in the temp folder with its process id and shows it in a window. Values may contain blanks (the caller does not quote
' them): everything up to the next switch belongs to the switch before it.
Module ColdStart

    Private ReadOnly Felder As String(,) = {{"e", "Viewer"}, {"S", "Server"}, {"U", "Benutzer"}, {"P", "Passwort"},
        {"f", "Ordner"}, {"d", "Dokument-Id"}, {"t", "Datum"}, {"b", "Belegart"}, {"a", "Auftrag-Nr."}, {"g", "Dokumenttyp"}}

    <STAThread()>
    Sub Main(ByVal args() As String)
        Dim werte As New Dictionary(Of String, String)
        Dim schalter As String = ""
        For Each a As String In args
            If a.Length = 2 AndAlso a.StartsWith("/") AndAlso Bezeichnung(a.Substring(1)) <> "" Then
                schalter = a.Substring(1)
                werte(schalter) = ""
            ElseIf schalter <> "" Then
                werte(schalter) = Trim(werte(schalter) & " " & a)
            End If
        Next
        If werte.ContainsKey("P") Then werte("P") = New String("*"c, werte("P").Length)

        Dim zeilen As New List(Of String)
        For i As Integer = 0 To Felder.GetUpperBound(0)
            If werte.ContainsKey(Felder(i, 0)) Then zeilen.Add(Felder(i, 1) & ": " & werte(Felder(i, 0)))
        Next
        IO.File.AppendAllText(IO.Path.Combine(IO.Path.GetTempPath(), "coldstrt.log"),
            Now.ToString("yyyy-MM-dd HH:mm:ss") & " PID: " & Diagnostics.Process.GetCurrentProcess().Id & " | " & String.Join(" | ", zeilen) & Environment.NewLine)

        Application.EnableVisualStyles()
        Dim f As New Form With {.Text = "COLD-Archiv - Dokument " & If(werte.ContainsKey("d"), werte("d"), ""),
                                .Size = New Size(560, 320), .StartPosition = FormStartPosition.CenterScreen}
        Dim txt As New TextBox With {.Multiline = True, .ReadOnly = True, .Dock = DockStyle.Fill, .ScrollBars = ScrollBars.Vertical,
                                     .Text = "Dokumentanfrage an das COLD-Archiv (kein Archivserver angeschlossen)" & vbCrLf & vbCrLf &
                                             String.Join(vbCrLf, zeilen)}
        Dim btn As New Button With {.Text = "Schliessen", .Dock = DockStyle.Bottom, .Height = 30}
        AddHandler btn.Click, Sub() f.Close()
        f.Controls.Add(txt)
        f.Controls.Add(btn)
        f.ActiveControl = btn
        Application.Run(f)
    End Sub

    Private Function Bezeichnung(ByVal schalter As String) As String
        For i As Integer = 0 To Felder.GetUpperBound(0)
            If Felder(i, 0) = schalter Then Return Felder(i, 1)
        Next
        Return ""
    End Function

End Module
