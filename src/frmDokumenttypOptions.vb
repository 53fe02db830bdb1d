' Options dialog for one document type. On load it reads several per-type flags through DivFnkt
' and shows them in paired buttons, radio buttons and a combo box, then loads a rich-text
' description from the dokumenttypbeschreibung table. Each flag is written back at once by its own
' button handler, while the description is saved only when ToolBar2 is clicked. Dokumenttypnr must
' be set before the form loads, because Load and both database methods depend on it; its setter
' also copies the number into key, which selects the description row. Get_From_DB and Save_To_DB
' move the editor content through one shared temporary RTF file.
Partial Public Class frmDokumenttypOptions

    Public Sub New()
        MyBase.New()

        ' Dieser Aufruf ist durch den Windows-Formular-Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie alle Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

    ''' <summary>
    ''' Backing field for the document type number; it stays 0 until the property is set.
    ''' </summary>
    Private m_dokumenttypnr As Integer

    Public Property Dokumenttypnr() As Integer
        Get
            Return m_dokumenttypnr
        End Get
        Set(ByVal Value As Integer)
            m_dokumenttypnr = Value
            ' Keeps the description row key in step with the type number, so one assignment is
            ' enough before showing the form.
            key = Value
        End Set
    End Property

    ''' <summary>
    ''' Row key matched against dokumenttypbeschreibungnr in both database methods; setting it on
    ''' its own selects a description other than the type number's.
    ''' </summary>
    Private m_key As Integer = 0

    Public Property key() As Integer
        Get
            Return m_key
        End Get

        Set(ByVal Value As Integer)
            m_key = Value
        End Set
    End Property

    Private Sub frmDokumenttypOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Leerdokumenterstellung umschalten
        If DivFnkt.leererstellung(3, Dokumenttypnr) = True Then ' Aktuellen Status abfragen
            Button2.Enabled = True
            Button1.Enabled = False
        Else
            Button2.Enabled = False
            Button1.Enabled = True
        End If

        ' Dokumentausgabe EDOKA-Partner
        If DivFnkt.EDOKA_Partner_Dokument(3, Dokumenttypnr) = True Then ' Aktuellen Status abfragen
            Button3.Enabled = True
            Button4.Enabled = False
        Else
            Button3.Enabled = False
            Button4.Enabled = True
        End If

        ' Dokumentkontrolle - Aufhebung durch Kontosaldierung 
        If DivFnkt.Edoka_doktyp_saldierung(Dokumenttypnr, RadioButton1.Checked, 0) = True Then ' Aktuellen Status abfragen Zusatzfeld 6 in Tabelle Dokumenttyp
            RadioButton1.Checked = True
            RadioButton2.Checked = False
        Else
            RadioButton1.Checked = False
            RadioButton2.Checked = True
        End If

        ' Dokumentausgabe Person oder BP
        cbboxBPPerson.SelectedIndex = DivFnkt.EDOKA_Partner_BP_Person_Dokument(2, 0, Dokumenttypnr)

        ' The result is ignored; when no description row exists the editor keeps its initial
        ' content.
        Me.Get_From_DB()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        DivFnkt.leererstellung(1, Dokumenttypnr)
        ' Flips the toggle locally instead of querying the status again.
        Button1.Enabled = False
        Button2.Enabled = True
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        DivFnkt.leererstellung(2, Dokumenttypnr)
        Button1.Enabled = True
        Button2.Enabled = False
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Any ToolBar1 button closes the form; the description is not saved here.
        Me.Close()
    End Sub

    Private Sub ToolBar2_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
        Me.Save_To_DB()
    End Sub

    ''' <summary>
    ''' Loads column 1 of the description row into the editor through the same temporary RTF file
    ''' that Save_To_DB uses. Any error returns False and leaves the editor unchanged; all but a
    ''' missing row are shown.
    ''' </summary>
    Public Function Get_From_DB()
        Dim mycon As New SqlClient.SqlConnection
        ' Str turns key into text with a leading space for non-negative values; the command
        ' builder derives its commands from this select.
        Dim da As New SqlClient.SqlDataAdapter("Select * From dokumenttypbeschreibung where dokumenttypbeschreibungnr=" + Str(key), mycon)
        Dim cb As New SqlClient.SqlCommandBuilder(da)
        Dim mytable As New DataSet
        Dim tmpfilename As String = Applikationsdaten.Rows(AppldataRow).Item("pfad_temporaer_dokumente") + "tmp.rtf"

        Try
            mycon.ConnectionString = sConnectionString
            mycon.Open()
            da.Fill(mytable, "docbeschreibung")
            ' With no matching row this throws IndexOutOfRangeException, which the first Catch
            ' turns into a silent False.
            Dim myrow As DataRow = mytable.Tables(0).Rows(0)
            ' Column 1 holds the RTF bytes; Save_To_DB writes the same column.
            Dim Mem() As Byte = myrow(1)
            Dim myUbound As Long = UBound(Mem, 1)
            Dim stream As New System.IO.FileStream(tmpfilename, System.IO.FileMode.Create, System.IO.FileAccess.Write)
            stream.Write(Mem, 0, myUbound)
            stream.Close()
            stream = Nothing
            RichTextBoxHS1.LoadFile(tmpfilename)
            ' The third ToolBar1 button is enabled only after a description has been loaded.
            Me.ToolBar1.Buttons(2).Enabled = True
        Catch ex As IndexOutOfRangeException
            Return False
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        Finally
            cb = Nothing
            mytable = Nothing
            da = Nothing
            ' Finally also runs on the Return paths, so the connection is closed after success and
            ' after both kinds of error.
            mycon.Close()
            mycon = Nothing
        End Try
        Return (True)
    End Function

    Function Save_To_DB()
        Dim mycon As New SqlClient.SqlConnection
        Dim da As New SqlClient.SqlDataAdapter("Select * From dokumenttypbeschreibung where dokumenttypbeschreibungnr=" + Str(key), mycon)
        Dim cb As New SqlClient.SqlCommandBuilder(da)
        Dim mytable As New DataSet
        Dim myrow As DataRow
        Dim tmpfilename As String = Applikationsdaten.Rows(AppldataRow).Item("pfad_temporaer_dokumente") + "tmp.rtf"

        ' The editor content goes through the temp file so that the same RTF bytes LoadFile reads
        ' back are stored.
        RichTextBoxHS1.SaveFile((tmpfilename))
        Dim stream As New System.IO.FileStream(tmpfilename, System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.Read)
        Dim data(stream.Length) As Byte         ' allocate an array with the size of the file...

        Try
            stream.Read(data, 0, stream.Length) ' and read the file as one chunk.
            stream.Close()
            mycon.ConnectionString = sConnectionString
            mycon.Open()
            da.Fill(mytable, "docs")
            ' No row yet for this key: a new one is inserted with key, content, current time and
            ' MitarbeiterNr, relying on the column order of dokumenttypbeschreibung.
            If mytable.Tables(0).Rows.Count = 0 Then
                myrow = mytable.Tables(0).NewRow
                myrow(0) = key
                myrow(1) = data
                myrow(2) = Now
                myrow(3) = MitarbeiterNr
                mytable.Tables(0).Rows.Add(myrow)
                da.Update(mytable, "docs")
            Else
                'Update
                myrow = mytable.Tables(0).Rows(0)
                ' For an existing row only the content column is replaced; the time and employee
                ' columns keep their first values.
                myrow(1) = data
                da.Update(mytable, "docs")
            End If
        Catch ex As Exception
            ' Shows the raw error text first, then standard message 86.
            MsgBox(ex.Message)
            MyMsg.show_standardmessage(86, MsgBoxStyle.Critical)
            Return (False)
        Finally
            stream = Nothing
            cb = Nothing
            mytable = Nothing
            da = Nothing
            mycon.Close()
            mycon = Nothing
        End Try
        Return (True)
    End Function

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        DivFnkt.EDOKA_Partner_Dokument(1, Dokumenttypnr)
        Button4.Enabled = False
        Button3.Enabled = True
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        DivFnkt.EDOKA_Partner_Dokument(2, Dokumenttypnr)
        Button4.Enabled = True
        Button3.Enabled = False
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        FontDialog1.ShowColor = True
        FontDialog1.ShowApply = True
        FontDialog1.ShowEffects = True

        ' Cancelling leaves the current selection formatting untouched.
        If FontDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Return ' Open the FontDialog

        ' Set the font and color of the insertion point to match the font and
        ' color specified in the dialog box
        RichTextBoxHS1.SelectionFont = FontDialog1.Font
        RichTextBoxHS1.SelectionColor = FontDialog1.Color
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' Highlights only the current selection.
        RichTextBoxHS1.SelectionBackColor = Color.Yellow
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        RichTextBoxHS1.BackColorSetWhole(Color.White) ' überschreiben
    End Sub

    Private Sub btnBPPerson_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBPPerson.Click
        ' Mode 1 stores the chosen combo index; Load reads it back with mode 2.
        DivFnkt.EDOKA_Partner_BP_Person_Dokument(1, cbboxBPPerson.SelectedIndex, Dokumenttypnr)
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Mode 1 stores whether RadioButton1 is checked; clicking the radio buttons alone writes
        ' nothing.
        DivFnkt.Edoka_doktyp_saldierung(Dokumenttypnr, RadioButton1.Checked, 1)
    End Sub

End Class
