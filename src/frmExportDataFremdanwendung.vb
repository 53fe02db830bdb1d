' Exports database data into XML files in a folder the user picks. The export button checks the
' path and the chosen export types. ExportData then runs the selected steps in order behind a
' progress window. GenXMLDataTable writes two stored-procedure results as XML with schema,
' GenVorlagenReferences writes a reference list, GenVorlagenExport walks the template hierarchy
' recursively into one string per level in arrVorlagenXML, and GenVorlagenExportFileStuff turns
' those strings into numbered files. The array and DP_ID are form fields shared across the
' recursion, so the array must be reset before each run and filled before it is written.
Imports System.IO
Imports EDOKALib.BusinessFacade
Imports System.Data.SqlClient

Public Class frmExportDataFremdanwendung
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Level passed to the first GenVorlagenExport call; it starts at 0, so top-level collections
    ''' land in slot 0 of arrVorlagenXML.
    ''' </summary>
    Private intEbeneID As Integer = 0
    ''' <summary>
    ''' One XML fragment per hierarchy level, indices 0 to 10; GenVorlagenExport appends to slot
    ''' intEbene, and GenVorlagenExportFileStuff writes slots in order until it meets an empty one.
    ''' </summary>
    Private arrVorlagenXML(10) As String
    ''' <summary>
    ''' Set only while processing level-1 rows and kept as a field, so the value chosen for a
    ''' level-1 row stays in force for the whole recursive subtree below it. It decides between the
    ''' package-style and the plain id offsets and stored procedures.
    ''' </summary>
    Private DP_ID As Integer = 0

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Any toolbar button closes the form; the handler does not check which button was clicked.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Lets the user pick a target folder, starting at H:\, and copies the chosen full path into
    ''' txtPfad only when the dialog returns OK; cancelling leaves the previous path unchanged.
    ''' </summary>
    Private Sub btnFolderOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFolderOpen.Click

        Try
            Dim fs As New FolderSelect

            fs.InitialDirectory = "H:\"
            fs.InitialDirectoryExpanded = True

            Cursor = Cursors.WaitCursor
            fs.ShowDialog()

            If fs.DialogResult = Windows.Forms.DialogResult.OK Then
                txtPfad.Text = fs.fullPath
            End If
            Cursor = Cursors.Default

            fs.Dispose()

        Catch ex As Exception
            MsgBox("frmExportDataFremdanwendung:btnFolderOpen_Click::" & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Checks the inputs in order and stops at the first failure: a path of at least three
    ''' characters, at least one export type, and an existing folder. A missing folder is created
    ''' only after the user confirms, and is checked again because creation may fail silently.
    ''' </summary>
    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click

        Try
            If Len(txtPfad.Text) < 3 Then
                MsgBox("Bitte Pfad angeben!", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, Me.Text)
                Exit Sub
            End If
            If cbxDocktypen.Checked = False And cbxDokStruktur.Checked = False And cbxVorlage.Checked = False Then
                MsgBox("Mindestens ein Export-Typ muss ausgewählt werden!", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, Me.Text)
                Exit Sub
            End If
            If DivFnkt.FolderExist(txtPfad.Text) = False Then
                If MsgBox("Der angegebene Pfad existiert nicht, soll er erstellt werden?", MsgBoxStyle.OKCancel + MsgBoxStyle.Question, Me.Text) = MsgBoxResult.Ok Then
                    DivFnkt.Create_Folders(txtPfad.Text)
                    ' Checks the folder again after Create_Folders, so a folder that still does
                    ' not exist stops the export before any file is written.
                    If DivFnkt.FolderExist(txtPfad.Text) = False Then
                        MsgBox("Der angegebene Pfad konnte nicht erstellt werden", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, Me.Text)
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If
            End If

            ExportData()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the checked exports in a fixed order. Each step raises its own progress text and bar
    ''' value. The sleeps hold each message on screen. Any exception from a step ends the remaining
    ''' steps and is shown once here, and the progress form is disposed in every case.
    ''' </summary>
    Private Sub ExportData()

        Dim ProgressForm As New frmProgress

        Try

            Dim i As Integer = 0
            ' Clears the per-level strings so a second export from the same open form does not
            ' append to the text of the previous run.
            For i = 0 To UBound(arrVorlagenXML) - 1
                arrVorlagenXML(i) = ""
            Next

            ProgressForm.Info.Text = "Starten des Exports"
            ProgressForm.Bar1a.Visible = True
            ProgressForm.Bar1a.Maximum = 100
            ProgressForm.Show()

            If cbxDocktypen.Checked Then
                ProgressForm.Info.Text = "Dokumenttyp Daten werden exportiert"
                ProgressForm.Bar1a.Value = 50
                GenXMLDataTable(txtPfad.Text, 1, "Dokumenttyp.xml")
                System.Threading.Thread.Sleep(1000)
            End If

            If cbxDokStruktur.Checked Then
                ProgressForm.Info.Text = "Dokumentstruktur Daten werden exportiert"
                ProgressForm.Bar1a.Value = 100
                GenXMLDataTable(txtPfad.Text, 2, "Dokumentstruktur.xml")
                System.Threading.Thread.Sleep(1500)
            End If

            ' The three template steps depend on each other: the reference file uses the same id
            ' scheme as the item references, and GenVorlagenExportFileStuff can only write what
            ' GenVorlagenExport has collected into arrVorlagenXML.
            If cbxVorlage.Checked Then
                ProgressForm.Info.Text = "Vorlagenreferenzen exportieren"
                ProgressForm.Bar1a.Value = 0
                System.Threading.Thread.Sleep(2500)
                GenVorlagenReferences(txtPfad.Text)

                ProgressForm.Info.Text = "Vorlagenstruktur erstellen"
                ProgressForm.Bar1a.Value = 30
                System.Threading.Thread.Sleep(2500)
                ' The returned child-item string of the top call is discarded; only the per-level
                ' text left in arrVorlagenXML is used afterwards.
                GenVorlagenExport(intEbeneID, 0, 0)

                ProgressForm.Info.Text = "Vorlagenstruktur speichern"
                ProgressForm.Bar1a.Value = 80
                System.Threading.Thread.Sleep(2500)
                GenVorlagenExportFileStuff(txtPfad.Text)

            End If

            ProgressForm.Info.Text = "Ende Daten Export"
            ProgressForm.Bar1a.Value = 100
            System.Threading.Thread.Sleep(1500)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, Me.Text)
        Finally
            ProgressForm.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Writes each filled level of arrVorlagenXML to a temp subfolder, then copies those files into
    ''' strPath with their numbers reversed. Slot 0 becomes file 01 in temp, but the copy numbers it
    ''' as the last level.
    ''' </summary>
    Private Sub GenVorlagenExportFileStuff(ByVal strPath As String)

        ' Variablendeklaration
        Dim i As Integer = 0

        Try

            ' File-System-Objekt erstellen
            If Not System.IO.Directory.Exists(IO.Path.Combine(strPath, "temp")) Then
                System.IO.Directory.CreateDirectory(IO.Path.Combine(strPath, "temp"))
            End If

            ' An empty or unset slot ends the loop, so i ends as the number of levels written.
            ' Levels after a gap are not written.
            While arrVorlagenXML(i) <> ""

                ' Dateien öffnen
                Dim aFile As New System.IO.FileStream(IO.Path.Combine(strPath, "temp", "welvitix_edoka_dot_0" & CStr(i + 1) & "_" & Replace(DateTime.Now.ToShortDateString, ".", "") & ".xml"), IO.FileMode.Create, IO.FileAccess.Write)
                Dim strmWriteLog1 As New System.IO.StreamWriter(aFile)

                ' Daten in Dateien schreiben
                arrVorlagenXML(i) = arrVorlagenXML(i).Replace("</item><item>", "</item>" & vbNewLine & "<item>")
                arrVorlagenXML(i) = "<edokaCollections>" & vbNewLine & arrVorlagenXML(i)
                arrVorlagenXML(i) = arrVorlagenXML(i) & "</edokaCollections>"
                strmWriteLog1.Write(arrVorlagenXML(i))

                ' Dateien schließen
                strmWriteLog1.Close()
                aFile.Close()

                ' Schleife erhöhen
                i = i + 1
            End While


            ' loop through all created files and write them in the correct order
            Dim sourceDir As New DirectoryInfo(IO.Path.Combine(strPath, "temp"))

            ' elem1 counts up from 1 and elem2 counts down from i. With i = 3, temp files 01, 02
            ' and 03 are copied as 03, 02 and 01, so the top-level collection gets the highest
            ' number.
            Dim elem1, elem2 As Integer
            elem1 = 1
            elem2 = i
            Dim sourceFile As FileInfo
            Dim sFileName As String
            For Each sourceFile In sourceDir.GetFiles().OrderBy(Function(d) d.Name) ' by name, as Windows lists them
                ' The ? matches one character, so only single-digit level numbers with today's
                ' date are picked up, and older temp files from other days are ignored.
                If sourceFile.Name Like "welvitix_edoka_dot_0?_" & Replace(DateTime.Now.ToShortDateString, ".", "") & ".xml" Then
                    sFileName = sourceFile.Name
                    sFileName = Replace(sourceFile.Name, "dot_0" + CStr(elem1), "dot_0" + CStr(elem2))
                    elem1 += 1
                    elem2 -= 1
                    ' CopyTo without the overwrite flag throws if the target name already exists
                    ' in strPath, for example after a second export on the same day; the wrapped
                    ' exception then ends the export.
                    sourceFile.CopyTo(IO.Path.Combine(strPath, sFileName))
                End If
            Next

        Catch ex As Exception
            Throw New Exception("frmExportDataFremdanwendung:GenVorlagenExportFileStuff::Error occured." & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Recursively builds the collection hierarchy below intParentID. Each collection row at this
    ''' level appends a collection element to slot intEbene, with its itemList filled by the
    ''' recursive call for its children. The function returns the item entries that the caller
    ''' places into its own itemList: one collection item per row here, then one product item per
    ''' document or package found for intParentID.
    ''' </summary>
    Private Function GenVorlagenExport(ByVal intEbene As Integer, ByVal intParentID As Integer, ByVal intRootID As Integer) As String

        Dim ds As DataSet = New DataSet
        Dim r As DataRow
        Dim cmd As SqlCommand = New SqlCommand
        Dim da As New SqlDataAdapter(cmd)
        Dim sVorlagenXMLchild As String
        ' Evaluated only on level 1, where rows without a VorlagenExport value are skipped. On
        ' every other level it stays True, so every row becomes a collection.
        Dim bolRootCreate As Boolean = True
        cmd.CommandText = "dbo.sp_VorlagenExport_GetEbeneByID"
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Connection = conn.scoDBConnection

        Try
            ' Selects the child rows of intParentID; 0 selects the top level.
            cmd.Parameters.Add(New SqlClient.SqlParameter("@parentID", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, intParentID))
            da.Fill(ds)

            For Each r In ds.Tables(0).Rows

                If intEbene = 1 Then
                    If r("VorlagenExport") Is DBNull.Value Then
                        bolRootCreate = False
                    Else
                        If r("bezeichnung") = "Dokumentpakete" Then
                            DP_ID = r("dokumentartnr")
                        Else
                            DP_ID = 0
                        End If

                        bolRootCreate = True
                    End If
                End If


                If DP_ID = 173 Then
                    intRootID = 173
                End If

                ' ================DOT definition create================
                If bolRootCreate Then

                    arrVorlagenXML(intEbene) &= "<edokaDotCollection>" + vbNewLine
                    If DP_ID > 0 Then
                        ' The sum is computed before the & concatenation. With dokumentartnr 12,
                        ' the refId is 900100012 under a package root and 900010012 otherwise. The
                        ' itemRefId below uses the same rule, so parent items point at these
                        ' collections.
                        arrVorlagenXML(intEbene) &= "<refId>" & CInt(r("dokumentartnr")) + 900000000 + 100000 & "</refId>" + vbNewLine
                    Else
                        arrVorlagenXML(intEbene) &= "<refId>" & CInt(r("dokumentartnr")) + 900000000 + 10000 & "</refId>" + vbNewLine
                    End If

                    arrVorlagenXML(intEbene) = arrVorlagenXML(intEbene) & "<name>" & System.Security.SecurityElement.Escape(r("bezeichnung").ToString) & "</name>" & vbNewLine
                    arrVorlagenXML(intEbene) &= "<fullname></fullname>" + vbNewLine
                    arrVorlagenXML(intEbene) &= "<shortname>" & CInt(r("dokumentartnr")) & "</shortname>" + vbNewLine
                    arrVorlagenXML(intEbene) &= "<collectionType>collection</collectionType>" + vbNewLine
                    arrVorlagenXML(intEbene) &= "<treeRoot></treeRoot>" + vbNewLine
                    arrVorlagenXML(intEbene) &= "<closeDate>01.08.2025</closeDate>" + vbNewLine

                    arrVorlagenXML(intEbene) &= "<itemList>" + vbNewLine

                    sVorlagenXMLchild &= "<item>" + vbNewLine + "<itemType>collection</itemType>" + vbNewLine
                    If DP_ID > 0 Then
                        sVorlagenXMLchild &= "<itemRefId>" & CInt(r("dokumentartnr")) + 900000000 + 100000 & "</itemRefId>" + vbNewLine
                    Else
                        sVorlagenXMLchild &= "<itemRefId>" & CInt(r("dokumentartnr")) + 900000000 + 10000 & "</itemRefId>" + vbNewLine
                    End If
                    sVorlagenXMLchild &= "</item>"

                    ' Recursion depth is bounded by the array: a hierarchy deeper than slot 10
                    ' fails with an index error that is wrapped and rethrown.
                    arrVorlagenXML(intEbene) &= GenVorlagenExport(intEbene + 1, CInt(r("dokumentartnr")), intRootID) & vbNewLine

                    arrVorlagenXML(intEbene) &= "</itemList>" + vbNewLine
                    arrVorlagenXML(intEbene) &= "</edokaDotCollection>" + vbNewLine
                End If
            Next


            'Add DotRefs
            Dim dsDokPaket As New DataSet
            Dim rDokPaket As DataRow
            Dim cmdDokPaket As New SqlCommand
            Dim daDokPaket As New SqlDataAdapter(cmdDokPaket)

            ' Runs after the row loop, so on level 1 it uses the DP_ID left by the last processed
            ' row. Deeper levels keep the DP_ID of their level-1 ancestor.
            If DP_ID > 0 Then
                cmdDokPaket.CommandText = "dbo.sp_VorlagenExport_GetDokumentPaketeByEbeneID"
            Else
                cmdDokPaket.CommandText = "dbo.sp_VorlagenExport_GetDokumenteByEbeneID"
            End If

            cmdDokPaket.CommandType = CommandType.StoredProcedure
            cmdDokPaket.Connection = conn.scoDBConnection
            cmdDokPaket.Parameters.Add(New SqlClient.SqlParameter("@ID", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, intParentID))
            daDokPaket.Fill(dsDokPaket)

            For Each rDokPaket In dsDokPaket.Tables(0).Rows
                sVorlagenXMLchild &= "<item>" + vbNewLine + "<itemType>product</itemType>" + vbNewLine
                If DP_ID > 0 Then
                    sVorlagenXMLchild &= "<itemRefId>" & CInt(rDokPaket("dokumentpaketnr")) + 900000000 + 100000 & "</itemRefId>" + vbNewLine
                Else
                    ' Product ids use the same offsets as GenVorlagenReferences, so with
                    ' dokumenttypnr 7 the item points at refID 900000007 and with dokumentpaketnr
                    ' 7 at 900100007 in the reference file.
                    sVorlagenXMLchild &= "<itemRefId>" & CInt(rDokPaket("dokumenttypnr")) + 900000000 & "</itemRefId>" + vbNewLine
                End If
                sVorlagenXMLchild &= "</item>"

            Next


        Catch ex As Exception
            Throw New Exception("frmExportDataFremdanwendung:GenVorlagenExport::" & cmd.CommandText & "::Error occured." & ex.Message, ex)
        End Try

        ' Returns nothing when the level has neither collection rows nor products, so the caller's
        ' itemList stays empty apart from a line break.
        Return sVorlagenXMLchild
    End Function

    ''' <summary>
    ''' Builds one edokaDots document from two queries: document types get refID number + 900000000,
    ''' and document packages get number + 900100000. It writes the result as file 00 directly into
    ''' strPath, not into temp, so it is not part of the renumbering. Text fields are XML-escaped;
    ''' the date fields are fixed literals.
    ''' </summary>
    Private Sub GenVorlagenReferences(ByVal strPath As String)

        Dim ds As DataSet = New DataSet
        Dim r As DataRow
        Dim cmd As SqlCommand = New SqlCommand
        Dim da As New SqlDataAdapter(cmd)

        Dim dsDokPaket As New DataSet
        Dim rDokPaket As DataRow
        Dim cmdDokPaket As New SqlCommand
        Dim daDokPaket As New SqlDataAdapter(cmdDokPaket)

        cmd.CommandText = "dbo.sp_VorlagenExport_GetDokReference"
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Connection = conn.scoDBConnection

        Try
            da.Fill(ds)

            Dim sDotRefBack As String

            sDotRefBack &= "<edokaDots>" + vbNewLine

            For Each r In ds.Tables(0).Rows

                sDotRefBack &= "<edokaDotRef>" + vbNewLine
                sDotRefBack &= " <refID>" & CInt(r("dokumenttypnr")) + 900000000 & "</refID>" + vbNewLine
                sDotRefBack &= " <name>" & System.Security.SecurityElement.Escape(r("bezeichnung").ToString) & "</name>" & vbNewLine
                sDotRefBack &= " <description>" & System.Security.SecurityElement.Escape(r("beschreibung").ToString) & "</description>" & vbNewLine
                sDotRefBack &= " <shortname>" & CInt(r("dokumenttypnr")) & "</shortname>" + vbNewLine
                sDotRefBack &= " <remark>" & System.Security.SecurityElement.Escape(r("bezeichnung").ToString) & "</remark>" & vbNewLine
                sDotRefBack &= " <validDate>01.08.2008</validDate>" + vbNewLine
                sDotRefBack &= " <validDateTo>01.08.2025</validDateTo>" + vbNewLine
                sDotRefBack &= " <closeDate>01.08.2025</closeDate>" + vbNewLine

                sDotRefBack &= "</edokaDotRef>" + vbNewLine
            Next

            'Add DotPaketRefs
            cmdDokPaket.CommandText = "dbo.sp_VorlagenExport_GetDokPaketeReference"
            cmdDokPaket.CommandType = CommandType.StoredProcedure
            cmdDokPaket.Connection = conn.scoDBConnection

            daDokPaket.Fill(dsDokPaket)

            For Each rDokPaket In dsDokPaket.Tables(0).Rows

                sDotRefBack &= "<edokaDotRef>" + vbNewLine
                sDotRefBack &= " <refID>" & CInt(rDokPaket("dokumentpaketnr")) + 900000000 + 100000 & "</refID>" + vbNewLine
                sDotRefBack &= " <name>" & System.Security.SecurityElement.Escape(rDokPaket("bezeichnung").ToString) & "</name>" & vbNewLine
                sDotRefBack &= " <description>" & System.Security.SecurityElement.Escape(rDokPaket("beschreibung").ToString) & "</description>" & vbNewLine
                sDotRefBack &= " <shortname>" & CInt(rDokPaket("dokumentpaketnr")) & "</shortname>" + vbNewLine
                sDotRefBack &= " <remark>" & System.Security.SecurityElement.Escape(rDokPaket("bezeichnung").ToString) & "</remark>" & vbNewLine
                sDotRefBack &= " <validDate>01.08.2008</validDate>" + vbNewLine
                sDotRefBack &= " <validDateTo>01.08.2025</validDateTo>" + vbNewLine
                sDotRefBack &= " <closeDate>01.08.2025</closeDate>" + vbNewLine

                sDotRefBack &= "</edokaDotRef>" + vbNewLine
            Next

            sDotRefBack &= "</edokaDots>" + vbNewLine

            ' Vorlagen Referenzen in Dateien schreiben
            Dim aFileReferences As New System.IO.FileStream(IO.Path.Combine(strPath, "welvitix_edoka_dot_00_" & Replace(DateTime.Now.ToShortDateString, ".", "") & ".xml"), IO.FileMode.Create, IO.FileAccess.Write)
            Dim strmWriteLogReferences As New System.IO.StreamWriter(aFileReferences)

            ' Daten in Dateien schreiben
            strmWriteLogReferences.Write(sDotRefBack)

            ' Dateien schließen
            strmWriteLogReferences.Close()
            aFileReferences.Close()

        Catch ex As Exception
            Throw New Exception("frmExportDataFremdanwendung:GenVorlagenReferences::" & cmd.CommandText & "::Error occured." & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Writes the result of sp_Export_Data for the given typ, 1 for document types and 2 for
    ''' document structure, to sFileName in Exportpfad.
    ''' </summary>
    Private Function GenXMLDataTable(ByVal Exportpfad As String, ByVal typ As Integer, ByVal sFileName As String) As Boolean

        Dim ds As New DataSet
        Dim cmd As New SqlCommand
        Dim da As New SqlDataAdapter(cmd)
        Dim blnTransactionBen As Boolean = True

        cmd.CommandText = "dbo.sp_Export_Data"
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Connection = conn.scoDBConnection

        Try
            cmd.Parameters.Add(New SqlClient.SqlParameter("@typ", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, typ))
            da.Fill(ds)

            ' WriteSchema embeds the table schema in the file, so the column types can be read
            ' back without a separate schema file.
            ds.WriteXml(IO.Path.Combine(Exportpfad, sFileName), System.Data.XmlWriteMode.WriteSchema)

        Catch ex As Exception
            blnTransactionBen = False
            ' The exception is rethrown, so callers receive it instead of a False result; the
            ' command and adapter are still disposed in Finally.
            Throw New Exception("frmExportDataFremdanwendung:GenXMLDataTable::" & cmd.CommandText & "::Error occured." & ex.Message, ex)
        Finally
            cmd.Dispose()
            da.Dispose()
        End Try

        Return blnTransactionBen

    End Function

End Class
