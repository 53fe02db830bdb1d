' Moves binary file content between local disk and SQL Server tables. Save_To_DB reads a file into
' a byte array and either inserts or replaces a row in the report table keyed by report number.
' The three Get functions select one row by key, take a byte column from it and write that column
' to a file. Each method opens its own connection from Globals.sConnectionString, fills a DataSet
' and signals failure by returning False, sometimes after a PerfMon entry or a message box.
' DokumentID and Dokumentname keep the last id and name passed to these methods.
Namespace edokadb
Public Class clsReporting_Dokumenttyp
    Inherits clsDBInteractionBase

    Private m_dokumentname As String
    Private m_dokumentid As String
    ''' <summary>
    ''' SQL-typed fields can carry a database NULL through IsNull, unlike the plain String fields
    ''' above.
    ''' </summary>
    Private m_bUsed As SqlTypes.SqlBoolean
    Private m_iType As SqlTypes.SqlInt32
    Private m_sDEFFELD As SqlTypes.SqlString
    Private m_sDEFDESC As SqlTypes.SqlString
    Private m_sDEFVALUE As SqlTypes.SqlString
    Private m_sOFBM As SqlTypes.SqlString
    Private m_sID As SqlTypes.SqlString
    Private m_sOFFeld As SqlTypes.SqlString
    Private m_sDEFBME As SqlTypes.SqlString
    Private m_sDEFBMB As SqlTypes.SqlString

    Public Property Dokumentname() As String
        Get
            Return Me.m_dokumentname
        End Get
        Set(ByVal Value As String)
            Me.m_dokumentname = Value
        End Set
    End Property

    Public Property DokumentID() As String
        Get
            Return Me.m_dokumentid
        End Get
        Set(ByVal Value As String)
            Me.m_dokumentid = Value
        End Set
    End Property

    Public Property sID() As SqlTypes.SqlString
        Get
            Return Me.m_sID
        End Get
        Set(ByVal Value As SqlTypes.SqlString)
            Me.m_sID = Value
        End Set
    End Property

    Public Property sOFBM() As SqlTypes.SqlString
        Get
            Return Me.m_sOFBM
        End Get
        Set(ByVal Value As SqlTypes.SqlString)
            Me.m_sOFBM = Value
        End Set
    End Property

    Public Property sOFFeld() As SqlTypes.SqlString
        Get
            Return Me.m_sOFFeld
        End Get
        Set(ByVal Value As SqlTypes.SqlString)
            Me.m_sOFFeld = Value
        End Set
    End Property

    Public Property sDEFBMB() As SqlTypes.SqlString
        Get
            Return Me.m_sDEFBMB
        End Get
        Set(ByVal Value As SqlTypes.SqlString)
            Me.m_sDEFBMB = Value
        End Set
    End Property

    Public Property sDEFBME() As SqlTypes.SqlString
        Get
            Return Me.m_sDEFBME
        End Get
        Set(ByVal Value As SqlTypes.SqlString)
            Me.m_sDEFBME = Value
        End Set
    End Property

    Public Property sDEFFELD() As SqlTypes.SqlString
        Get
            Return Me.m_sDEFFELD
        End Get
        Set(ByVal Value As SqlTypes.SqlString)
            Me.m_sDEFFELD = Value
        End Set
    End Property

    Public Property sDEFDESC() As SqlTypes.SqlString
        Get
            Return Me.m_sDEFDESC
        End Get
        Set(ByVal Value As SqlTypes.SqlString)
            Me.m_sDEFDESC = Value
        End Set
    End Property

    Public Property sDEFVALUE() As SqlTypes.SqlString
        Get
            Return Me.m_sDEFVALUE
        End Get
        Set(ByVal Value As SqlTypes.SqlString)
            Me.m_sDEFVALUE = Value
        End Set
    End Property

    Public Property iType() As SqlTypes.SqlInt32
        Get
            Return Me.m_iType
        End Get
        Set(ByVal Value As SqlTypes.SqlInt32)
            Me.m_iType = Value
        End Set
    End Property

    Public Property bUsed() As SqlTypes.SqlBoolean
        Get
            Return Me.m_bUsed
        End Get
        Set(ByVal Value As SqlTypes.SqlBoolean)
            Me.m_bUsed = Value
        End Set
    End Property

    ''' <summary>
    ''' Whether the key already has a row decides the path: zero rows adds a new row, otherwise the
    ''' first row's reportfile column is overwritten. In both cases the command builder generates
    ''' the INSERT or UPDATE from the select.
    ''' </summary>
    Public Function Save_To_DB(ByVal sDokumentID As String, ByVal sDokumentName As String, _
                                       ByVal DokumentSpaltenname As String, ByVal RowIndex As Integer) As Boolean
        Try
            DokumentID = sDokumentID
            Dokumentname = sDokumentName

            Dim cn As New SqlClient.SqlConnection
            ' With select * the positional writes below expect column 0 to be the report number
            ' and column 1 the file content.
            Dim da As New SqlClient.SqlDataAdapter("select * from report where reportNr= @reportNr", cn)
            da.SelectCommand.Parameters.AddWithValue("@reportNr", sDokumentID)
            Dim dp As New SqlClient.SqlCommandBuilder(da)
            Dim ds As New DataSet
            ' The file is opened before the inner Try, so a failure here reaches the outer Catch,
            ' where the connection has not been opened yet.
            Dim fs As New IO.FileStream(sDokumentName, IO.FileMode.OpenOrCreate, IO.FileAccess.Read)

            ' In VB the bound is the upper index, so the array is one byte longer than the file. A
            ' 100-byte file gives 101 elements, and the last one stays zero.
            Dim b(fs.Length) As Byte
            'Liesst den Dokumenteninhalt
            Try
                PerfMon.insert_entry(DokumentID + " ---- Dokument von Filesystem lesen")
                fs.Read(b, 0, fs.Length)
                fs.Close()

                cn.ConnectionString = (Globals.sConnectionString)
                cn.Open()
                da.Fill(ds, "docs")
                Dim myRow As DataRow
                If ds.Tables(0).Rows.Count = 0 Then
                    myRow = ds.Tables(0).NewRow
                    myRow(0) = Me.DokumentID
                    myRow(1) = b
                    ds.Tables(0).Rows.Add(myRow)
                    ' This call sends the generated INSERT for the row that was just added.
                    da.Update(ds, "docs")
                    PerfMon.insert_entry(DokumentID + " ---- Neues Dokument gespeichert")
                Else
                    ' Tables("docs") is the same table as Tables(0), filled under that name above.
                    myRow = ds.Tables.Item("docs").Rows(0)
                    myRow.Item("reportfile") = b
                    da.Update(ds, "docs")
                    PerfMon.insert_entry(DokumentID + " ---- Bestehendes Dokument ersetzt")
                End If
            Catch ex As Exception
                cn.Close()
                PerfMon.insert_entry(DokumentID + " ---- Fehler bei der Dokumentspeicherung")
                MyMsg.show_standardmessage(86, MsgBoxStyle.Critical)
                Return False
            End Try

            fs = Nothing
            dp = Nothing
            ds = Nothing
            da = Nothing

            cn.Close()
            cn = Nothing
            Return True
        Catch ex As Exception
            PerfMon.insert_entry(DokumentID + " ---- Fehler bei der Dokumentspeicherung")
            MyMsg.show_standardmessage(86, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Table and key column names are concatenated into the SQL text, and only the key value is a
    ''' parameter. The content is read from the column named by DokumentSpaltenname and written to
    ''' DokumentePfad joined with DokumentenName.
    ''' </summary>
    Public Function Get_DocumentFrom_DB(ByVal DokumentIDSpaltenname As String, ByVal DokumentID As String, _
                                        ByVal Tabellenname As String, ByVal DokumentSpaltenname As String, _
                                        ByVal DokumentePfad As String, ByVal DokumentenName As String) As Boolean

        Me.DokumentID = DokumentID
        Dokumentname = DokumentenName

        Dim cn As New SqlClient.SqlConnection
        Dim da As New SqlClient.SqlDataAdapter("Select * From " & Tabellenname & " where " _
        & DokumentIDSpaltenname & " = @DokumentID", cn)
        da.SelectCommand.Parameters.AddWithValue("@DokumentID", Me.DokumentID)

        Dim ds As New DataSet

        'Pfad überprüfen
        Try
            ' This ensures a trailing separator so the path and file name can be joined, e.g.
            ' "C:\Docs" becomes "C:\Docs\" plus the name.
            If Right(DokumentePfad, 1) <> IO.Path.DirectorySeparatorChar Then
                DokumentePfad = DokumentePfad & IO.Path.DirectorySeparatorChar
            End If
            ' Creating the folder here means the FileStream below can write into a path that did
            ' not exist before.
            If IO.Directory.Exists(DokumentePfad) = False Then
                IO.Directory.CreateDirectory(DokumentePfad)
            End If
        Catch ex As Exception
            MessageBox.Show("Vereichnis " & DokumentePfad & " kann nicht hergestellt werden!", "Verzeichnis", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try

        'Dokumenteninhalt lesen
        Dim fs As IO.FileStream
        Try
            cn.ConnectionString = (Globals.sConnectionString)
            cn.Open()
            da.Fill(ds, "Dokument")

            Dim myRow As DataRow
            ' If no row matches, Rows(0) throws. The Catch then shows the exception text and
            ' returns False.
            myRow = ds.Tables.Item(0).Rows(0)
            ' A NULL in this column fails the cast to Byte() and ends in the same Catch.
            Dim Dokument As Byte() = myRow.Item(DokumentSpaltenname)

            ' UBound is the last index, so one byte fewer than the array holds is written. A
            ' 100-byte file stored by Save_To_DB as 101 bytes comes back as 100 bytes. An empty
            ' array gives -1, which makes Write throw.
            Dim intLength As Integer = UBound(Dokument)
            ' FileMode.Create replaces any existing file of that name.
            fs = New IO.FileStream(DokumentePfad & DokumentenName, IO.FileMode.Create, IO.FileAccess.Write)

            'Write contents of ds.Tables.Item("Dokument")
            'to the disk file.
            fs.Write(Dokument, 0, intLength)
            fs.Close()
            fs = Nothing
        Catch ex As Exception
            ' fs is still Nothing when the failure happens before the stream was created.
            If fs IsNot Nothing Then fs.Close()
            cn.Close()
            MsgBox(ex.Message)
            Return False
        End Try

        ds = Nothing
        da = Nothing

        cn.Close()
        cn = Nothing

        Return True
    End Function

    ''' <summary>
    ''' Reads column 1 of the matching doks row by position and writes it to sDokumentName, which is
    ''' used as the full file path.
    ''' </summary>
    Public Function Get_From_DB(ByVal sDokumentID As String, ByVal sDokumentName As String) As Boolean
        DokumentID = sDokumentID
        Dokumentname = sDokumentName

        Dim cn As New SqlClient.SqlConnection
        Dim da As New SqlClient.SqlDataAdapter("Select * From doks where DokumentID=@DokumentID", cn)
        da.SelectCommand.Parameters.AddWithValue("@DokumentID", DokumentID)
        Dim dp As New SqlClient.SqlCommandBuilder(da)
        Dim ds As New DataSet
        Dim fs As IO.FileStream

        Dim intLength As Integer
        Try
            cn.ConnectionString = (Globals.sConnectionString)
            cn.Open()
            da.Fill(ds, "docs")

            Dim myRow As DataRow
            myRow = ds.Tables.Item(0).Rows(0)

            Dim Dokument As Byte() = myRow.Item(1)
            intLength = UBound(Dokument)
            fs = New IO.FileStream((sDokumentName), IO.FileMode.Create, IO.FileAccess.Write)
            'Write contents of ds.Tables.Item("docs")
            'to the disk file.
            fs.Write(Dokument, 0, intLength)
            fs.Close()
            fs = Nothing
        Catch ex As Exception
            If fs IsNot Nothing Then fs.Close()
            cn.Close()

            ' The standard error message is shown only when DivFnkt.isbck returns False for this
            ' id.
            If DivFnkt.isbck(DokumentID) = False Then
                MyMsg.show_standardmessage(93, MsgBoxStyle.Critical)
            End If
            Return False
        End Try

        dp = Nothing
        ds = Nothing
        da = Nothing

        cn.Close()
        cn = Nothing

        Return True
    End Function

    ''' <summary>
    ''' The function returns String, so the Boolean results come back as "True" or "False". Str puts
    ''' a leading space before positive numbers, which LTrim removes: profile 42 gives "42.lyt".
    ''' </summary>
    Public Function Get_layout_from_DB(ByVal profilnr As Integer, ByVal sdokumentname As String) As String
        Dokumentname = LTrim(Str(profilnr)) + ".lyt"

        Dim cn As New SqlClient.SqlConnection
        ' The profile number is concatenated into the SQL as text, e.g. "profilnr= 42". That works
        ' because it is an Integer.
        Dim da As New SqlClient.SqlDataAdapter("Select * From profillayout where profilnr=" & Str(profilnr), cn)
        Dim dp As New SqlClient.SqlCommandBuilder(da)
        Dim ds As New DataSet
        Dim fs As IO.FileStream

        Dim intLength As Integer
        Try
            cn.ConnectionString = (Globals.sConnectionString)
            cn.Open()
            da.Fill(ds, "docs")

            Dim myRow As DataRow
            myRow = ds.Tables.Item(0).Rows(0)

            Dim Dokument As Byte()
            ' A target name ending in "HOST.lyt" takes column 2 of the row, and any other name
            ' takes column 1.
            If Right(sdokumentname, 8) = "HOST.lyt" Then
                Dokument = myRow.Item(2)
            Else
                Dokument = myRow.Item(1)
            End If

            ' The same UBound count applies, so the file gets one byte fewer than the stored
            ' array.
            intLength = UBound(Dokument)
            fs = New IO.FileStream((sdokumentname), IO.FileMode.Create, IO.FileAccess.Write)
            'Write contents of ds.Tables.Item("docs") to the disk file.
            fs.Write(Dokument, 0, intLength)
            fs.Close()
            fs = Nothing
        Catch ex As Exception
            If fs IsNot Nothing Then fs.Close()
            cn.Close()
            ' Unlike the other readers, this one fails without logging or showing a message.
            Return False
        End Try

        dp = Nothing
        ds = Nothing
        da = Nothing

        cn.Close()
        cn = Nothing

        Return True
    End Function


End Class
End Namespace
