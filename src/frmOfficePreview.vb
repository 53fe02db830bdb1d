' Shows a list of file paths passed in as a Collection, opens the selected path in the embedded
' browser wrapper, and tries to delete each listed file when the form closes.
Partial Public Class frmOfficePreview
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Collection indexes start at 1, so the loop runs from 1 to Count, and an empty collection
    ''' leaves the list empty.
    ''' </summary>
    Public Sub New(ByVal gd As Collection)
        MyBase.New()
        InitializeComponent()
        For i As Integer = 1 To gd.Count
            ListBox1.Items.Add(gd(i))
        Next

    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Me.Close()
    End Sub

    Private Sub frmOfficePreview_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Setting index 0 raises SelectedIndexChanged, which opens the first path, so the list
        ' needs at least one item here.
        ListBox1.SelectedIndex = 0
        Application.DoEvents()
        MyMsg.show_standardmessage(724, MsgBoxStyle.Information)

    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        Try

            webOCWrapper.Navigate(CStr(ListBox1.SelectedItem))

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub frmOfficePreview_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' The browser is reset before the deletes below, and any error is ignored so cleanup still
        ' runs.
        Try           'reset
            webOCWrapper.Navigate("")
        Catch
        End Try
        For i As Integer = 0 To ListBox1.Items.Count - 1
            Try
                ' Each delete has its own Try, so one failure does not stop the remaining deletes.
                IO.File.Delete(CStr(ListBox1.Items(i)))
            Catch
            End Try
        Next
    End Sub

End Class
