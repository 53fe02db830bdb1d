''' <summary>
''' Moves file contents between local files and binary columns of SQL Server tables: documents keyed
''' by id, profile and search-profile layouts, AVQ values per instance number, an Office parameter
''' blob and temporary PDF rows. Each save method reads the whole file into a byte array and fills a
''' DataSet with the matching row. It then inserts a new row or overwrites the content column of the
''' first row found, and writes the change back through a SqlCommandBuilder. Each get method fills
''' the same kind of DataSet, takes the blob from row 0, writes it to the given path and catches its
''' errors, reporting them as False. The PDF methods share the tmpkey field, so Save_PDF_To_DB must
''' run before Get_PDF_From_DB and Delete_PDF_From_DB, which Check_PDF does in that order.
''' </summary>
Public Class DocMgmt
    Dim m_dokumentname As String
    Dim m_dokumentid As String

    ''' <summary>
    ''' Holds the path of the file being saved or loaded by Save_To_DB, Save_PDF_To_DB and
    ''' Get_From_DB; the layout getters overwrite it with the profile number plus ".lyt" while still
    ''' writing to their own path argument.
    ''' </summary>
    Public Property Dokumentname() As String
        Get
            Return m_dokumentname
        End Get
        Set(ByVal Value As String)
            m_dokumentname = Value
        End Set
    End Property
    ''' <summary>
    ''' Key of the doks row used by Save_To_DB and Get_From_DB; the PerfMon entries and the message
    ''' check in Get_PDF_From_DB also read it.
    ''' </summary>
    Public Property DokumentID() As String
        Get
            Return m_dokumentid
        End Get
        Set(ByVal Value As String)
            m_dokumentid = Value
        End Set
    End Property
    ''' <summary>
    ''' GUID key of the tmpdok row created by the last Save_PDF_To_DB call; Get_PDF_From_DB and
    ''' Delete_PDF_From_DB build their queries and the temp file name from it, so it stays empty
    ''' until a save has run.
    ''' </summary>
    Private tmpkey As String = ""

    ''' <summary>
    ''' Stores the file named by sDokumentName as the content of the doks row keyed by sDokumentID,
    ''' inserting the row when none exists. Returns True on success; on any failure it logs to
    ''' PerfMon, shows standard message 86 and returns False.
    ''' </summary>
    Public Function Save_To_DB(ByVal sDokumentID As String, ByVal sDokumentName As String) As Boolean
        Try
            Me.DokumentID = sDokumentID
            Me.Dokumentname = sDokumentName

            Dim Con As New Data.SqlClient.SqlConnection()
            Dim DA As New Data.SqlClient.SqlDataAdapter("select * from doks where dokumentid=@dokumentid", Con)
            DA.SelectCommand.Parameters.AddWithValue("@dokumentid", Me.DokumentID)
            ' The command builder derives the INSERT and UPDATE commands that DA.Update needs from
            ' the select query, so it must exist before Update runs.
            Dim objCB As New SqlClient.SqlCommandBuilder(DA)
            Dim ds As New DataSet
            Dim dr As DataRow
            ' The file is opened outside the inner Try, so a missing or locked file is handled by
            ' the outer Catch, which logs and shows the same message.
            Dim fs As New System.IO.FileStream(Me.Dokumentname, IO.FileMode.Open, IO.FileAccess.Read)
            ' VB array bounds are upper indexes, so a file of n bytes gets an n+1 element buffer
            ' whose last element stays zero; a 100-byte file is stored as 101 bytes, and the
            ' getters write UBound bytes back, which restores the original 100.
            Dim ReadBuf(fs.Length) As Byte

            Try
                'Laden der Datei
                Globals.PerfMon.insert_entry(Me.DokumentID & " ---- Dokument von Filesystem lesen")
                fs.Read(ReadBuf, 0, fs.Length)
                fs.Close()

                Con.ConnectionString = Globals.sConnectionString
                Con.Open()
                ' Fill yields an empty table when the id is new and rows otherwise; only row 0 is
                ' ever touched.
                DA.Fill(ds, "docs")

                If ds.Tables(0).Rows.Count = 0 Then
                    ' Column 0 takes the document id and column 1 the content, relying on the
                    ' column order that select * returns for doks.
                    dr = ds.Tables(0).NewRow()
                    dr(0) = Me.DokumentID
                    dr(1) = ReadBuf
                    ds.Tables(0).Rows.Add(dr)
                    DA.Update(ds, "docs")
                    Globals.PerfMon.insert_entry(Me.DokumentID & " ---- Neues Dokument gespeichert")
                Else
                    ' An existing row keeps its id; only the content is replaced, and Update sends
                    ' it through the builder's UPDATE command.
                    dr = ds.Tables(0).Rows(0)
                    dr(1) = ReadBuf
                    DA.Update(ds, "docs")
                    Globals.PerfMon.insert_entry(Me.DokumentID & " ---- Bestehendes Dokument ersetzt")
                End If
            Catch ex As Exception
                Globals.PerfMon.insert_entry(Me.DokumentID & " ---- Fehler bei der Dokumentspeicherung")
                Globals.MyMsg.show_standardmessage(86, MsgBoxStyle.Critical)
                ' The connection is closed here because Exit Function skips the cleanup after the
                ' Try.
                Con.Close()
                save_to_db = False
                Exit Function
            End Try

            fs = Nothing
            objCB = Nothing
            ds = Nothing
            DA = Nothing
            Con.Close()
            Con = Nothing
            Save_To_DB = True
        Catch ex As Exception
            Globals.PerfMon.insert_entry(Me.DokumentID & " ---- Fehler bei der Dokumentspeicherung")
            Globals.MyMsg.show_standardmessage(86, MsgBoxStyle.Critical)
            Save_To_DB = False
        End Try

    End Function
    ''' <summary>
    ''' Stores a layout file in the profillayout row of profilnr, choosing the blob column from the
    ''' last five characters of the name, case-insensitively: T.LYT goes to column 2, M.LYT to 3,
    ''' V.LYT to 4, anything else to 1. So "12m.lyt" lands in column 3 and "12.lyt" in column 1.
    ''' </summary>
    Public Function Save_Layout_DB(ByVal profilnr As Integer, ByVal sDokumentName As String) As Boolean
        Dim Con As New Data.SqlClient.SqlConnection()
        ' Str puts a leading space before a non-negative number, giving e.g. "profilnr= 12", which
        ' is only whitespace in the SQL text.
        Dim DA As New Data.SqlClient.SqlDataAdapter("select * from profillayout where profilnr=" & Str(profilnr), Con)
        Dim objCB As New SqlClient.SqlCommandBuilder(DA)
        Dim ds As New DataSet
        Dim dr As DataRow
        ' The file is read before the Try, so an I/O error reaches the caller as an exception
        ' instead of a False return.
        Dim fs As New System.IO.FileStream(sDokumentName, IO.FileMode.OpenOrCreate, IO.FileAccess.Read)
        Dim ReadBuf(fs.Length) As Byte

        fs.Read(ReadBuf, 0, fs.Length)
        fs.Close()

        Try
            Con.ConnectionString = Globals.sConnectionString
            Con.Open()
            DA.Fill(ds, "profil")

            ' A new row receives only the key and the one chosen column; the other layout columns
            ' are left unset.
            If ds.Tables(0).Rows.Count = 0 Then
                dr = ds.Tables(0).NewRow()
                dr(0) = profilnr

                Select Case UCase(Right(sDokumentName, 5))
                    Case "T.LYT"
                        dr(2) = ReadBuf
                    Case "M.LYT"
                        dr(3) = ReadBuf
                    Case "V.LYT"
                        dr(4) = ReadBuf
                    Case Else
                        dr(1) = ReadBuf
                End Select

                ds.Tables(0).Rows.Add(dr)
                DA.Update(ds, "profil")
            Else
                ' Updating an existing row replaces just the chosen column and keeps the other
                ' layouts of the profile.
                dr = ds.Tables(0).Rows(0)
                Select Case UCase(Right(sDokumentName, 5))
                    Case "T.LYT"
                        dr(2) = ReadBuf
                    Case "M.LYT"
                        dr(3) = ReadBuf
                    Case "V.LYT"
                        dr(4) = ReadBuf
                    Case Else
                        dr(1) = ReadBuf
                End Select


                DA.Update(ds, "profil")
            End If
        Catch ex As Exception
            ' Database errors are shown to the user with the exception text and reported as False.
            Con.Close()
            MsgBox(ex.Message, MsgBoxStyle.OkOnly)
            Return False
        End Try

        fs = Nothing
        objCB = Nothing
        ds = Nothing
        DA = Nothing
        Con.Close()
        Con = Nothing
        Return True
    End Function
    ''' <summary>
    ''' Same flow as Save_Layout_DB against suchprofillayout keyed by suchprofilnr, but the column
    ''' comes from the last six characters: TS.LYT to 2, MS.LYT to 3, VS.LYT to 4, else 1. A name
    ''' such as "7T.lyt" gives "7T.LYT" here and therefore goes to column 1.
    ''' </summary>
    Public Function Save_SuchLayout_DB(ByVal profilnr As Integer, ByVal sDokumentName As String) As Boolean
        Dim Con As New Data.SqlClient.SqlConnection()
        Dim DA As New Data.SqlClient.SqlDataAdapter("select * from suchprofillayout where suchprofilnr=" & Str(profilnr), Con)
        Dim objCB As New SqlClient.SqlCommandBuilder(DA)
        Dim ds As New DataSet
        Dim dr As DataRow
        Dim fs As New System.IO.FileStream(sDokumentName, IO.FileMode.OpenOrCreate, IO.FileAccess.Read)
        Dim ReadBuf(fs.Length) As Byte

        fs.Read(ReadBuf, 0, fs.Length)
        fs.Close()

        Try
            Con.ConnectionString = Globals.sConnectionString
            Con.Open()
            DA.Fill(ds, "profil")

            If ds.Tables(0).Rows.Count = 0 Then
                dr = ds.Tables(0).NewRow()
                dr(0) = profilnr

                Select Case UCase(Right(sDokumentName, 6))
                    Case "TS.LYT"
                        dr(2) = ReadBuf
                    Case "MS.LYT"
                        dr(3) = ReadBuf
                    Case "VS.LYT"
                        dr(4) = ReadBuf
                    Case Else
                        dr(1) = ReadBuf
                End Select

                ds.Tables(0).Rows.Add(dr)
                DA.Update(ds, "profil")
            Else
                dr = ds.Tables(0).Rows(0)
                Select Case UCase(Right(sDokumentName, 6))
                    Case "TS.LYT"
                        dr(2) = ReadBuf
                    Case "MS.LYT"
                        dr(3) = ReadBuf
                    Case "VS.LYT"
                        dr(4) = ReadBuf
                    Case Else
                        dr(1) = ReadBuf
                End Select


                DA.Update(ds, "profil")
            End If
        Catch ex As Exception
            Con.Close()
            MsgBox(ex.Message, MsgBoxStyle.OkOnly)
            Return False
        End Try

        fs = Nothing
        objCB = Nothing
        ds = Nothing
        DA = Nothing
        Con.Close()
        Con = Nothing
        Return True
    End Function
    ''' <summary>
    ''' Writes the content of the doks row for sDokumentID to the file sDokumentName, replacing any
    ''' existing file. Returns True on success and False on any error, including a missing row.
    ''' </summary>
    Public Function Get_From_DB(ByVal sDokumentID As String, ByVal sDokumentName As String, Optional ByRef DokType As String = "") As Boolean
        Me.DokumentID = sDokumentID
        Me.Dokumentname = sDokumentName
        Dim Con As New Data.SqlClient.SqlConnection()
        Dim DA As New Data.SqlClient.SqlDataAdapter("Select * From doks where DokumentID=@dokumentid", Con)
        DA.SelectCommand.Parameters.AddWithValue("@dokumentid", Me.DokumentID)
        Dim objCB As New SqlClient.SqlCommandBuilder(DA)
        Dim ds As New DataSet
        Dim dr As DataRow

        Try
            Con.ConnectionString = Globals.sConnectionString
            Con.Open()
            DA.Fill(ds, "docs")
            ' Fallback lookup with the first six characters of the id replaced by EDKIMP, so
            ' "ABCDEF123" is retried as "EDKIMP123". An id shorter than six characters gives Right
            ' a negative length, which throws and ends in the Catch.
            If ds.Tables(0).Rows.Count = 0 Then
                DA.SelectCommand.CommandText = "Select * from doks where dokumentid=@dokumentid"
                DA.SelectCommand.Parameters("@dokumentid").Value = "EDKIMP" & Right(Me.DokumentID, Len(Me.DokumentID) - 6)
                DA.Fill(ds, "Docs")
            End If
            ' Rows(0) throws when neither lookup found a row, and a DBNull content fails the
            ' Byte() conversion; the Catch turns both into False.
            dr = ds.Tables(0).Rows(0)
            Dim ReadBuf() As Byte = dr(1)
            Dim ByteCount As Int64
            Dim fs As IO.FileStream
            ' Writes UBound bytes, one fewer than the array holds, which drops the extra zero
            ' element added by the save methods.
            ByteCount = UBound(ReadBuf)
            fs = New IO.FileStream(sDokumentName, IO.FileMode.Create, IO.FileAccess.Write)
            fs.Write(ReadBuf, 0, CInt(ByteCount))
            fs.Close()
            fs = Nothing
        Catch ex As Exception
            Con.Close()
            ' Message 93 is suppressed when either DivFnkt check returns True for the id; the
            ' method returns False either way.
            If Globals.DivFnkt.isbck(Me.DokumentID) = False And Globals.DivFnkt.BDR_Dokument(Me.DokumentID) = False Then Globals.MyMsg.show_standardmessage(93, MsgBoxStyle.Critical)
            Return False
        End Try

        objCB = Nothing
        ds = Nothing
        DA = Nothing
        Con.Close()
        Con = Nothing
        Return True
    End Function
    ''' <summary>
    ''' Writes one layout blob of profile profilnr to the file sdokumentname, picking the column by
    ''' the same five-character suffix rule as Save_Layout_DB. The result is the string "True" or
    ''' "False", not a Boolean.
    ''' </summary>
    Public Function Get_layout_from_DB(ByVal profilnr As Integer, ByVal sdokumentname As String) As String
        ' For profile 12 this gives "12.lyt", LTrim removing the space Str adds.
        Me.Dokumentname = LTrim(Str(profilnr)) & ".lyt"

        Dim Con As New Data.SqlClient.SqlConnection()
        Dim DA As New Data.SqlClient.SqlDataAdapter("Select * From profillayout where profilnr=" & Str(profilnr), Con)
        Dim objCB As New SqlClient.SqlCommandBuilder(DA)
        Dim ds As New DataSet
        Dim dr As DataRow

        Try
            Con.ConnectionString = Globals.sConnectionString
            Con.Open()
            DA.Fill(ds, "docs")
            ' A missing profile row makes Rows(0) throw and an unset layout column fails the
            ' Byte() conversion; both end as "False".
            dr = ds.Tables(0).Rows(0)
            Dim ReadBuf() As Byte

            Select Case UCase(Right(sdokumentname, 5))
                Case "T.LYT"
                    ReadBuf = dr(2)
                Case "M.LYT"
                    ReadBuf = dr(3)
                Case "V.LYT"
                    ReadBuf = dr(4)
                Case Else
                    ReadBuf = dr(1)
            End Select

            Dim ByteCount As Int64
            Dim fs As IO.FileStream
            ByteCount = UBound(ReadBuf)
            fs = New IO.FileStream(sdokumentname, IO.FileMode.Create, IO.FileAccess.Write)
            fs.Write(ReadBuf, 0, CInt(ByteCount))
            fs.Close()
            fs = Nothing
        Catch ex As Exception
            Con.Close()
            Return CStr(False)
        End Try

        objCB = Nothing
        ds = Nothing
        DA = Nothing
        Con.Close()
        Con = Nothing
        Return CStr(True)
    End Function
    ''' <summary>
    ''' Search-profile counterpart of Get_layout_from_DB, reading suchprofillayout with the
    ''' six-character suffix rule of Save_SuchLayout_DB.
    ''' </summary>
    Public Function Get_suchlayout_from_DB(ByVal profilnr As Integer, ByVal sdokumentname As String) As String
        Me.Dokumentname = LTrim(Str(profilnr)) & ".lyt"

        Dim Con As New Data.SqlClient.SqlConnection()
        Dim DA As New Data.SqlClient.SqlDataAdapter("Select * From suchprofillayout where suchprofilnr=" & Str(profilnr), Con)
        Dim objCB As New SqlClient.SqlCommandBuilder(DA)
        Dim ds As New DataSet
        Dim dr As DataRow

        Try
            Con.ConnectionString = Globals.sConnectionString
            Con.Open()
            DA.Fill(ds, "docs")
            dr = ds.Tables(0).Rows(0)
            Dim ReadBuf() As Byte

            Select Case UCase(Right(sdokumentname, 6))
                Case "TS.LYT"
                    ReadBuf = dr(2)
                Case "MS.LYT"
                    ReadBuf = dr(3)
                Case "VS.LYT"
                    ReadBuf = dr(4)
                Case Else
                    ReadBuf = dr(1)
            End Select


            Dim ByteCount As Int64
            Dim fs As IO.FileStream
            ByteCount = UBound(ReadBuf)
            fs = New IO.FileStream(sdokumentname, IO.FileMode.Create, IO.FileAccess.Write)
            fs.Write(ReadBuf, 0, CInt(ByteCount))
            fs.Close()
            fs = Nothing
        Catch ex As Exception
            Con.Close()
            Return CStr(False)
        End Try

        objCB = Nothing
        ds = Nothing
        DA = Nothing
        Con.Close()
        Con = Nothing
        Return CStr(True)
    End Function
#Region " ARGES "
    ''' <summary>
    ''' Runs the stored procedure dbo.sp_check_dok for the current employee number and the given
    ''' fnkt value and returns its result set as a DataTable. Any error is rethrown, wrapped with
    ''' the procedure name and the original message.
    ''' </summary>
    Public Function check_doc(ByVal fnkt As Integer) As DataTable

        Dim cmd As New SqlClient.SqlCommand
        Dim dt_check_doc As New DataTable
        Dim adp_check_doc As New SqlClient.SqlDataAdapter(cmd)

        cmd.CommandText = "dbo.sp_check_dok"
        cmd.CommandType = CommandType.StoredProcedure
        ' Uses the shared connection; Fill opens it when closed and closes it again afterwards,
        ' leaving an already open connection open.
        cmd.Connection = Globals.conn.scoDBConnection

        Try
            ' Both parameters are nullable Int inputs with precision 10 and scale 0.
            cmd.Parameters.Add( _
                New SqlClient.SqlParameter( _
                    "@mitarbeiternr", _
                    SqlDbType.Int, _
                    4, _
                    ParameterDirection.Input, _
                    True, _
                    CType(10, Byte), _
                    CType(0, Byte), _
                    String.Empty, _
                    DataRowVersion.Proposed, _
                    Globals.MitarbeiterNr))
            cmd.Parameters.Add( _
                    New SqlClient.SqlParameter( _
                        "@fnkt", _
                        SqlDbType.Int, _
                        4, _
                        ParameterDirection.Input, _
                        True, _
                        CType(10, Byte), _
                        CType(0, Byte), _
                        String.Empty, _
                        DataRowVersion.Proposed, _
                        fnkt))
            adp_check_doc.Fill(dt_check_doc)
            Return dt_check_doc
        Catch exp As Exception
            Throw New Exception("Check_Doc::" & cmd.CommandText & "::Error occured." & exp.Message, exp)
        Finally
            adp_check_doc.Dispose()
            cmd.Dispose()
            dt_check_doc.Dispose()
        End Try
    End Function
#End Region
    ''' <summary>
    ''' Recreates the file sdokumentname from column 2 of the Office_2010_Params row with nreintrag
    ''' 1. The return type is untyped and carries True or False.
    ''' </summary>
    Public Function get_office_2010_XML_File(ByVal sdokumentname As String)
        Dim fs As IO.FileStream

        Dim Con As New Data.SqlClient.SqlConnection()
        Try
            ' A previous copy is removed first; a failed delete is ignored, and FileMode.Create
            ' below truncates whatever remains.
            If IO.File.Exists(sdokumentname) Then IO.File.Delete(sdokumentname)
        Catch

        End Try
        Dim DA As New Data.SqlClient.SqlDataAdapter("Select * From Office_2010_Params where nreintrag=1", Con)
        Dim objCB As New SqlClient.SqlCommandBuilder(DA)
        Dim ds As New DataSet
        Dim dr As DataRow

        Try
            Con.ConnectionString = Globals.sConnectionString
            Con.Open()
            DA.Fill(ds, "docs")
            dr = ds.Tables(0).Rows(0)
            Dim ReadBuf() As Byte

            ReadBuf = dr(2)

            Dim ByteCount As Int64
            ' Unlike the other getters this writes the full array length, so the stored blob is
            ' reproduced byte for byte.
            ByteCount = ReadBuf.Length
            fs = New IO.FileStream(sdokumentname, IO.FileMode.Create, IO.FileAccess.Write)
            fs.Write(ReadBuf, 0, CInt(ByteCount))
            fs.Close()
            fs = Nothing
        Catch ex As Exception
            Con.Close()
            Return False
        End Try

        objCB = Nothing
        ds = Nothing
        DA = Nothing
        Con.Close()
        Con = Nothing
        Return True
    End Function
    ''' <summary>
    ''' Stores a file as column 1 of the edex_dpinstanz_avqwerte row for instance dpinszanz,
    ''' inserting the row when absent, with the same read, fill and update flow as the layout
    ''' savers.
    ''' </summary>
    Public Function save_avq_werte_to_db(ByVal filename As String, ByVal dpinszanz As Integer)

        Dim Con As New Data.SqlClient.SqlConnection()
        Dim DA As New Data.SqlClient.SqlDataAdapter("select * from edex_dpinstanz_avqwerte where edex_dp_instanznr=" & Str(dpinszanz), Con)
        Dim objCB As New SqlClient.SqlCommandBuilder(DA)
        Dim ds As New DataSet
        Dim dr As DataRow
        Dim fs As New System.IO.FileStream(filename, IO.FileMode.OpenOrCreate, IO.FileAccess.Read)
        Dim ReadBuf(fs.Length) As Byte

        fs.Read(ReadBuf, 0, fs.Length)
        fs.Close()

        Try
            Con.ConnectionString = Globals.sConnectionString
            Con.Open()
            DA.Fill(ds, "profil")

            If ds.Tables(0).Rows.Count = 0 Then
                dr = ds.Tables(0).NewRow()
                dr(0) = dpinszanz

                dr(1) = ReadBuf


                ds.Tables(0).Rows.Add(dr)
                DA.Update(ds, "profil")
            Else
                dr = ds.Tables(0).Rows(0)


                dr(1) = ReadBuf
                DA.Update(ds, "profil")
            End If
        Catch ex As Exception
            Con.Close()
            MsgBox(ex.Message, MsgBoxStyle.OkOnly)
            Return False
        End Try

        fs = Nothing
        objCB = Nothing
        ds = Nothing
        DA = Nothing
        Con.Close()
        Con = Nothing
        Return True
    End Function
    ''' <summary>
    ''' Writes the AVQ blob of instance dpinstanz to filename; returns False when no row exists or
    ''' any step fails.
    ''' </summary>
    Public Function Get_avq_werte_from_db(ByVal filename As String, ByVal dpinstanz As Integer) As Boolean

        Dim Con As New Data.SqlClient.SqlConnection()
        Dim DA As New Data.SqlClient.SqlDataAdapter("select * from edex_dpinstanz_avqwerte where edex_dp_instanznr=" & Str(dpinstanz), Con)
        Dim objCB As New SqlClient.SqlCommandBuilder(DA)
        Dim ds As New DataSet
        Dim dr As DataRow

        Try
            Con.ConnectionString = Globals.sConnectionString
            Con.Open()
            DA.Fill(ds, "docs")

            ' Checking the count first returns False for a missing row without reaching Rows(0).
            If ds.Tables(0).Rows.Count < 1 Then
                Con.Close()
                Return False
            End If


            dr = ds.Tables(0).Rows(0)
            Dim ReadBuf() As Byte = dr(1)
            Dim ByteCount As Int64
            Dim fs As IO.FileStream
            ByteCount = UBound(ReadBuf)
            fs = New IO.FileStream(filename, IO.FileMode.Create, IO.FileAccess.Write)
            fs.Write(ReadBuf, 0, CInt(ByteCount))
            fs.Close()
            fs = Nothing
        Catch ex As Exception
            Con.Close()
            Return False
        End Try

        objCB = Nothing
        ds = Nothing
        DA = Nothing
        Con.Close()
        Con = Nothing
        Return True
    End Function
#Region "PDF-doc-Handling"
    ''' <summary>
    ''' Tests that a PDF survives a round trip through tmpdok: it is saved under a fresh key, read
    ''' back into the temp document folder, measured, and then the temp file and database row are
    ''' removed. Returns True only if the written copy has at least one byte.
    ''' </summary>
    Public Function Check_PDF(ByVal filename As String) As Boolean

        If Save_PDF_To_DB(filename) = False Then
            Return False
        End If
        If Get_PDF_From_DB() = False Then
            Return False
        End If

        Dim tempDocSize As Integer
        ' The folder value from the application data row is joined to the key without a separator,
        ' so it has to end with one.
        Dim tempusedsavepath = CStr(Globals.Applikationsdaten.Rows(Globals.AppldataRow)("pfad_temporaer_dokumente") + tmpkey + ".pdf")
        Dim fileinfo As System.IO.FileInfo = New IO.FileInfo(tempusedsavepath)
        ' An empty source gives a one-element buffer, UBound 0 and a 0-byte copy, so the check
        ' below returns False.
        tempDocSize = CInt(fileinfo.Length())
        Try
            ' If the file delete throws, Delete_PDF_From_DB is skipped because both share this
            ' Try; errors here never change the result.
            IO.File.Delete(tempusedsavepath)
            Delete_PDF_From_DB()
        Catch ex As Exception

        End Try

        If tempDocSize < 1 Then
            Return False
        End If

        Return True
    End Function
    ''' <summary>
    ''' Saves the file into tmpdok under a new GUID key kept in tmpkey. The key is fresh on each
    ''' call, so the insert branch is the usual path.
    ''' </summary>
    Public Function Save_PDF_To_DB(ByVal sDokumentName As String) As Boolean
        Try

            Me.Dokumentname = sDokumentName
            tmpkey = System.Guid.NewGuid.ToString

            Dim Con As New Data.SqlClient.SqlConnection()
            Dim DA As New Data.SqlClient.SqlDataAdapter("select top 1 * from tmpdok where tmpkey='" & tmpkey & "'", Con)
            Dim objCB As New SqlClient.SqlCommandBuilder(DA)
            Dim ds As New DataSet
            Dim dr As DataRow
            Dim fs As New System.IO.FileStream(Me.Dokumentname, IO.FileMode.Open, IO.FileAccess.Read)
            Dim ReadBuf(fs.Length) As Byte

            Try
                'Laden der Datei
                Globals.PerfMon.insert_entry(Me.DokumentID & " ---- Dokument von Filesystem lesen")
                fs.Read(ReadBuf, 0, fs.Length)
                fs.Close()

                Con.ConnectionString = Globals.sConnectionString
                Con.Open()
                DA.Fill(ds, "tmpdocs")

                If ds.Tables(0).Rows.Count = 0 Then
                    dr = ds.Tables(0).NewRow()
                    dr(0) = tmpkey
                    dr(1) = ReadBuf
                    ds.Tables(0).Rows.Add(dr)
                    DA.Update(ds, "tmpdocs")
                    Globals.PerfMon.insert_entry(Me.DokumentID & " ---- Neues Dokument gespeichert")
                Else
                    dr = ds.Tables(0).Rows(0)
                    dr(1) = ReadBuf
                    DA.Update(ds, "tmpdocs")
                    Globals.PerfMon.insert_entry(Me.DokumentID & " ---- Bestehendes Dokument ersetzt")
                End If
            Catch ex As Exception
                ' Failures here return False without a message, unlike Save_To_DB.
                Con.Close()
                save_pdf_to_db = False
                Exit Function
            End Try

            fs = Nothing
            objCB = Nothing
            ds = Nothing
            DA = Nothing
            Con.Close()
            Con = Nothing
            Save_PDF_To_DB = True
        Catch ex As Exception
            Save_PDF_To_DB = False
        End Try

    End Function
    ''' <summary>
    ''' Reads the tmpdok row of the current tmpkey and writes its content into the temp document
    ''' folder as the key plus ".pdf".
    ''' </summary>
    Public Function Get_PDF_From_DB() As Boolean
        Dim Con As New Data.SqlClient.SqlConnection()
        Dim DA As New Data.SqlClient.SqlDataAdapter("select top 1 * from tmpdok where tmpkey='" & tmpkey & "'", Con)
        Dim objCB As New SqlClient.SqlCommandBuilder(DA)
        Dim ds As New DataSet
        Dim dr As DataRow
        ' Same path expression as in Check_PDF, which measures and deletes this file, so the two
        ' must match.
        Dim tempusedsavepath = CStr(Globals.Applikationsdaten.Rows(Globals.AppldataRow)("pfad_temporaer_dokumente") + tmpkey + ".pdf")

        Try
            Con.ConnectionString = Globals.sConnectionString
            Con.Open()
            DA.Fill(ds, "tmpdocs")
            dr = ds.Tables(0).Rows(0)
            Dim ReadBuf() As Byte = dr(1)
            Dim ByteCount As Int64
            Dim fs As IO.FileStream
            ByteCount = UBound(ReadBuf)
            fs = New IO.FileStream(tempusedsavepath, IO.FileMode.OpenOrCreate, IO.FileAccess.Write)
            fs.Write(ReadBuf, 0, CInt(ByteCount))
            fs.Close()
            fs = Nothing
        Catch ex As Exception
            Con.Close()
            If Globals.DivFnkt.isbck(Me.DokumentID) = False And Globals.DivFnkt.BDR_Dokument(Me.DokumentID) = False Then Globals.MyMsg.show_standardmessage(93, MsgBoxStyle.Critical)
            Return False
        End Try

        objCB = Nothing
        ds = Nothing
        DA = Nothing
        Con.Close()
        Con = Nothing
        Return True
    End Function
    ''' <summary>
    ''' Removes the tmpdok row of the current tmpkey. The DELETE runs through the adapter's Fill,
    ''' which executes the statement and gets no rows back; errors are ignored and the result is
    ''' always True.
    ''' </summary>
    Public Function Delete_PDF_From_DB()
        Dim Con As New Data.SqlClient.SqlConnection()
        Dim DA As New Data.SqlClient.SqlDataAdapter("delete from tmpdok where tmpkey='" & tmpkey & "'", Con)
        Dim objCB As New SqlClient.SqlCommandBuilder(DA)
        Dim ds As New DataSet

        Try
            Con.ConnectionString = Globals.sConnectionString
            Con.Open()
            DA.Fill(ds, "tmpdocs")
        Catch ex As Exception

        End Try

        objCB = Nothing
        ds = Nothing
        DA = Nothing
        Con.Close()
        Con = Nothing
        Return True
    End Function

#End Region
End Class
