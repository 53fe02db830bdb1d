''' <summary>
''' Lets the user pick one worksheet from an Excel workbook. The caller sets ExcelFile before
''' showing the form. Loading starts Excel through interop and fills lstSheets with every sheet
''' name. OK or a double-click stores the chosen name in ExcelSheet and closes the form with
''' DialogResult.OK.
''' </summary>
Public Class frmExcelSheets

    Private m_excelsheet As String
    Private m_excelfile As String
    Public Property ExcelSheet() As String
        Get
            Return m_excelsheet
        End Get
        Set(ByVal value As String)
            m_excelsheet = value
        End Set
    End Property
    Public Property ExcelFile() As String
        Get
            Return m_excelfile
        End Get
        Set(ByVal value As String)
            m_excelfile = value
        End Set
    End Property

    ''' <summary>
    ''' Opening and listing sit in Try, so the workbook is closed without saving and Excel is told
    ''' to quit even when opening or reading fails.
    ''' </summary>
    Private Sub frmExcelSheets_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim ExcApp As New Microsoft.Office.Interop.Excel.ApplicationClass
        Try
            ExcApp.Workbooks.Open(Me.ExcelFile)
            For Each xlSheet As Microsoft.Office.Interop.Excel.Worksheet In ExcApp.ActiveWorkbook.Sheets
                Me.lstSheets.Items.Add(xlSheet.Name)
            Next
        Finally
            If ExcApp.ActiveWorkbook IsNot Nothing Then ExcApp.ActiveWorkbook.Close(False)
            ExcApp.Quit()
            ExcApp = Nothing
        End Try
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        ' A sheet named Tabelle1 becomes "[Tabelle1$]". With no selection the dialog stays open.
        If Me.lstSheets.SelectedItem Is Nothing Then Exit Sub
        Me.ExcelSheet = "[" & Me.lstSheets.SelectedItem & "$]"
        DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub BtnAbbruch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAbbruch.Click
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Despite its name, this handles DoubleClick, so double-clicking a sheet acts like OK.
    ''' </summary>
    Private Sub lstSheets_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSheets.DoubleClick
        BtnOK_Click(sender, e)
    End Sub
End Class
