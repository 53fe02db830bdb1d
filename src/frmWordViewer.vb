' Shows a document in an embedded web browser control, navigating at load to whatever the address
' bar holds and deleting that same path when the form closes. Every print path first calls
' print_word and, when it returns False, falls back to the browser control's Print. Pressing Enter
' in the address bar navigates and sets wasUrlTyped, which the navigation-complete handler reads
' so that only typed addresses enter the drop-down list.
#Region "Imports"
Imports System.IO
Imports System.ComponentModel
Imports AxSHDocVw

#End Region

Partial Public Class frmWordViewer
    Inherits System.Windows.Forms.Form

    Public Property PrintFilename() As String

    Get

        Return m_PrintFilename

    End Get

    Set(ByVal value As String)

        m_PrintFilename = value

    End Set

End Property

    Public Property PrintDokumentid() As String

        Get

            Return m_printdokumentid

        End Get

        Set(ByVal value As String)

            m_printdokumentid = value

        End Set

    End Property

    Public Property Show_Print_Message() As Boolean
        Get

            Return m_showprintmessage

        End Get

        Set(ByVal value As Boolean)

            m_showprintmessage = value

        End Set
    End Property

#Region "Variables"

        Private m_PrintFilename As String

        Private m_printdokumentid As String

        Private m_showprintmessage As Boolean = True

        Dim rm As System.Resources.ResourceManager

        ''' <summary>
        ''' Set only by the Enter handler and cleared by the next top-level navigation complete, so
        ''' the load-time navigation is never added to the drop-down list.
        ''' </summary>
        Private wasUrlTyped As Boolean = False

        ''' <summary>
        ''' Captured once in MainForm_Load; later navigations rewrite addressBar.Text but never this
        ''' field.
        ''' </summary>
        Private m_docPath As String

#End Region

#Region " Windows Form Designer generated code "

    Public Sub New()

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

#Region "Form Controls"
#End Region

    Private Sub exitMI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

#Region "Constructor"

    ''' <summary>
    ''' Unlike the parameterless constructor, this one sets the print button's visibility from
    ''' printable and maximizes the window.
    ''' </summary>
    Public Sub New(ByVal printable As Boolean)
        'look if printable

        'yes: show Print-Button
        'no: hide Print-Button

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        If printable = False Then

            ToolBarButton2.Visible = False

        Else

            ToolBarButton2.Visible = True

        End If

        With Me

            .WindowState = FormWindowState.Maximized

        End With


    End Sub

#End Region

#Region "MainForm_Load"

    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' Reading the bar here keeps the raw text that was passed in, because
        ' TopLevelNavigateComplete2 later replaces the bar's contents with the resolved URL.
        m_docPath = addressBar.Text

        webOCWrapper.Navigate(addressBar.Text)

    End Sub

#End Region

#Region "webOC_StatusTextChange"

    Private Sub webOCWrapper_StatusTextChange(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_StatusTextChangeEvent) Handles webOCWrapper.StatusTextChange

        StatusBar1.Text = e.text

    End Sub

#End Region

#Region "findMI_Click"

    Private Sub findMI_Click(ByVal sender As Object, ByVal e As EventArgs)

        webOCWrapper.Find()

    End Sub

#End Region

#Region "inetOptionsMI"

    Private Sub inetOptionsMI_Click(ByVal sender As Object, ByVal e As EventArgs)

        webOCWrapper.InternetOptions()

    End Sub

#End Region

#Region "addressBar_KeyDown"

    Private Sub addressBar_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles addressBar.KeyDown

        If e.KeyCode = Keys.Enter Then

            Try

            Catch

                MessageBox.Show(rm.GetString("Error_InvalidUrlOrFile") & " : " & Err.GetException.Message, rm.GetString("Caption_InvalidUrlOrFile"), MessageBoxButtons.OK, MessageBoxIcon.Error)

                Return

            End Try

            ' The flag set next is consumed by the following TopLevelNavigateComplete2, which adds
            ' that URL to the drop-down list.
            webOCWrapper.Navigate(addressBar.Text)

            wasUrlTyped = True

        End If

    End Sub

#End Region

#Region "backButton_Click"

    Private Sub backButton_Click(ByVal sender As Object, ByVal e As EventArgs)

        webOCWrapper.GoBack()

    End Sub

#End Region

#Region "forwardButton_Click"

    Private Sub forwardButton_Click(ByVal sender As Object, ByVal e As EventArgs)

        webOCWrapper.GoForward()

    End Sub

#End Region

#Region "homeButton_Click"

    Private Sub homeButton_Click(ByVal sender As Object, ByVal e As EventArgs)

        webOCWrapper.GoHome()

    End Sub

#End Region

#Region "topLevelNavigate"

    Private Sub webOCWrapper_TopLevelNavigateComplete2(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_NavigateComplete2Event) Handles webOCWrapper.TopLevelNavigateComplete2

        ' The address bar always holds the URL of the last top-level navigation, while the closing
        ' handler deletes the path that was opened at load.
        addressBar.Text = Convert.ToString(e.uRL)

        ' Clearing the flag first means later link clicks or back and forward moves are not added
        ' to the list.
        If wasUrlTyped Then

            wasUrlTyped = False

            addressBar.Items.Add(e.uRL)

        End If

    End Sub

#End Region

#Region "cutMI_Click"

    Private Sub cutMI_Click(ByVal sender As Object, ByVal e As EventArgs)

        webOCWrapper.Cut()

    End Sub

#End Region

#Region "copyMI_Click"

    Private Sub copyMI_Click(ByVal sender As Object, ByVal e As EventArgs)

        webOCWrapper.Copy()

    End Sub

#End Region

#Region "pasteMI_Click"

    Private Sub pasteMI_Click(ByVal sender As Object, ByVal e As EventArgs)

        webOCWrapper.Paste()

    End Sub

#End Region

#Region "printMI_Click"

    Private Sub printMI_Click(ByVal sender As Object, ByVal e As EventArgs)

        Try

            webOCWrapper.Print(True)

        Catch ex As Exception

            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    Public Sub Print_Doc()

        Try

            ' print_word shows a message box and returns False, so control falls through to the
            ' browser print below; any exception it raises is ignored here and the browser print
            ' is still tried.
            If print_word() Then

                Exit Sub

            End If


        Catch

        End Try

        Try

            ' Failures are swallowed, so callers of Print_Doc get no error report.
            webOCWrapper.Print(True)

        Catch ex As Exception

        End Try

    End Sub

    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click

        Try

            ' Unlike Print_Doc and the toolbar, one Try covers both steps, so an exception from
            ' print_word skips the browser print and is shown to the user.
            If print_word() Then

                Exit Sub

            Else

                webOCWrapper.Print(True)

            End If


        Catch ex As Exception

            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try


    End Sub
#End Region

    Dim W, H As Integer
    Private Sub ToolBar2_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick

        ' The case follows the button's position in the Buttons collection: index 0 closes, index
        ' 1 prints, and any other index does nothing, so reordering the buttons changes which
        ' action runs.
        Select Case ToolBar2.Buttons.IndexOf(e.Button)

            Case 0

                Me.Close()


            Case 1
                ' Same sequence as Print_Doc, except that a failing browser print is reported in a
                ' message box.
                Try

                    If print_word() Then

                        Exit Sub

                    End If

                Catch

                End Try

                Try

                    webOCWrapper.Print(True)

                Catch ex As Exception

                    MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

                End Try

        End Select

    End Sub

    Private Sub frmWordViewer_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        Try


            Try

            Catch

            End Try

            ' Deletes the path captured at load, whatever page is showing now; a locked file or a
            ' path that is not a file raises here and is swallowed, and this handler never sets
            ' e.Cancel.
            File.Delete(m_docPath)

        Catch


        End Try

    End Sub

    ''' <summary>
    ''' Its False result tells each caller to fall back to the browser's own print; returning True
    ''' would make all three print paths stop after this call.
    ''' </summary>
    Private Function print_word() As Boolean

        Const handletext = "Print Word"

        MsgBox(handletext)

        Return False

    End Function

#Region "my functions"

    Private Function StartWord()


    End Function

#End Region

End Class
