' Copies the bytes of one binary column between a single SQL Server table row and a local file, in
' either direction. Load_Data reads the row and writes the column to the file, and save_data reads
' the file and writes it back through the adapter. Both build the same SELECT from the text boxes:
' table and key field are quoted by QuoteName, and the key value goes in through @KeyValue. Both
' also require exactly one matching row and find the column by a case-insensitive caption match.
' The text boxes are filled by hand, by presets in cboDefaults, or from an XML file read by
' get_args.
Imports System.Data.SqlClient
Imports system.Text
Imports system.IO
Imports system.Xml

Public Class frmBinData

    ''' <summary>
    ''' Element 0 is the program path, so Form1_Load looks only at element 1 for a configuration
    ''' file.
    ''' </summary>
    Public args() As String = System.Environment.GetCommandLineArgs()

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Auslesen der Binären Daten und abspeichern als Datei
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Load_Data()
    End Sub

#Region "Datenbankabfrage aufbauen"
    ''' <summary>
    ''' Auslesen der Binären Daten und abspeichern als Datei
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Load_Data()
        Dim myds As DataSet = New DataSet
        Dim filename As String = txtFilename.Text
        Dim strsql As String = ""
        ' Identifiers cannot be parameters, so they are quoted here while the key value stays a
        ' parameter; table "dbo.Doks" and key field "Dokumentid" give "Select * from [dbo].[Doks]
        ' where [Dokumentid]=@KeyValue".
        strsql = "Select * from " & QuoteName(TxtTable.Text) 'txtTable.Text kann abgekürzt werden
        strsql = strsql & " where " & QuoteName(TxtKeyField.Text)
        strsql = strsql & "="
        strsql = strsql & "@KeyValue"
        Try
            myds.Tables.Clear()
            Dim myconn As SqlConnection = New SqlConnection
            Dim myadp As SqlDataAdapter = New SqlDataAdapter(strsql, myconn)
            Dim mycmd As SqlCommandBuilder = New SqlCommandBuilder(myadp)
            Dim myds2 As DataSet = New DataSet
            ' With cbstring checked the key is sent as text, otherwise CDec converts it, and
            ' non-numeric text such as "abc" throws before the connection opens and ends in the
            ' outer Catch message.
            If cbstring.Checked = True Then
                myadp.SelectCommand.Parameters.AddWithValue("@KeyValue", TxtKeyValue.Text)
            Else
                myadp.SelectCommand.Parameters.AddWithValue("@KeyValue", CDec(TxtKeyValue.Text))
            End If

            Try
                myconn.ConnectionString = txtConnstring.Text
                myconn.Open()

                myadp.Fill(myds2, "Daten")

                ' Only exactly one row goes on; zero or several rows only produce a message and no
                ' file is written.
                If myds2.Tables(0).Rows.Count = 0 Then
                    'Alarm
                    MsgBox("Empfänger konnten nicht geladen werden.")
                Else
                    If myds2.Tables(0).Rows.Count > 1 Then
                        'Alarm
                        MsgBox("Mehr als ein Datensatz ausgewählt.", MsgBoxStyle.Exclamation)
                        'Alarm
                    Else
                        Dim column_nr As Integer
                        Dim i As Integer
                        column_nr = -1
                        ' The loop does not stop at a match, so if two captions match the last one
                        ' wins; column_nr stays -1 when none matches.
                        For i = 0 To myds2.Tables(0).Columns.Count - 1
                            If UCase(myds2.Tables(0).Columns(i).Caption) = UCase(txtBindDatafeld.Text) Then
                                column_nr = i
                            End If
                        Next
                        If column_nr > -1 Then
                            Dim mydrow As DataRow = Nothing
                            mydrow = myds2.Tables(0).Rows(0)
                            ' The value is converted straight to a byte array, so a column holding
                            ' DBNull or a non-binary value throws and is reported by the inner
                            ' Catch.
                            Dim bytarr() As Byte = mydrow.Item(column_nr)
                            Dim bytlen As Long
                            ' The length is the upper bound plus one: a 10-byte value has UBound 9
                            ' and writes 10 bytes, and an empty array gives 0 and an empty file.
                            bytlen = UBound(bytarr) + 1
                            Dim myfile As FileStream
                            ' FileMode.Create replaces an existing file at that path, and the
                            ' Finally below closes the stream even when Write fails.
                            myfile = New FileStream(txtFilename.Text, FileMode.Create, FileAccess.Write)
                            Try
                                myfile.Write(bytarr, 0, bytlen)
                            Finally
                                myfile.Close()
                            End Try
                            myfile = Nothing
                            MsgBox("Auslesen der Daten erfolgreich beendet.")
                        Else
                            MsgBox("Bin-Datenfeld in der Tabelle nicht vorhanden", MsgBoxStyle.Exclamation)
                        End If
                    End If
                End If

            Catch ex As Exception
                MsgBox("Ein Fehler ist aufgetreten" & ex.Message)

            Finally
                ' Runs after success or any error from Open, Fill or the file write, so the
                ' connection is closed on every path that reached the inner Try.
                mycmd = Nothing
                myds2 = Nothing
                myadp = Nothing
                myconn.Close()
                myconn = Nothing
            End Try

        Catch ex As Exception
            MsgBox("Ein Fehler ist aufgetreten" & ex.Message)

        Finally
            myds = Nothing
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' Reads the chosen file with file number 1 and concatenates every field that Input returns
    ''' into the connection string box, replacing its earlier text.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        OpenFileDialog1.ShowDialog()
        Dim buf As String
        If OpenFileDialog1.FileName <> "" Then
            txtConnstring.Text = ""
            FileOpen(1, OpenFileDialog1.FileName, OpenMode.Input)
            Do While Not EOF(1)
                Input(1, buf)
                txtConnstring.Text = txtConnstring.Text & buf
            Loop
            FileClose(1)
        End If
    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The filename box changes only when the dialog returns OK with a name, so Cancel keeps
        ' the previous path.
        If OpenFileDialog1.ShowDialog() = DialogResult.OK AndAlso OpenFileDialog1.FileName <> "" Then
            txtFilename.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        save_data()
    End Sub


    ''' <summary>
    ''' Abspeichern als Datei in Datenbanktabelle
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub save_data()
        Dim myds As DataSet = New DataSet
        Dim filename As String = txtFilename.Text
        Dim strsql As String = ""
        strsql = "Select * from " & QuoteName(TxtTable.Text) 'txtTable.Text kann abgekürzt werden
        strsql = strsql & " where " & QuoteName(TxtKeyField.Text)
        strsql = strsql & "="
        strsql = strsql & "@KeyValue"

        Try
            myds.Tables.Clear()
            Dim myconn As SqlConnection = New SqlConnection
            Dim myadp As SqlDataAdapter = New SqlDataAdapter(strsql, myconn)
            Dim mycmd As SqlCommandBuilder = New SqlCommandBuilder(myadp)
            Dim myds2 As DataSet = New DataSet
            If cbstring.Checked = True Then
                myadp.SelectCommand.Parameters.AddWithValue("@KeyValue", TxtKeyValue.Text)
            Else
                myadp.SelectCommand.Parameters.AddWithValue("@KeyValue", CDec(TxtKeyValue.Text))
            End If
            Dim myfile As FileStream
            ' The file is read completely before the connection is opened, so a missing or locked
            ' file fails before any database work.
            myfile = New FileStream(filename, FileMode.Open, FileAccess.Read)
            Dim mybuf() As Byte = Nothing
            Try
                ' The buffer is sized to the file length, e.g. 2048 bytes gives New Byte(2047);
                ' CInt throws OverflowException for files beyond Integer.MaxValue bytes.
                mybuf = New Byte(CInt(myfile.Length) - 1) {}
                myfile.Read(mybuf, 0, myfile.Length)
            Finally
                myfile.Close()
            End Try
            myconn.ConnectionString = txtConnstring.Text
            Try
                myconn.Open()
                ' The table name "empf" must match the one passed to Update below, which writes
                ' the changed row back.
                myadp.Fill(myds2, "empf")

                If myds2.Tables(0).Rows.Count = 0 Then
                    MsgBox("Es wurde kein Daten für den Update selektiert.")
                Else
                    If myds2.Tables(0).Rows.Count > 1 Then
                        MsgBox("Es wurden mehr als 1 Datensatz für den Update selektiert.")
                    Else
                        Dim column_nr As Integer
                        Dim i As Integer
                        column_nr = -1
                        For i = 0 To myds2.Tables(0).Columns.Count - 1
                            If UCase(myds2.Tables(0).Columns(i).Caption) = UCase(txtBindDatafeld.Text) Then
                                column_nr = i
                            End If
                        Next

                        If column_nr > -1 Then
                            Dim mydrow As DataRow = Nothing

                            mydrow = myds2.Tables(0).Rows(0)
                            ' The whole file replaces the column value; only this one cell of the
                            ' single fetched row is changed.
                            mydrow.Item(column_nr) = mybuf
                            ' Update uses the UPDATE command generated by the SqlCommandBuilder
                            ' attached to myadp, which needs the SELECT to return a primary key or
                            ' unique column, otherwise it throws into the outer Catch.
                            myadp.Update(myds2, "empf")

                            MsgBox("Speichern der Daten erfolgreich beendet.")
                        Else
                            MsgBox("Bin-Datenfeld in der Tabelle nicht vorhanden", MsgBoxStyle.Exclamation)
                        End If
                    End If
                End If
            Finally
                ' There is no inner Catch here, so an error closes the connection first and then
                ' reaches the outer Catch.
                myconn.Close()
            End Try

            myfile = Nothing
            mycmd = Nothing
            myds2 = Nothing
            myadp = Nothing

            myconn = Nothing

        Catch ex As Exception
            MsgBox("Es ist ein Fehler aufgetreten." & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Each dot-separated part is trimmed, stripped of existing brackets and quoted again, so
    ''' "dbo.[Doks]" and "dbo.Doks" both become "[dbo].[Doks]".
    ''' </summary>
    Private Function QuoteName(ByVal name As String) As String
        Using quoter As New SqlCommandBuilder()
            Dim parts() As String = name.Split("."c)
            For i As Integer = 0 To parts.Length - 1
                parts(i) = quoter.QuoteIdentifier(quoter.UnquoteIdentifier(parts(i).Trim()))
            Next
            Return String.Join(".", parts)
        End Using
    End Function

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Me.Close()
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only a first argument is used, and it must be a path to an XML configuration file.
        If args.Length > 1 Then
            get_args(args(1))
        End If
    End Sub

#Region "Argumente holen"
    ''' <summary>
    ''' Each of the six elements under /Configuration must exist, because SelectSingleNode returns
    ''' Nothing for a missing one and InnerText then throws, leaving the boxes set before it filled.
    ''' </summary>
    Private Function get_args(ByVal filename As String)
        Dim xmlDoc As XmlDocument = New XmlDocument
        xmlDoc.Load(filename)
        txtConnstring.Text = xmlDoc.SelectSingleNode("/Configuration/ConnString").InnerText
        txtFilename.Text = xmlDoc.SelectSingleNode("/Configuration/Filename").InnerText
        TxtTable.Text = xmlDoc.SelectSingleNode("/Configuration/Table").InnerText
        TxtKeyField.Text = xmlDoc.SelectSingleNode("/Configuration/KeyField").InnerText
        TxtKeyValue.Text = xmlDoc.SelectSingleNode("/Configuration/KeyValue").InnerText
        txtBindDatafeld.Text = xmlDoc.SelectSingleNode("/Configuration/BinFeld").InnerText
        xmlDoc = Nothing
    End Function
#End Region


    ''' <summary>
    ''' The same OpenFileDialog serves as the data file picker, so a configuration file is chosen
    ''' here and loaded by get_args.
    ''' </summary>
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        If OpenFileDialog1.ShowDialog() = DialogResult.OK AndAlso OpenFileDialog1.FileName <> "" Then
            get_args(OpenFileDialog1.FileName)
        End If
    End Sub

    Private Sub cboDefaults_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDefaults.SelectedIndexChanged
        ' Presets set table, key field, key value and binary column but keep connection string and
        ' filename; an empty key value must be typed in, and unknown text changes nothing.
        Select Case cboDefaults.Text
            Case "Doks"
                TxtTable.Text = "Doks"
                TxtKeyField.Text = "Dokumentid"
                TxtKeyValue.Text = ""
                txtBindDatafeld.Text = "Dokument"
            Case "Office_2010_Params"
                TxtTable.Text = "Office_2010_Params"
                TxtKeyField.Text = "NrEintrag"
                TxtKeyValue.Text = "1"
                txtBindDatafeld.Text = "BinFile"
            Case "Office_Vorlage_Datei"
                TxtTable.Text = "Office_Vorlage_Datei"
                TxtKeyField.Text = "Office_Vorlage_Dateinr"
                TxtKeyValue.Text = ""
                txtBindDatafeld.Text = "Vorlage"
        End Select
    End Sub
End Class
