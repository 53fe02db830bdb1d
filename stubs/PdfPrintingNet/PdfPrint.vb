' Stands in for PdfPrintingNet.PdfPrint (a PDF printing library), which can't be had. The printer is a device:
' a file goes to the system's default printer through `lp` where lp is installed; otherwise the job is written
' as a line to the spool log PdfPrintingNet-spool.log in the temp folder. Either way the call returns when done.

Namespace PdfPrintingNet

    Public Class PdfPrint

        Public Enum ScaleTypes
            Zoom
            Fit
            RespectPrinterMargins
        End Enum

        Public Sub New(licensee As String, licenseKey As String)
        End Sub

        Public Property Scale As ScaleTypes
        Public Property DuplexType As Duplex = Duplex.Default

        Public Sub Print(fileName As String)
            Drucken(fileName, "PdfPrint")
        End Sub

        ''' <summary>Adobe Reader isn't here either: the job takes the same way as Print.</summary>
        Public Sub PrintWithAdobe(fileName As String)
            Drucken(fileName, "Adobe")
        End Sub

        Private Sub Drucken(fileName As String, weg As String)
            If Not File.Exists(fileName) Then Throw New FileNotFoundException("PDF-Datei nicht gefunden", fileName)
            Dim lp = Array.Find({"/usr/bin/lp", "/bin/lp", "/usr/local/bin/lp"}, Function(p) File.Exists(p))
            If lp IsNot Nothing Then
                Dim args As New List(Of String)
                Select Case DuplexType
                    Case Duplex.Simplex : args.Add("-o sides=one-sided")
                    Case Duplex.Vertical : args.Add("-o sides=two-sided-long-edge")
                    Case Duplex.Horizontal : args.Add("-o sides=two-sided-short-edge")
                End Select
                If Scale = ScaleTypes.Fit Then args.Add("-o fit-to-page")
                args.Add("""" & fileName & """")
                Dim psi As New ProcessStartInfo(lp, String.Join(" ", args)) With {
                    .UseShellExecute = False, .RedirectStandardError = True, .RedirectStandardOutput = True, .CreateNoWindow = True}
                Using p = Process.Start(psi)
                    Dim fehler = p.StandardError.ReadToEnd()
                    p.WaitForExit()
                    If p.ExitCode <> 0 Then Throw New IOException("lp: " & fehler.Trim())
                End Using
            Else
                Dim drucker = New PrinterSettings().PrinterName
                File.AppendAllText(Path.Combine(Path.GetTempPath(), "PdfPrintingNet-spool.log"),
                    String.Join(vbTab, Date.Now.ToString("yyyy-MM-dd HH:mm:ss"), weg, If(drucker, ""), DuplexType.ToString(),
                                Scale.ToString(), Path.GetFullPath(fileName)) & Environment.NewLine)
            End If
        End Sub
    End Class

End Namespace
