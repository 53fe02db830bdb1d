' A form that reports every character with code 25 in a text file, giving line and position, and
' shows the file name. The constructor keeps the name, and the Load handler fills the text box
' through Get_FileInhalt. Xml_Validieren parses a file with schema validation and sends warnings
' and errors to the console through ValidationCallBack.
Imports System.Xml
Imports System.Xml.Schema
Public Class frmErrorAVQ_File
    Private m_Success As Boolean = True
    Private Resultat As String = ""
    Dim intFilename As String
    Public Sub New(ByVal filename As String)
        InitializeComponent()
        intFilename = filename
    End Sub

    Private Sub frmErrorAVQ_File_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = Get_FileInhalt(intFilename)
        Label4.Text = intFilename
    End Sub
    Private Function Get_FileInhalt(ByVal filename As String)
        Dim namedatei As String = ""

        ' ISO-8859-1 maps each byte to one character, so the positions counted below match byte
        ' places within the line.
        Dim Filecontent() As String = System.IO.File.ReadAllLines(filename, System.Text.Encoding.GetEncoding("ISO-8859-1"))
        Dim zahler As Integer = 0
        Dim zahler2 As Integer = 0
        For Each zeile As String In Filecontent
            zahler = zahler + 1
            zahler2 = 0
            For Each Zeichen As Char In zeile
                zahler2 = zahler2 + 1
                If Zeichen = Chr(25) Then
                    namedatei = namedatei + "Zeile " + Trim(Str(zahler)) + ", Pos. " + Trim(Str(zahler2)) + ": ungültiges Zeichen: " + Zeichen + vbTab + Filecontent(zahler - 1) + vbNewLine

                End If
            Next
        Next
        Get_FileInhalt = namedatei
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Because a ValidationEventHandler is attached, schema errors and warnings reach
    ''' ValidationCallBack instead of being thrown. XML that is not well formed still throws from
    ''' Read. Only schemas inline in the document are used, and no value is returned.
    ''' </summary>
    Private Function Xml_Validieren(ByVal infile As String) As String
        Dim r As XmlReader
        Dim Settings As XmlReaderSettings = New XmlReaderSettings
        'Set the validation flags.
        Settings.CheckCharacters = True
        Settings.ValidationType = ValidationType.Schema
        Settings.ValidationFlags = Settings.ValidationFlags Or XmlSchemaValidationFlags.ProcessInlineSchema
        Settings.ValidationFlags = Settings.ValidationFlags Or XmlSchemaValidationFlags.ReportValidationWarnings

        'Add the validation event handler.
        AddHandler Settings.ValidationEventHandler, AddressOf ValidationCallBack

        r = System.Xml.XmlReader.Create(infile, Settings)

        ' Parse the file.
        While (r.Read())
        End While
    End Function
    Private Shared Sub ValidationCallBack(ByVal sender As Object, ByVal args As ValidationEventArgs)
        If args.Severity = XmlSeverityType.Warning Then
            Console.WriteLine("   Warning: Matching schema not found.  No validation occurred." + args.Message)
        Else
            Console.WriteLine("   Validation error: " + args.Message)
        End If
    End Sub
   
End Class
