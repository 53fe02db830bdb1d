' Shows or silently prepares a stored PDF print job and reports back when the user confirms
' printing. On load, Get_Druckjob reads the job row for m_druckjobnr, writes its byte column to a
' temporary PDF file and puts that file's path in addressBar. When m_showdoc is set, the form is
' enlarged and the browser control opens that path. PrintPDF prints the same path and then enables
' Button1. Closing with Yes raises PrintDOne.
Imports EDOKAlib.BusinessFacade
Imports System.IO

Public Class frmSBPDFPrinter

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ' Member variables
    Public Event PrintDOne()
    ''' <summary>
    ''' Set only by the two-argument constructor, otherwise 0. It both selects the job row and names
    ''' the temporary file.
    ''' </summary>
    Dim m_druckjobnr As Integer
    ''' <summary>
    ''' Waits by polling the clock while pumping messages, so the form keeps repainting. A value of
    ''' zero or less ends after one pass.
    ''' </summary>
    Private Sub delay(ByVal seconds As Integer)
        Cursor = Cursors.WaitCursor
        Dim dtstart As DateTime = DateTime.Now
        Dim dtstop As DateTime
        Dim tsDuration As TimeSpan
        Do
            Application.DoEvents()
            dtstop = DateTime.Now
            tsDuration = dtstop.Subtract(dtstart)
        Loop Until tsDuration.TotalSeconds >= seconds
        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Depends on addressBar.Text already holding the file written by Get_Druckjob. Button1 is
    ''' enabled only after the print call returns.
    ''' </summary>
    Public Sub PrintPDF()
        delay(2)
        Dim pdf As New clsPDF_print_show
        pdf.PrintPDF(addressBar.Text, clsPDF_print_show.Enum_Art.Drucken)
        Button1.Enabled = True
        Application.DoEvents()
    End Sub
    Private m_showdoc As Boolean = True
    Public Sub New(ByVal druckjobnr As Integer, ByVal ShowDoc As Boolean)

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        m_showdoc = ShowDoc
        m_druckjobnr = druckjobnr
    End Sub

    ''' <summary>
    ''' The return value of Get_Druckjob is not checked here.
    ''' </summary>
    Private Sub frmPDFPrinter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Get_Druckjob()
        If m_showdoc Then
            ' For example, a width of 400 becomes 1000.
            Me.Width *= 2.5
            Me.Height *= 3.5
            Panel1.Visible = False ' Panel klappt sich auf, wenn die Dokumente abgearbeitet sind
            webOCWrapper.Navigate(addressBar.Text)
        Else
            ' Arbeitet geheim


        End If
    End Sub

    Private Sub inetOptionsMI_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        webOCWrapper.InternetOptions()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Yes
        Me.Close()
    End Sub
    Public Function Get_Druckjob()
        Try
            Dim temp As Object
            ' For job 42 this gives the configured folder followed by "42_empfaenger.pdf". No
            ' separator is added, so the configured path must end with one.
            temp = Applikationsdaten.Rows(0).Item("pfad_temporaer_dokumente") + m_druckjobnr.ToString + "_empfaenger.pdf"

            Dim con As New SqlClient.SqlConnection
            Dim da As New SqlClient.SqlDataAdapter("select * from edex_sb_druckjob where druckjobnr=" & m_druckjobnr.ToString, con)
            Dim cb As New SqlClient.SqlCommandBuilder(da)
            Dim ds As New DataSet
            Try
                con.ConnectionString = sConnectionString
                con.Open()

                da.Fill(ds, "empf")
                If ds.Tables(0).Rows.Count = 0 Then
                    MyMsg.show_standardmessage(716, MsgBoxStyle.Critical)
                    Return False
                End If

                Dim row As DataRow
                row = ds.Tables(0).Rows(0)
                Dim b() As Byte, t As Long
                ' Column 6 is taken by position, so this depends on the table's column order.
                b = CType(row.Item(6), Byte())

                ' UBound is the last index, not the length. For 1000 bytes, t is 999 and t + 1
                ' writes all 1000.
                t = UBound(b)
                Dim f2 As IO.FileStream
                ' Create overwrites any earlier file for the same job number.
                f2 = New FileStream(temp, FileMode.Create, FileAccess.Write)
                f2.Write(b, 0, t + 1)
                f2.Close()
                f2 = Nothing
                addressBar.Text = temp
            Catch ex As Exception
                MyMsg.show_standardmessage(716, MsgBoxStyle.Critical)
                Return False
            Finally
                con.Close()
            End Try
            cb = Nothing
            ds = Nothing
            da = Nothing
            con.Close()
            con = Nothing
            Return True
        Catch ex As Exception
            MyMsg.show_standardmessage(716, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    Private Sub frmSBPDFPrinter_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' The form is hidden before subscribers run. Only a Yes result, which Button1 sets, raises
        ' the event.
        Me.Hide()
        If Me.DialogResult = System.Windows.Forms.DialogResult.Yes Then
            RaiseEvent PrintDOne()
        End If

    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.No
        Me.Close()
    End Sub
End Class
