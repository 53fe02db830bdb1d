' Reopens documents whose editing was left unfinished, using the .olib XML files in the temporary
' document folder named in the application data. Check_Olib walks that folder, and Get_Olib_Data
' loads each file into a DataSet. restart_dokumentbearbeitung copies the Allgemein row's IDs and
' flags and the saved tables into a new WordLib, then opens the office document in Word or Excel.
' Get_Olib_Table turns a missing table into an empty one. Files are handled one after another,
' each with its own WordLib.
Imports EDOKALib.BusinessFacade
Imports EDOKALib.Common
Imports System.Data
Imports System.Data.SqlClient
Imports UtilityLibrary.Dataaccess
Imports UtilityLibrary.Common
Imports EDKB07Verarbeitung
Public Class DokumentPruefung

    Private Sub DokumentPruefung_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    ''' <summary>
    ''' Handles every .olib file in column pfad_temporaer_dokumente of row AppldataRow. An empty
    ''' folder does nothing. Nothing is caught here, so an exception from one file stops the rest.
    ''' </summary>
    Public Function Check_Olib()
        Dim dokpath As String = Applikationsdaten.Rows(AppldataRow).Item("pfad_temporaer_dokumente")
        Dim dokfiles As String()
        dokfiles = System.IO.Directory.GetFiles(dokpath, "*.olib")
        For Each File As String In dokfiles
            Get_Olib_Data(File)
        Next
    End Function
    Public Function Get_Olib_Data(ByVal Filename As String)
        Dim Olibdata As New DataSet
        Olibdata.ReadXml(Filename)
        restart_dokumentbearbeitung(Olibdata, Filename)
    End Function
    ''' <summary>
    ''' Hands the named table back through the ByRef Table argument. When the DataSet has no such
    ''' table (Tables returns Nothing) or the lookup throws, it hands back a new empty DataTable
    ''' instead, so no WordLib save table is left as Nothing.
    ''' </summary>
    Public Sub Get_Olib_Table(ByRef olibdata As DataSet, ByRef Table As DataTable, ByRef Tablename As String)
        Try
            Table = olibdata.Tables(Tablename)
            If Table Is Nothing Then
                Dim tab As New DataTable
                Table = tab.Copy
            End If
        Catch ex As Exception
            Dim tab As New DataTable
            Table = tab.Copy
        End Try

    End Sub
    Public Sub restart_dokumentbearbeitung(ByVal olibdata As DataSet, ByVal filename As String)
        ' The office document must exist under the file name in the Allgemein row. Otherwise the
        ' user is told, nothing is restored and the .olib file stays in place.
        If System.IO.File.Exists(olibdata.Tables("Allgemein").Rows(0).Item("Dokumentfilename")) Then
        Else
            MsgBox("Das Office-Dokument ist nicht vorhanden")
            Exit Sub
        End If
        Dim Wordarbeit As New WordLib
        ' Every value comes from row 0 of Allgemein and later rows are ignored. A missing column
        ' throws to the caller.
        Wordarbeit.save_historystatus = olibdata.Tables("Allgemein").Rows(0).Item("save_historystatus")
        Wordarbeit.save_historystatusbr = olibdata.Tables("Allgemein").Rows(0).Item("save_historystatusbr")
        Wordarbeit.DokumentID = olibdata.Tables("Allgemein").Rows(0).Item("dokumentid")
        Wordarbeit.CreateDoc = olibdata.Tables("Allgemein").Rows(0).Item("CreateDoc")
        Wordarbeit.Dokumentidbr = olibdata.Tables("Allgemein").Rows(0).Item("Dokumentidbr")
        Wordarbeit.Dokumentcoldindex_Changed = olibdata.Tables("Allgemein").Rows(0).Item("Dokumentcoldindex_Changed")
        Wordarbeit.dokumentid_changed = olibdata.Tables("Allgemein").Rows(0).Item("dokumentid_changed")
        Wordarbeit.dokumentid_changed = olibdata.Tables("Allgemein").Rows(0).Item("dokumentid_changed")
        Wordarbeit.Dokumentcoldindex_changedbr = olibdata.Tables("Allgemein").Rows(0).Item("Dokumentcoldindex_Changedbr")
        Wordarbeit.dokumentid_changedbr = olibdata.Tables("Allgemein").Rows(0).Item("dokumentid_changedbr")
        ' The first group of calls fills the main save tables. The second group fills the tables
        ' whose names end in br, matching the br flags set above.
        Get_Olib_Table(olibdata, Wordarbeit.Save_Dokument, "Save_Dokument")
        Get_Olib_Table(olibdata, Wordarbeit.Save_Notizen, "Save_Notizen")
        Get_Olib_Table(olibdata, Wordarbeit.Save_ColdIndex, "Save_Coldindex")
        Get_Olib_Table(olibdata, Wordarbeit.Save_Dokumentwerte, "Save_Dokumentwerte")
        Get_Olib_Table(olibdata, Wordarbeit.Save_Dokumentzuordnungen, "Save_Dokumentzuordnungen")
        Get_Olib_Table(olibdata, Wordarbeit.Save_Dokumentinfomeldungen, "Save_Dokumentinfomeldung")
        Get_Olib_Table(olibdata, Wordarbeit.Save_DokumentFunktionen, "Save_Dokumentfunktionen")
        Get_Olib_Table(olibdata, Wordarbeit.save_dokumentersetzen, "Save_Dokumentersetzen")
        Get_Olib_Table(olibdata, Wordarbeit.save_dokumentcoldindex, "Save_Dokumentcoldindex")
        Get_Olib_Table(olibdata, Wordarbeit.Save_Dokumentbr, "Save_Dokumentbr")
        Get_Olib_Table(olibdata, Wordarbeit.Save_Notizenbr, "Save_Notizenbr")
        Get_Olib_Table(olibdata, Wordarbeit.Save_ColdIndexbr, "Save_Coldindexbr")
        Get_Olib_Table(olibdata, Wordarbeit.Save_Dokumentwertebr, "Save_Dokumentwertebr")
        Get_Olib_Table(olibdata, Wordarbeit.Save_Dokumentzuordnungenbr, "Save_Dokumentzuordnungenvr")
        Get_Olib_Table(olibdata, Wordarbeit.Save_Dokumentinfomeldungenbr, "Save_Dokumentinfomeldungenbr")
        Get_Olib_Table(olibdata, Wordarbeit.Save_DokumentFunktionenbr, "Save_Dokumentfunktionenbr")
        Get_Olib_Table(olibdata, Wordarbeit.save_dokumentersetzenbr, "Save_Dokumentersetzenbr")
        Get_Olib_Table(olibdata, Wordarbeit.save_dokumentcoldindexbr, "Save_Dokumentcoldindexbr")
        ' Applicationtype 1 opens the file in Word and then deletes the .olib file. Type 2 opens
        ' it in Excel and keeps the .olib file, so Check_Olib meets it again on its next run. Any
        ' other value opens nothing.
        Select Case olibdata.Tables("Allgemein").Rows(0).Item("Applicationtype")
            Case 1
                Wordarbeit.Dokumentfilename = olibdata.Tables("Allgemein").Rows(0).Item("Dokumentfilename")
                Wordarbeit.StartWord()
                Wordarbeit.LoadWord(olibdata.Tables("Allgemein").Rows(0).Item("Dokumentfilename"))
                System.IO.File.Delete(filename)
            Case 2
                Wordarbeit.Dokumentfilename = olibdata.Tables("Allgemein").Rows(0).Item("Dokumentfilename")
                Wordarbeit.StartExcel(False)
                Wordarbeit.LoadExcel(olibdata.Tables("Allgemein").Rows(0).Item("Dokumentfilename"))

            Case Else
        End Select
    End Sub

End Class
