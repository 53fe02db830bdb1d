Imports ElneVex.edokadb
Imports System.Data.SqlTypes

Namespace EDOKA
Partial Public Class clsDivFnkt

    ''' <summary>
    ''' Shows the document's Office file: with the standard document viewer set (Office_2010 parameter) in the program
    ''' the system opens the file with, else in the program's viewer, from which it can be printed.
    ''' </summary>
    Sub show_office(ByVal dokumentid As String, ByVal formx As Form)
        Dim datei As String = Office_Datei(dokumentid)
        If datei = "" Then Exit Sub
        If Globals.Office_2010_Standard_Dokumentviewer Then
            System.Diagnostics.Process.Start(datei)
        Else
            Dim viewer As New frmWordViewer(True)
            viewer.PrintDokumentid = dokumentid
            viewer.PrintFilename = datei
            viewer.addressBar.Text = datei
            viewer.Show()
        End If
        Journal_Dokumentzugriff(dokumentid, "Office-Anzeige", 0, 0, "", "")
    End Sub

    ''' <summary>Prints the document's Office file through the program's viewer; ShowMsg lets the viewer report the print.</summary>
    Sub print_office(ByVal dokumentid As String, ByVal formx As Form, ByVal ShowMsg As Boolean)
        Dim datei As String = Office_Datei(dokumentid)
        If datei = "" Then Exit Sub
        Dim viewer As New frmWordViewer(True)
        viewer.PrintDokumentid = dokumentid
        viewer.PrintFilename = datei
        viewer.Show_Print_Message = ShowMsg
        viewer.addressBar.Text = datei
        viewer.Show()
        viewer.Print_Doc()
        viewer.Close()
        Journal_Dokumentzugriff(dokumentid, "Office-Druck", 0, 0, "", "")
    End Sub

    ''' <summary>
    ''' Writes the document's file from the database to the temporary folder, named with the extension of its stored
    ''' name, or where that has none of its template's application (as show_officevorlage names templates); "" when it
    ''' cannot be had.
    ''' </summary>
    Private Function Office_Datei(ByVal dokumentid As String) As String
        Dim endung As String = ""
        Dim dok As New clsDokument
        Dim typ As New clsDokumenttyp
        Dim vorlage As New clsOffice_vorlage
        Try
            dok.cpMainConnectionProvider = Globals.conn
            dok.sDokumentid = New SqlString(dokumentid)
            dok.SelectOne()
            typ.cpMainConnectionProvider = Globals.conn
            typ.iDokumenttypnr = dok.iDokumenttypnr
            typ.SelectOne()
            vorlage.cpMainConnectionProvider = Globals.conn
            vorlage.iOffice_vorlagenr = typ.iOffice_vorlagenr
            vorlage.SelectOne()
            Dim endungen() As String = {"", ".doc", ".xls", ".pdf", ".docx", ".docm", ".dotx", ".dotm", ".xlsx", ".xlsm", ".xltx", ".xltm"}
            If vorlage.iAnwendungnr.Value > 0 And vorlage.iAnwendungnr.Value < endungen.Length Then endung = endungen(vorlage.iAnwendungnr.Value)
            If IO.Path.HasExtension(dok.sDokumentname.Value) Then endung = IO.Path.GetExtension(dok.sDokumentname.Value)
        Catch
        Finally
            dok.Dispose()
            typ.Dispose()
            vorlage.Dispose()
        End Try
        Dim datei As String = Globals.Applikationsdaten.Rows(Globals.AppldataRow).Item("pfad_temporaer_dokumente") &
            "View_" & Format(Now, "yyyyMMddHHmmss") & "_" & dokumentid & endung
        Dim dm As New DocMgmt
        If Not dm.Get_From_DB(dokumentid, datei) Then Return ""
        Return datei
    End Function

End Class
End Namespace
