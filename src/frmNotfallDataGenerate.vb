' Exports data for an emergency fallback through two buttons, each of which first asks for a
' target folder. One button runs a driver procedure whose rows each name a stored procedure and a
' file, and writes every result as an XML file. The other rebuilds a folder tree from a document
' tree table and saves template documents into it. The fields carry state between steps: GetPfad
' sets _mExportPfad, FilDokBerechtDataSet refills DokBerecht, and read_to_root builds sPfad, which
' GenerateFolders then reads.
Imports System.Data.SqlClient
Imports ALLGEMEIN.UI

Public Class frmNotfallDataGenerate
    ''' <summary>
    ''' Target folder chosen in GetPfad. An empty string means no folder was chosen, and both button
    ''' handlers then skip the export.
    ''' </summary>
    Private _mExportPfad As String
    Dim dtToReturn As DataTable = New DataTable()
    Dim DokBerecht As DataTable = New DataTable()
    ''' <summary>
    ''' Shared path buffer: read_to_root prepends segments to it, and GenerateFolders clears it
    ''' before each walk and then turns it into the full target path.
    ''' </summary>
    Dim sPfad As String
    ''' <summary>
    ''' Counts the rows handed to GenDok during one GenerateFolders run; it is reset to 0 at the
    ''' start of each run.
    ''' </summary>
    Dim iZaehler As Integer
    Private Sub frmNotfallDataGenerate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Name = "Datenexport Notfall-Lösung"
        'Variablen initialisieren
        _mExportPfad = ""
    End Sub

    ''' <summary>
    ''' OK stores the dialog's full path and Cancel clears it; any other dialog result keeps the
    ''' previous value.
    ''' </summary>
    Private Sub GetPfad()
        Dim FolderSelect As New FolderSelect

        FolderSelect.InitialDirectory = "C:\"
        FolderSelect.InitialDirectoryExpanded = True

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        FolderSelect.ShowDialog()

        If FolderSelect.DialogResult = Windows.Forms.DialogResult.OK Then
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            _mExportPfad = FolderSelect.fullPath
        End If

        ' Wenn Abbruch geklickt wird, Pfad löschen
        If FolderSelect.DialogResult = Windows.Forms.DialogResult.Cancel Then
            _mExportPfad = ""
        End If

        FolderSelect.Dispose()

    End Sub

    ''' <summary>
    ''' Returns the driver table; ExportData reads Bezeichnung, Prozedur and Dateiname from each
    ''' row. Errors are rethrown with the command text in the message.
    ''' </summary>
    Private Function GetGenDokTables() As DataTable
        Dim dt As DataTable = New DataTable

        Dim oCmd As SqlCommand = New SqlCommand
        Dim oDaptor As SqlDataAdapter = New SqlDataAdapter(oCmd)


        oCmd.CommandText = "dbo.SP_Notfall_GetDatenExport"
        oCmd.CommandType = CommandType.StoredProcedure

        oCmd.Connection = conn.scoDBConnection


        Try
            oDaptor.Fill(dt)
        Catch ex As Exception
            Throw New Exception("Dokument_Information_Wert::" & oCmd.CommandText & "::Error occured." & ex.Message, ex)
        Finally
            oCmd.Dispose()
            oDaptor.Dispose()
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Each driver row becomes one procedure call and one XML file. An exception from
    ''' GenXMLDataTable leaves the loop, Finally closes the progress window, and the exception
    ''' propagates, so message 260 is not shown.
    ''' </summary>
    Private Function ExportData(ByVal Exportpfad As String) As Boolean
        Dim bRetVal As Boolean
        Dim dtDaten As DataTable
        dtDaten = GetGenDokTables()

        Dim oProgress As New frmProgress
        oProgress.Info.Text = "Starten des Exports"
        oProgress.Bar1a.Visible = True
        oProgress.Bar1a.Maximum = 100
        ' With 4 rows the step is 100 / 5 = 20, so four steps reach 80 and the line after the loop
        ' sets the bar to 100.
        oProgress.Bar1a.Step = 100 / (dtDaten.Rows.Count + 1)

        oProgress.Show()

        Try
            For Each dr As DataRow In dtDaten.Rows
                oProgress.Info.Text = dr("Bezeichnung")
                GenXMLDataTable(Exportpfad, dr("Prozedur"), dr("Dateiname"))
                oProgress.Bar1a.PerformStep()
            Next

            oProgress.Bar1a.Value = 100
        Finally
            oProgress.Dispose()
        End Try

        MsgBox(MyMsg.Get_Meldungstext(260), MsgBoxStyle.Information)

        Return bRetVal
    End Function

    ''' <summary>
    ''' Every result set of the procedure becomes a table in the DataSet. WriteSchema stores the
    ''' schema inline so the file can be read back with its column types, and WriteXml replaces any
    ''' file of that name.
    ''' </summary>
    Private Function GenXMLDataTable(ByVal Exportpfad As String, ByVal sProzedur As String, ByVal sFileName As String) As Boolean
        Dim ds As DataSet = New DataSet()
        Dim oCmd As SqlCommand = New SqlCommand()
        Dim oDaptor As SqlDataAdapter = New SqlDataAdapter(oCmd)
        Dim Retval As Boolean = True

        oCmd.CommandText = sProzedur
        oCmd.CommandType = CommandType.StoredProcedure

        oCmd.Connection = conn.scoDBConnection
        Try
            oDaptor.Fill(ds)
            ds.WriteXml(IO.Path.Combine(Exportpfad, sFileName), XmlWriteMode.WriteSchema)
        Catch ex As Exception
            Retval = False
            Throw New Exception("Dokument_Information_Wert::" & oCmd.CommandText & "::Error occured." & ex.Message, ex)
        Finally
            oCmd.Dispose()
            oDaptor.Dispose()
        End Try

        Return Retval
    End Function

    ''' <summary>
    ''' Only starts the folder and template export; the returned flag is never assigned here.
    ''' </summary>
    Private Function ExportFiles(ByVal Exportpfad As String) As Boolean
        GenerateDataStruktur(Exportpfad)

        Dim bRetVal As Boolean

        Return bRetVal
    End Function

    ''' <summary>
    ''' On an error the message is shown and the cursor stays as it is; the calling button handler
    ''' resets it afterwards.
    ''' </summary>
    Private Sub GenerateDataStruktur(ByVal Exportpfad As String)
        Try
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            'Generate Folders
            GenerateFolders(dtToReturn, DokBerecht, 0, Exportpfad)

            Me.Cursor = System.Windows.Forms.Cursors.Default
        Catch
            MsgBox(Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Rows with ParentID 0 are top-level folders: an existing folder of that name is deleted first
    ''' so the export starts fresh. Other rows with a DokTypBez get their folder built and a
    ''' template saved. A failed deletion ends the loop and suppresses the completion message.
    ''' </summary>
    Private Sub GenerateFolders(ByRef DataTableSearch As DataTable, ByRef DataTableOriginal As DataTable, ByVal TreeNr As Integer, ByVal Exportpfad As String)

        Dim i As Integer
        Dim bCheck As Boolean
        Dim col2 As New Collection
        Dim oldDokArtNr, newDokArtNr As Long
        Dim col1 As Collection

        bCheck = False
        ' Both parameters are passed ByRef to the fields dtToReturn and DokBerecht, and
        ' FilDokBerechtDataSet also assigns DokBerecht, so after this line both refer to the same
        ' freshly loaded table.
        DataTableSearch = FilDokBerechtDataSet()
        oldDokArtNr = 1
        sPfad = ""
        col1 = Nothing
        col1 = New Collection

        Dim DokumentPfad As String = Exportpfad
        Dim mExportpfad As String = Exportpfad

        iZaehler = 0

        Dim oProgress As New frmProgress
        oProgress.Info.Text = "Starten des Exports"
        oProgress.Bar1a.Visible = True
        oProgress.Bar1a.Maximum = DataTableSearch.Rows.Count
        oProgress.Bar1a.Step = 1

        oProgress.Show()
        For i = 0 To DataTableSearch.Rows.Count - 1
            If DataTableSearch.Rows(i)("ParentID") = 0 Then
                If Globals.DivFnkt.FolderExist(IO.Path.Combine(Exportpfad, DataTableSearch.Rows(i)("bezeichnung"))) Then
                    If Not bCheck Then
                        Try
                            If Not Globals.DivFnkt.Delete_Directory(IO.Path.Combine(Exportpfad, DataTableSearch.Rows(i)("bezeichnung"))) Then
                                MsgBox(Globals.MyMsg.Get_Meldungstext(262), MsgBoxStyle.Exclamation)
                                bCheck = True
                                Exit For
                            End If
                        Catch
                            MsgBox(Err.Description, MsgBoxStyle.Exclamation)
                            bCheck = True
                            Exit For
                        End Try

                    End If
                End If
            Else

                Try
                    'Galileo Dokumente
                    If DataTableSearch.Rows(i)("DokTypBez") Is DBNull.Value Then

                    Else
                        Try
                            ' The folder path is built for the first template row and then only
                            ' rebuilt when the document-art number differs from the previous row.
                            ' Rows of one art must therefore come together, or the same folder is
                            ' rebuilt for each run of rows.
                            If sPfad = "" OrElse oldDokArtNr <> DataTableSearch.Rows(i)("dokumentartnr") Then
                                ' Cleared first because read_to_root only ever prepends to sPfad.
                                sPfad = ""

                                read_to_root(DataTableSearch.Rows(i)("dokumentartnr"), DataTableOriginal)

                                ' Replaces characters that Windows forbids in folder names with
                                ' "-"; the backslash is kept because it separates the levels.
                                sPfad = Replace(sPfad, "/", "-")
                                sPfad = Replace(sPfad, ":", "-")
                                sPfad = Replace(sPfad, "*", "-")
                                sPfad = Replace(sPfad, "<", "-")
                                sPfad = Replace(sPfad, ">", "-")
                                sPfad = Replace(sPfad, "|", "-")
                                sPfad = Replace(sPfad, "?", "-")
                                sPfad = Replace(sPfad, """", "-")

                                ' sPfad already starts with "\", so no separator is added; its "\" become the
                                ' system's separator.
                                sPfad = Exportpfad & Replace(sPfad, "\", IO.Path.DirectorySeparatorChar)

                                Call Globals.DivFnkt.Create_Folders(sPfad)
                                oldDokArtNr = DataTableSearch.Rows(i)("dokumentartnr")
                                newDokArtNr = oldDokArtNr
                            End If
                            iZaehler = iZaehler + 1
                            ' Column 8 is divided by 10000 and converted to Integer for the call,
                            ' so 250000 becomes 25.
                            GenDok(DataTableSearch.Rows(i)(8) / 10000, sPfad)
                        Catch ex As Exception
                            MsgBox(ex.Message)
                        End Try
                    End If


                Catch ex As Exception
                    MsgBox("Dokart:" & DataTableSearch.Rows(i)("dokumentartnr") & " - " & DataTableSearch.Rows(i)("dokumenttypnr") & ex.Message, MsgBoxStyle.Critical)
                End Try

            End If
            ' Runs for every row, skipped ones included, so the bar's Maximum of one per row is
            ' reached.
            oProgress.Info.Text = DataTableSearch.Rows(i)("dokumentartnr") & ".doc"
            oProgress.Bar1a.PerformStep()
        Next
        ' bCheck is set only when a top-level folder could not be deleted; in that case the
        ' success message is left out.
        If Not bCheck Then
            oProgress.Bar1a.Value = DataTableSearch.Rows.Count
            MsgBox(MyMsg.Get_Meldungstext(260), MsgBoxStyle.Information)
        End If
        oProgress.Dispose()

    End Sub

    ''' <summary>
    ''' Walks from a document-art number up to the root and prepends "\" plus column 1 of each level
    ''' to sPfad. Column 5 holds the parent number. Example: row 30 has "Briefe" with parent 10, and
    ''' row 10 has "Kunde" with parent 0, so sPfad ends as "\Kunde\Briefe" and 0 is returned. A
    ''' number that matches no row throws.
    ''' </summary>
    Public Function read_to_root(ByVal sParent As String, ByVal DataTableOriginal As DataTable) As Integer

        Dim aktnr As Integer = CInt(sParent)
        Dim OldNr As Integer = CInt(sParent)

        While aktnr <> 0
            Dim myView As DataView
            ' Str puts a leading space before positive numbers, which Trim removes before the
            ' filter is built.
            myView = New DataView(DataTableOriginal, _
            "dokumentartnr= " & Trim(Str(OldNr)), _
            "Parentid, sort", _
            DataViewRowState.CurrentRows)

            If myView.Count = 0 Then
                myView.Dispose()
                Throw New Exception("read_to_root::dokumentartnr " & OldNr & "::not found.")
            End If

            For Each dRow As DataRowView In myView
                ' Backslashes inside a name become "-", so a name cannot split into extra folder
                ' levels.
                sPfad = "\" & Replace(dRow.Item(1), "\", "-") & sPfad
                If dRow.Item(5) = 0 Then
                    aktnr = 0 'read to Root
                Else

                    ' The recursive call handles the parent's segments; once it reports that the
                    ' root was reached, this level stops as well.
                    If read_to_root(Trim(dRow.Item(5)), DataTableOriginal) = 0 Then
                        aktnr = 0
                        Exit Function
                    End If
                End If
                myView.Dispose()
            Next

        End While

        read_to_root = aktnr
    End Function

    ''' <summary>
    ''' Asks sp_Notfall_GetDokID for the template id and file name of a document type. When the id
    ''' is nonzero, the template is handed to clsReporting_Dokumenttyp to be saved in ExportPfad
    ''' under that name. This method opens the connection itself and closes it in Finally.
    ''' </summary>
    Private Function GenDok(ByVal DokTypNr As Integer, ByVal ExportPfad As String)
        Dim DokID As Integer
        Dim DokName As String

        Dim oCmd As SqlCommand = New SqlCommand
        Dim class_office_vorlage_datei As New edokadb.clsReporting_Dokumenttyp

        oCmd.CommandText = "dbo.sp_Notfall_GetDokID"
        oCmd.CommandType = CommandType.StoredProcedure

        oCmd.Connection = conn.scoDBConnection
        conn.OpenConnection()

        Try
            oCmd.Parameters.Add(New SqlParameter("@DokTypNr", SqlDbType.Int, 22, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, DokTypNr))
            oCmd.Parameters.Add(New SqlParameter("@DokID", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, DokID))
            oCmd.Parameters.Add(New SqlParameter("@DokName", SqlDbType.VarChar, 50, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, DokName))


            oCmd.ExecuteNonQuery()

            ' A DBNull output leaves DokID at 0, so the save below is skipped for that type.
            If (oCmd.Parameters("@DokID").Value IsNot Nothing) And Not (oCmd.Parameters("@DokID").Value Is DBNull.Value) Then
                DokID = CInt(oCmd.Parameters("@DokID").Value)
                DokName = CStr(oCmd.Parameters("@DokName").Value)
            End If


            ' Dokument finden
            If Not DokID = 0 Then
                class_office_vorlage_datei.Get_DocumentFrom_DB("office_vorlage_dateinr", DokID, "Office_Vorlage_Datei", "vorlage", ExportPfad, DokName)
            End If

        Catch ex As Exception
            Throw New Exception("Dokument_Information_Wert::" & oCmd.CommandText & "::Error occured." & ex.Message, ex)
        Finally
            oCmd.Dispose()
            conn.CloseConnection(True)
        End Try

    End Function

    ''' <summary>
    ''' Loads the document tree, also stores it in DokBerecht for read_to_root, and wraps any error
    ''' with the procedure name.
    ''' </summary>
    Private Function FilDokBerechtDataSet() As DataTable
        Dim dt As DataTable = New DataTable()

        Dim oCmd As SqlCommand = New SqlCommand
        Dim oDaptor As SqlDataAdapter = New SqlDataAdapter(oCmd)

        oCmd.CommandText = "dbo.sp_Notfall_GetNewDokTree"
        oCmd.CommandType = CommandType.StoredProcedure

        oCmd.Connection = conn.scoDBConnection

        Try
            oDaptor.Fill(dt)
            DokBerecht = dt
        Catch ex As Exception
            Throw New Exception("Dokument_Information_Wert::" & oCmd.CommandText & "::Error occured." & ex.Message, ex)
        Finally
            oCmd.Dispose()
            oDaptor.Dispose()
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Every toolbar button closes the form.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Me.Close()
    End Sub

    Private Sub btnNotfallData_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNotfallData.Click
        GetPfad()
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' The cursor is reset in Finally, so an exception from ExportData does not leave the wait
        ' cursor showing.
        Try
            If Not _mExportPfad = "" Then
                ExportData(_mExportPfad)
            End If
        Finally
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    Private Sub btnNotfallExpVorlagen_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNotfallExpVorlagen.Click
        GetPfad()

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' GenerateDataStruktur catches its own errors, so the cursor reset below is still reached.
        If Not _mExportPfad = "" Then
            ExportFiles(_mExportPfad)
        End If

        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
End Class
