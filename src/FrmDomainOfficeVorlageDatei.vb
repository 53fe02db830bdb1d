Public Class FrmDomainOfficeVorlageDatei

    ''' <summary>
    ''' Writes the template file of office_vorlagenr (Office2010_Vorlage_datei, blob in column 2,
    ''' stored with one extra byte as frmImportOffice2010 imports it) to disk and returns its name,
    ''' "" when there is none. A folder in pfad gets a new file name with the template's extension;
    ''' anything else is taken as the file name. anzeigen opens the written file.
    ''' </summary>
    Public Function Get_From_DB(ByVal officevorlagenr As Integer, ByVal pfad As String, ByVal anzeigen As Boolean) As String
        Dim endung() As String = {"", ".doc", ".xls", ".pdf", ".docx", ".docm", ".dotx", ".dotm", ".xlsx", ".xlsm", ".xltx", ".xltm"}
        Dim ds As New DataSet
        Dim da As New SqlClient.SqlDataAdapter("select * from Office2010_Vorlage_datei where office_vorlage_dateinr = @nr", Globals.sConnectionString)
        Dim datei As String
        Dim b() As Byte
        da.SelectCommand.Parameters.AddWithValue("@nr", officevorlagenr)
        Try
            da.Fill(ds, "docs")
        Finally
            da.Dispose()
        End Try
        If ds.Tables(0).Rows.Count = 0 OrElse IsDBNull(ds.Tables(0).Rows(0)(2)) Then Return ""
        Dim dr As DataRow = ds.Tables(0).Rows(0)
        b = CType(dr(2), Byte())
        If b.Length = 0 Then Return ""
        datei = pfad
        If pfad = "" OrElse pfad.EndsWith("\") OrElse pfad.EndsWith("/") OrElse IO.Directory.Exists(pfad) Then
            Dim ext As String = IO.Path.GetExtension(dr("dateiname").ToString)
            If ext = "" AndAlso Not IsDBNull(dr(3)) AndAlso CInt(dr(3)) > 0 AndAlso CInt(dr(3)) < endung.Length Then ext = endung(CInt(dr(3)))
            If IO.Directory.Exists(pfad) AndAlso Not (pfad.EndsWith("\") OrElse pfad.EndsWith("/")) Then pfad &= IO.Path.DirectorySeparatorChar
            datei = pfad & "Vorlage_" & officevorlagenr & "_" & Format(Now, "yyyyMMddHHmmssfff") & ext
        End If
        Dim fs As New IO.FileStream(datei, IO.FileMode.Create, IO.FileAccess.Write)
        fs.Write(b, 0, UBound(b))
        fs.Close()
        If anzeigen Then Process.Start(datei)
        Return datei
    End Function

End Class
