Public Class clsPDF_print_show
#Region "PrintFile"
    ''' <summary>Druckt eine PDF-Datei aus oder zeigt sie an.</summary>
    ''' <param name="sFilename">Filename (Vollständiger Pfad der Datei), die gedruckt werden soll.</param>
    ''' <returns>True bei Druckauftrg, False bei Abbruch/Fehler...</returns>
    ''' <history>02.06.2005 - Erstellt</history>
    Public Function PrintPDF(ByVal sFilename As String, ByVal Art As Enum_Art) As Boolean
        ' Only an exception clears this, so True means the viewer was launched, not that printing
        ' finished.
        Dim bOK As Boolean = True
        'Create a new instance of Process
        Dim myProcess As New Process()

        Try
            'Assign the application name to the FileName property
            myProcess.StartInfo.FileName = sFilename
            ' An empty or malformed path throws here and yields False.
            myProcess.StartInfo.WorkingDirectory = New System.IO.FileInfo(sFilename).DirectoryName
            myProcess.StartInfo.CreateNoWindow = True

            ' Every value other than Anzeigen, including Drucken, uses the hidden "Print" verb.
            If Art = Enum_Art.Anzeigen Then
                myProcess.StartInfo.Verb = "Open"
                myProcess.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            Else
                'Make a window invisibles
                myProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden

                'Print the document using the printers default configuration
                myProcess.StartInfo.Verb = "Print"
            End If


            'Begin printing the PDF doc
            Dim bStarted As Boolean = myProcess.Start()

            ' Waits at most 10000 ms (10 s) for the viewer to become idle, then returns without
            ' waiting for the job.
            If bStarted AndAlso Not myProcess.HasExited Then ' Nur wenn der Prozess noch nicht ot ist
                ' Paint/Refresh 
                myProcess.WaitForInputIdle(10000)
            End If

        Catch ex As System.ComponentModel.Win32Exception
            bOK = False
        Catch ex As Exception
            ' Any other failure also returns False, and the exception details are dropped.
            bOK = False
        Finally
            'End printing process
            myProcess.Dispose()
        End Try
        Return bOK
    End Function

    Public Enum Enum_Art
        Drucken
        Anzeigen
    End Enum

#End Region

End Class
