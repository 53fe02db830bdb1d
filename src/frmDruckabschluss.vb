' Closes out a serial letter run by letting the user confirm generated documents, finish the
' letter, or send it back for more generation. On load the letter record is read through
' serienbrief, and the recipient list is loaded. That list is stored as an XML blob in
' edex_sb_empfaenger, written to a temporary file and read into dsempfaenger. check_data then
' enables the options from the counters SelectOne loaded. On the button click, the chosen option
' may mark recipients printed and change the letter status. It then writes dsempfaenger back
' through the same temporary file into the blob, and datasaved reports whether that save
' succeeded.
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.IO

Public Class frmDruckabschluss
    Inherits System.Windows.Forms.Form

#Region " Vom Windows Form Designer generierter Code "

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer nötig.
        InitializeComponent()

    End Sub

    Public Sub New(ByVal serienbriefnr As Integer)
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer nötig.
        InitializeComponent()

        'Hinzugefügter Code
        Me.serienbriefnr = serienbriefnr


    End Sub

#End Region

    Dim serienbriefnr As Integer
    ''' <summary>
    ''' Holds the recipient list read from the blob; Dokumente_bestaetigen edits its first table in
    ''' memory, and nothing persists until save_empfaenger runs.
    ''' </summary>
    Dim dsempfaenger As New DataSet
    Dim progress As ucProgress = New ucProgress
    Private m_datasaved As Boolean
    Dim serienbrief As New edokadb.clsEdex_sb_serienbrief
    ''' <summary>
    ''' The caller can read this after the form closes: it becomes True only when save_empfaenger
    ''' returned True. It is set False for "keine aktion" and is not touched by Abbruch.
    ''' </summary>
    Public Property datasaved() As Boolean
        Get
            Return m_datasaved
        End Get
        Set(ByVal Value As Boolean)
            m_datasaved = Value
        End Set
    End Property

    Private Sub frmDruckabschluss_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Serienbrief Bezeichnung suchen and anzeigen.
        ' Werte für den Serienbrief selektieren
        With serienbrief
            .cpMainConnectionProvider = conn
            .iSerienbriefnr = serienbriefnr
            ' Loads the counters that check_data later reads from this same field.
            .SelectOne()

            Label2.Text = .sBezeichnung.Value
            .Dispose()

        End With


        Me.StatusBar1.Controls.Add(progress)


        Call SetProgress(0, "Empfänger prüfen", False)
        ' The options are narrowed down from the letter's counts when the recipient list loaded;
        ' otherwise only "keine Aktion" stays available.
        If Load_empfaenger() Then
            check_data()
        Else
            rbabschliessen.Enabled = False
            rbgeneriertedokumentebestätigen.Enabled = False
            rbweiteregenerieren.Enabled = False
        End If

        Call SetProgress(0, "", True)

        ' Defaults to "keine aktion", so pressing Button1 without a choice just closes the form
        ' and saves nothing.
        rbkeineaktion.Checked = True

    End Sub


    Private Function Load_empfaenger() As Boolean
        Try
            ' The path is plain concatenation, e.g. letter 42 gives folder + "42_empfaenger.xml",
            ' so the configured folder must end with a path separator.
            Dim f As Object = Applikationsdaten.Rows(0).Item("pfad_temporaer_dokumente") + serienbriefnr.ToString + "_empfaenger.xml"
            ' Clears earlier tables so ReadXml builds dsempfaenger only from this letter's XML.
            dsempfaenger.Tables.Clear()
            Dim conn As New SqlConnection()
            Dim DA As New SqlDataAdapter("select * from edex_sb_empfaenger where serienbriefnr=@serienbriefnr", conn)
            DA.SelectCommand.Parameters.AddWithValue("@serienbriefnr", serienbriefnr)
            Dim SQL_COMMANDBuilder As New SqlCommandBuilder(DA)
            Dim ds As New DataSet
            Dim fs As FileStream = Nothing
            Try
                conn.ConnectionString = sConnectionString
                conn.Open()
                DA.Fill(ds, "empf")
                Dim drow As DataRow
                ' With no stored row there is no list to load; message 701 is shown and the action
                ' options stay disabled.
                If ds.Tables(0).Rows.Count = 0 Then
                    MyMsg.show_standardmessage(701, MsgBoxStyle.Critical)
                    Return False
                Else
                    drow = ds.Tables(0).Rows(0)
                    ' The blob is taken by column position 2, so this depends on the column order
                    ' of edex_sb_empfaenger.
                    Dim ma() As Byte = CType(drow.Item(2), Byte())
                    Dim x As Long
                    x = UBound(ma)
                    fs = New FileStream(f, FileMode.Create, FileAccess.Write)
                    fs.Write(ma, 0, x)
                    fs.Close()
                    fs = Nothing
                    dsempfaenger.ReadXml(f)
                End If
            Catch ex As Exception

                MyMsg.show_standardmessage(701, MsgBoxStyle.Critical)
                Return False
            Finally
                ' Closes the stream when writing failed before the explicit Close.
                If fs IsNot Nothing Then fs.Close()
                conn.Close()
            End Try
            SQL_COMMANDBuilder = Nothing
            ds = Nothing
            DA = Nothing
            conn.Close()
            conn = Nothing
            Return True
        Catch ex As Exception
            MyMsg.show_standardmessage(701, MsgBoxStyle.Critical)
            Return False
        End Try



    End Function
    Private Function save_empfaenger() As Boolean
        Try
            Dim f As Object = Applikationsdaten.Rows(0).Item("pfad_temporaer_dokumente") + serienbriefnr.ToString + "_empfaenger.xml"
            ' The current dataset is written to the temp file first, so its bytes can be read back
            ' and stored as the blob.
            dsempfaenger.WriteXml(f)

            Dim conn As New SqlConnection()
            Dim DA As New SqlDataAdapter("select * from edex_sb_empfaenger where serienbriefnr=@serienbriefnr", conn)
            DA.SelectCommand.Parameters.AddWithValue("@serienbriefnr", serienbriefnr)
            Dim SQL_COMMANDBuilder As New SqlCommandBuilder(DA)
            Dim ds As New DataSet
            Dim fs As New FileStream(f, FileMode.Open, FileAccess.Read)
            Dim ma(fs.Length) As Byte
            Try

                fs.Read(ma, 0, fs.Length())
                fs.Close()
                conn.ConnectionString = sConnectionString
                conn.Open()
                ' Fetching the existing row decides between insert and update; SqlCommandBuilder
                ' supplies the commands DA.Update uses.
                DA.Fill(ds, "empf")

                If ds.Tables(0).Rows.Count = 0 Then
                    Dim drow As DataRow
                    ' No stored list yet, so a new row is added with the letter number in column 1
                    ' and the XML bytes in column 2.
                    drow = ds.Tables(0).NewRow
                    drow.Item(1) = serienbriefnr
                    drow.Item(2) = ma
                    ds.Tables(0).Rows.Add(drow)
                    DA.Update(ds, "empf")
                Else
                    Dim drow As DataRow
                    drow = ds.Tables(0).Rows(0)
                    drow.Item(2) = ma
                    DA.Update(ds, "empf")
                End If


            Catch ex As Exception

                ' Any failure in reading the file or writing to the database yields message 700
                ' and False, which becomes datasaved.
                MyMsg.show_standardmessage(700, MsgBoxStyle.Critical)
                Return False
            Finally
                fs.Close()
                conn.Close()
            End Try
            fs = Nothing
            SQL_COMMANDBuilder = Nothing
            ds = Nothing
            DA = Nothing
            conn.Close()
            conn = Nothing
            Return True
        Catch ex As Exception

            MyMsg.show_standardmessage(700, MsgBoxStyle.Critical)
            Return False
        End Try



    End Function

    ''' <summary>
    ''' Only "keine aktion" is always on. "weiteregenerieren" needs a nonzero iAusgeloest, and
    ''' confirming needs created or printed documents. Finishing needs zero faulty, triggered and
    ''' in-progress counts, e.g. iAusgeloest = 3 enables "weiteregenerieren" but blocks
    ''' "abschliessen".
    ''' </summary>
    Private Function check_data()
        rbabschliessen.Enabled = False
        rbgeneriertedokumentebestätigen.Enabled = False
        rbkeineaktion.Enabled = True
        rbweiteregenerieren.Enabled = False
        If serienbrief.iAusgeloest.Value <> 0 Then
            rbweiteregenerieren.Enabled = True
        End If
        If serienbrief.iErstellt.Value <> 0 Or serienbrief.iGedruckt.Value <> 0 Then
            rbgeneriertedokumentebestätigen.Enabled = True
        End If
        If (serienbrief.iFehlerhaft.Value = 0 And serienbrief.iAusgeloest.Value = 0 And serienbrief.iInBearbeitung.Value = 0) Then
            rbabschliessen.Enabled = True
        End If
    End Function

    Private Sub SetProgress(ByVal wert As Integer, ByVal txt As String, ByVal hidedialog As Boolean)
        If hidedialog = True Then
            progress.Hide()
        Else
            progress.Visible = True
            ' Keeps the bar value at most 100: an input of 100 becomes 99 and shows 100, while 0
            ' shows 1.
            If wert + 1 > 100 Then
                wert = 99
            End If
            progress.Bar1.Value = wert + 1
            progress.info.Text = txt
            progress.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Only one radio button is checked, so one branch runs. Every branch except "keine aktion"
    ''' ends with save_empfaenger, so its result becomes datasaved.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If rbkeineaktion.Checked = True Then
            datasaved = False
            Me.Close()
        End If
        If rbgeneriertedokumentebestätigen.Checked = True Then
            Call Dokumente_bestaetigen()
            datasaved = save_empfaenger()
            Me.Close()
        End If
        If rbabschliessen.Checked = True Then
            Call Dokumente_bestaetigen()
            ' A fresh local instance shadows the field and is selected again, so the status update
            ' is based on the current database record.
            Dim serienbrief As New edokadb.clsEdex_sb_serienbrief
            With serienbrief
                .cpMainConnectionProvider = conn
                .iSerienbriefnr = serienbriefnr
                .SelectOne()
                ' Finishing first confirms the documents, then sets status 1. "weiteregenerieren"
                ' below sets status -1 without confirming documents.
                .iStatus = 1
                conn.OpenConnection()
                .Update()
                conn.CloseConnection(True)
                .Dispose()

            End With
            datasaved = save_empfaenger()
            Me.Close()
        End If
        If rbweiteregenerieren.Checked = True Then
            Dim serienbrief As New edokadb.clsEdex_sb_serienbrief
            With serienbrief
                .cpMainConnectionProvider = conn
                .iSerienbriefnr = serienbriefnr
                .SelectOne()
                .iStatus = -1
                conn.OpenConnection()
                .Update()
                conn.CloseConnection(True)
                .Dispose()
            End With
            datasaved = save_empfaenger()
            Me.Close()
        End If

    End Sub
    Private Sub Dokumente_bestaetigen()
        ' DoEvents lets the wait cursor appear before the loop blocks the form.
        Cursor = Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()
        Dim temp As Integer
        Dim ipos As Integer
        For ipos = 0 To dsempfaenger.Tables(0).Rows.Count - 1
            Try
                ' The percent is 100 / count * ipos, e.g. 4 rows give 0, 25, 50 and 75.
                temp = (100 / dsempfaenger.Tables(0).Rows.Count * ipos)
            Catch ex As Exception
                temp = 0
            End Try
            SetProgress(temp, "Dokumente bestätigen", False)

            Try
                ' Recipients with STATUS 2 or 3 are marked printed and moved to STATUS 4. A row
                ' whose values cannot be compared or set is skipped by the empty Catch, and the
                ' loop goes on.
                If dsempfaenger.Tables(0).Rows(ipos).Item("STATUS") = 2 Or dsempfaenger.Tables(0).Rows(ipos).Item("STATUS") = 3 Then
                    dsempfaenger.Tables(0).Rows(ipos).Item("Dokument_Gedruckt") = 1
                    dsempfaenger.Tables(0).Rows(ipos).Item("STATUS") = 4
                End If
            Catch ex As Exception

            End Try
        Next
        SetProgress(100, "", True)
        Cursor = Cursors.Default
        System.Windows.Forms.Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Closes without saving and without setting datasaved.
    ''' </summary>
    Private Sub Abbruch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Abbruch.Click
        Me.Close()
    End Sub

End Class
