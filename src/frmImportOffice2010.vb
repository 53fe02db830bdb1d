''' <summary>
''' Imports a file from disk into the Office2010_Vorlage_datei table under the record number passed
''' to the constructor, and can write that stored file back to disk. On load the form reads the
''' active Anwendung rows into ds and binds them to the combo box, whose text builds the open-file
''' filter and whose selected value is saved with the file. Import reads the whole file into a byte
''' array, then inserts a new row or updates the existing one through a command builder. The export
''' and lookup functions query the same table by number, each opening its own connection.
''' </summary>
Public Class frmImportOffice2010

    Private DokTypes As New DataTable
    ''' <summary>
    ''' Holds the Anwendung table filled by Get_Doktypes; if that query fails it has no tables,
    ''' which Load and the file button both depend on.
    ''' </summary>
    Private ds As New DataSet
    ''' <summary>
    ''' Key of the row that import writes and export reads.
    ''' </summary>
    Private Office_Vorlage_Dateinr As Integer

    Public Sub New(ByVal Office_Vorlage_Dateinr As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Office_Vorlage_Dateinr = Office_Vorlage_Dateinr
    End Sub

    Private Sub btnOpenfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenfile.Click
        OpenFileDialog1.FileName = ""
        Try
            If Not cboxAnwendung.Text = "" Then
                ' The first part of the filter is the combo text and the pattern is its last four
                ' characters, so a text ending in ".dotx" yields "*.dotx" followed by the
                ' all-files entry.
                OpenFileDialog1.Filter = cboxAnwendung.Text & "|*." & Strings.Right(cboxAnwendung.Text, 4) & "|Alle Dateien (*.*)|*.*"
                If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK And OpenFileDialog1.FileName <> "" Then
                    txtFilename.Text = OpenFileDialog1.FileName
                End If
            Else
                Dim dokfilter As String = "Alle Dateien(*.*)|*.*"
                ' Each row is put in front of the filter built so far, so the last row appears
                ' first and "all files" stays last; with no table, Tables(0) throws and the Catch
                ' offers only the all-files filter.
                For Each dr As DataRow In ds.Tables(0).Rows
                    dokfilter = dr.Item("Bezeichnung") + "|*." + Strings.Right(dr.Item("Bezeichnung"), 4) + "|" + dokfilter
                Next
                OpenFileDialog1.Filter = dokfilter
                If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK And OpenFileDialog1.FileName <> "" Then
                    txtFilename.Text = OpenFileDialog1.FileName
                End If
            End If
        Catch ex As Exception
            OpenFileDialog1.Filter = "Alle Dateien (*.*)|*.*"
            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtFilename.Text = OpenFileDialog1.FileName
            End If
        End Try
    End Sub

    Private Sub frmImportOffice2010_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Get_Doktypes()
        ' Without a table the combo box is left unbound, and its SelectedValue later stored by
        ' import is then Nothing.
        If ds.Tables.Count = 0 Then Exit Sub
        cboxAnwendung.DataSource = ds.Tables(0)
        cboxAnwendung.DisplayMember = "Bezeichnung"
        cboxAnwendung.ValueMember = "Anwendungnr"

    End Sub

    Private Sub Get_Doktypes()

        Dim cnt As New SqlClient.SqlConnection
        ' Only active applications whose number is above 3 are offered.
        Dim da As New SqlClient.SqlDataAdapter("Select * From Anwendung where anwendungnr > 3 and aktiv=1", cnt)
        Dim cbl As New SqlClient.SqlCommandBuilder(da)

        Try
            cnt.ConnectionString = Globals.sConnectionString
            cnt.Open()
            da.Fill(ds, "Anwendung")

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try

        cbl = Nothing
        da = Nothing
        cnt.Close()
        cnt = Nothing

    End Sub

    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        ' The form closes only on success; on failure it stays open so the user can pick another
        ' file.
        If Save_Vorlage_To_Db(txtFilename.Text) = True Then
            MsgBox("Import erfolgreich druchgeführt.", MsgBoxStyle.Information)
            Me.Close()
        Else

        End If
    End Sub

    Private Function Save_Vorlage_To_Db(ByVal dokumentname As String) As Boolean

        Try

            Dim dokuname As String

            Dim cnt As New SqlClient.SqlConnection
            Dim da As New SqlClient.SqlDataAdapter("select * from Office2010_Vorlage_datei where office_vorlage_dateinr = @nr", cnt)
            da.SelectCommand.Parameters.AddWithValue("@nr", Office_Vorlage_Dateinr)
            Dim cbl As New SqlClient.SqlCommandBuilder(da)
            Dim ds As New DataSet
            Dim fs As New System.IO.FileStream(dokumentname, IO.FileMode.OpenOrCreate, IO.FileAccess.Read)
            ' The array's upper bound is fs.Length, so it has one extra trailing byte; export
            ' writes UBound(b) bytes, so a 100-byte file is stored as 101 bytes and written back
            ' as 100.
            Dim b(fs.Length) As Byte
            Dim fi As New IO.FileInfo(dokumentname)

            dokuname = fi.Name
            Try
                fs.Read(b, 0, fs.Length)
                ' An empty file is rejected before any database access.
                If fs.Length = 0 Then
                    MsgBox("Fehler bei der Datei Nr: " & Office_Vorlage_Dateinr.ToString & ", " & dokumentname)
                    fs.Close()
                    Return False
                End If
                fs.Close()

                cnt.ConnectionString = Globals.sConnectionString
                cnt.Open()
                da.Fill(ds, "docs")

                ' With no row for this number a new row is inserted, otherwise the existing row is
                ' overwritten. Columns are set by position, so the table's column order must
                ' match; an update leaves columns 4 and 7 as they were.
                If ds.Tables(0).Rows.Count = 0 Then

                    Dim dr As DataRow = ds.Tables(0).NewRow
                    dr(1) = Office_Vorlage_Dateinr
                    dr(2) = b
                    dr(3) = cboxAnwendung.SelectedValue
                    dr(4) = Now
                    dr(5) = Now
                    dr(6) = Globals.MitarbeiterNr
                    dr(7) = Globals.MandantNr
                    dr(10) = System.IO.Path.GetFileName(dokumentname)
                    ds.Tables(0).Rows.Add(dr)
                    ' The command builder derives the INSERT or UPDATE from the select statement,
                    ' which requires it to return a key column.
                    da.Update(ds, "docs")
                Else
                    Dim row As DataRow = ds.Tables(0).Rows(0)
                    row(2) = b
                    row(3) = cboxAnwendung.SelectedValue
                    row(5) = Now
                    row(6) = Globals.MitarbeiterNr
                    da.Update(ds, "docs")
                End If

            Catch ex As Exception
                ' Errors after the file is opened show standard message 86 and the exception text;
                ' failures before that, such as a missing path, reach the outer Catch and show
                ' only message 86.
                Globals.MyMsg.show_standardmessage(86, MsgBoxStyle.Critical)
                MsgBox(ex.Message)
                cnt.Close()
                Return False
            End Try
            fs = Nothing
            cbl = Nothing
            ds = Nothing
            da = Nothing
            cnt.Close()
            cnt = Nothing

            Return True
        Catch ex As Exception
            Globals.MyMsg.show_standardmessage(86, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Has no declared return type and returns Nothing; if the dialog is cancelled nothing is
    ''' queried.
    ''' </summary>
    Public Function Get_From_DB_Office_2010()

        SaveFileDialog1.FileName = ""

        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim cnt As New SqlClient.SqlConnection
            Dim da As New SqlClient.SqlDataAdapter("Select * From Office2010_Vorlage_datei where office_vorlage_Dateinr=@nr", cnt)
            da.SelectCommand.Parameters.AddWithValue("@nr", Office_Vorlage_Dateinr)

            Dim cbl As New SqlClient.SqlCommandBuilder(da)
            Dim ds As New DataSet
            Try
                cnt.ConnectionString = Globals.sConnectionString
                cnt.Open()
                da.Fill(ds, "docs")
                ' With no stored row Rows(0) throws and the exception text is shown instead of a
                ' file being written.
                Dim dr As DataRow = ds.Tables(0).Rows(0)
                Dim b() As Byte
                b = CType(dr(2), Byte())
                Dim l As Long = UBound(b)
                Dim fs As New IO.FileStream(SaveFileDialog1.FileName, IO.FileMode.Create, IO.FileAccess.Write)
                fs.Write(b, 0, l)
                fs.Close()
                fs = Nothing
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            cnt.Close()


        End If

    End Function

    ''' <summary>
    ''' Returns column 3, the application number saved at import, or 0 when no row exists or the
    ''' outer Try fails; after a caught query error it falls through and returns Nothing.
    ''' </summary>
    Public Function Get_Applikationnr(ByVal Dateinr As Integer)
        Try
            Dim cnt As New SqlClient.SqlConnection
            Dim da As New SqlClient.SqlDataAdapter("Select * From Office2010_Vorlage_datei where Office_Vorlage_Dateinr=@nr", cnt)
            da.SelectCommand.Parameters.AddWithValue("@nr", Dateinr)
            Dim cbl As New SqlClient.SqlCommandBuilder(da)
            Dim ds As New DataSet
            Try
                cnt.ConnectionString = Globals.sConnectionString
                cnt.Open()
                da.Fill(ds, "docs")
                cnt.Close()
                If ds.Tables.Item(0).Rows.Count > 0 Then
                    Dim applvorl As Object = ds.Tables.Item(0).Rows(0).Item(3)
                    Return applvorl
                Else
                    Return 0
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            cbl = Nothing
            ds = Nothing
            da = Nothing
            cnt.Close()
            cnt = Nothing
            cbl = Nothing
            ds = Nothing
            da = Nothing
            cnt.Close()
            cnt = Nothing
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Private Sub btnAbbruch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbbruch.Click
        ' Abort lets the caller tell a cancel apart from a successful import, which closes without
        ' setting DialogResult.
        Me.DialogResult = Windows.Forms.DialogResult.Abort
        Me.Close()
    End Sub
End Class
