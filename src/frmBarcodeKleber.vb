''' <summary>
''' Modal dialog that works in one of two modes chosen at construction: document import, where the
''' user picks a PDF file shown in Label2, or barcode entry, where a number typed in TextBox1 is
''' reserved in the barcode label table. The Load handler shows the controls for the active mode,
''' Button1 fills Label2 through the file dialog, and btnOK validates the input and closes with
''' DialogResult.OK. After a successful barcode reservation the caller can read the number from
''' BarcodeID. Pressing Enter in the text box runs the same OK logic.
''' </summary>
Public Class frmBarcodeKleber
    ''' <summary>
    ''' Set only by the Boolean constructor; the parameterless constructor leaves it False, which
    ''' selects barcode mode.
    ''' </summary>
    Private ElDokImport As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal Dokumentimport As Boolean)
        InitializeComponent()
        ElDokImport = Dokumentimport
    End Sub

    Private m_barcodeid As String
    ''' <summary>
    ''' Filled only by the barcode path of btnOK after the update succeeds, as the decimal number
    ''' without leading spaces.
    ''' </summary>
    Public Property BarcodeID() As String
        Get
            Return m_barcodeid
        End Get
        Set(ByVal Value As String)
            m_barcodeid = Value
        End Set
    End Property

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If ElDokImport Then
            ' Or evaluates both sides, so File.Exists is also called on an empty path; either
            ' condition alone blocks the import.
            If Label2.Text = "" Or System.IO.File.Exists(Label2.Text) = False Then
                MyMsg.show_standardmessage(50201, MsgBoxStyle.Critical)
            Else
                Dim ClsDoc As New DocMgmt
                ' The extension is checked again here because Button1 only warns about a non-PDF
                ' file and still keeps its path.
                If LCase(System.IO.Path.GetExtension(Label2.Text)) <> ".pdf" Then
                    MsgBox("Bei der ausgewählten Datein handelt es sich nicht um eine PDF-Datei.", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                ' Only a file that passes both the extension test and Check_PDF closes the dialog
                ' with OK.
                If ClsDoc.Check_PDF(Label2.Text) = False Then
                    MyMsg.show_standardmessage(50203, MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        Else
            ' In barcode mode a non-empty Label2 closes with OK directly, skipping the lookup and
            ' leaving BarcodeID unchanged.
            If Label2.Text <> "" Then
                DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            Else


                Dim nBarcodeNr As Long
                Dim obj As edokadb.clsBarcodeetikette
                Try
                    ' Val reads only the leading numeric part, so " 123 " becomes 123 and "12ab"
                    ' becomes 12.
                    nBarcodeNr = Val(LTrim(RTrim(TextBox1.Text)))
                Catch ex As Exception
                    MyMsg.show_standardmessage(36, MsgBoxStyle.Critical)
                    TextBox1.Select()
                    TextBox1.Focus()
                    Exit Sub
                End Try
                ' lokales Objekt erzeugen
                obj = New edokadb.clsBarcodeetikette
                obj.cpMainConnectionProvider = conn
                Dim bConnOpen As Boolean = False
                Try
                    ' The raw text is assigned for the lookup, while the parsed number is used for
                    ' the comparison below.
                    obj.iBarcodenr = TextBox1.Text
                    obj.SelectOne()
                    If obj.iBarcodenr.Value = nBarcodeNr Then
                        ' A null or empty document id means the label is free, so it is marked
                        ' "res"; any other value means it is already used, and message 37 aborts
                        ' before any update.
                        If obj.sDokumentid.Value Is DBNull.Value Then
                            obj.sDokumentid = "res"
                        Else
                            If obj.sDokumentid.Value = "" Then
                                obj.sDokumentid = "res"
                            Else
                                MyMsg.show_standardmessage(37, MsgBoxStyle.Critical)
                                TextBox1.Select()
                                TextBox1.Focus()
                                Exit Sub
                            End If
                        End If
                    End If
                    ' bConnOpen records whether the connection was opened here, so the catch block
                    ' closes it only in that case, passing False instead of the True used after a
                    ' successful update.
                    conn.OpenConnection()
                    bConnOpen = True
                    obj.daMutiert_am = Now
                    obj.iMutierer = MitarbeiterNr
                    obj.Update()
                    ' Str puts a leading space before positive numbers, which LTrim removes: 123
                    ' becomes " 123", then "123".
                    BarcodeID = LTrim(Str(nBarcodeNr))
                    conn.CloseConnection(True)
                    bConnOpen = False
                    DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()

                Catch ex As Exception
                    If bConnOpen Then
                        conn.CloseConnection(False)
                    End If
                    ' Any failure in the lookup or update lands here, leaving BarcodeID unset and
                    ' the text selected for retyping.
                    MyMsg.show_standardmessage(38, MsgBoxStyle.Critical)
                    TextBox1.SelectAll()
                    TextBox1.Focus()
                    Exit Sub
                End Try
            End If
        End If
    End Sub

    Private Sub brnAbbruch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles brnAbbruch.Click
        Me.Close()
    End Sub

    Private Sub frmBarcodeKleber_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Focus()
        TextBox1.Select()
        ' Import mode hides the number entry and shows the file selection controls and the import
        ' panel; barcode mode does the reverse.
        If ElDokImport Then
            Label1.Visible = False
            TextBox1.Visible = False
            Label2.Visible = True
            Label3.Visible = True
            Label4.Visible = True
            Button1.Visible = True
            Me.Text = "Dokument-Import"
            pnlimport.Visible = True
        Else
            Label1.Visible = True
            TextBox1.Visible = True
            Label2.Visible = False
            Label3.Visible = False
            Label4.Visible = False
            Button1.Visible = False

            Me.Text = "Barcode-Dokument erstellen"
            pnlimport.Visible = False
        End If
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter runs the full OK validation, including the database update in barcode mode.
            btnOK_Click(sender, e)
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        OpenFileDialog1.Filter = "PDF-Dateien|*.pdf"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.ShowDialog()
        If OpenFileDialog1.FileName <> "" Then
            If LCase(System.IO.Path.GetExtension(OpenFileDialog1.FileName)) <> ".pdf" Then
                MsgBox("Bei der ausgewählten Datein handelt es sich nicht um eine PDF-Datei.", MsgBoxStyle.Exclamation)
            End If
            ' The path is stored in the shared Dokument_Importfilename as well as in Label2, even
            ' after the warning above.
            Dokument_Importfilename = OpenFileDialog1.FileName
            Label2.Text = Dokument_Importfilename
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Button2 behaves exactly like the cancel button.
        Call brnAbbruch_Click(sender, e)
    End Sub

End Class
