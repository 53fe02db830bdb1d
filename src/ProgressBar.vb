''' <summary>
''' MyProgressbar hides the base Value with a property that also raises its own ValueChanged event.
''' frmProgress handles that event on Bar1a to show the percentage and pump messages, so the form
''' repaints while long work runs on the UI thread. CloseIsInvisible turns closing into hiding.
''' </summary>
Public Class MyProgressbar
    Inherits ProgressBar
    ''' <summary>
    ''' Because of Shadows, the event fires only when Value is set through a MyProgressbar
    ''' reference; setting it through a ProgressBar reference skips it.
    ''' </summary>
    Shadows Event ValueChanged()
    Private m_value As Integer
    Shadows Property Value() As Integer
        Get
            Return m_value
        End Get
        Set(ByVal val As Integer)
            ' The base is set first: a value outside Minimum..Maximum makes the base setter throw,
            ' so m_value and the event are skipped.
            MyBase.Value = val
            m_value = val
            RaiseEvent ValueChanged()
        End Set
    End Property
End Class

Public Class frmProgress

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()
    End Sub

    Private m_CloseIsInvisible As Boolean = False
    Public Property CloseIsInvisible() As Boolean
        Get
            Return m_CloseIsInvisible
        End Get
        Set(ByVal Value As Boolean)
            m_CloseIsInvisible = Value
        End Set
    End Property

    Sub New(ByVal CloseIsInvisible As Boolean)
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()
        Me.CloseIsInvisible = CloseIsInvisible
    End Sub
    Private Sub frmProgress_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Info_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Info.TextChanged
        Me.Refresh()
        ' DoEvents handles pending messages so the new text appears while the caller keeps the
        ' thread busy, and it can run other handlers re-entrantly.
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub frmProgress_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If CloseIsInvisible Then
            Me.Visible = False
            ' Cancelling keeps the form alive, so the same instance can be shown again.
            e.Cancel = True
        End If
    End Sub

    Private Sub NewBar1_ValueChanged() Handles Bar1a.ValueChanged
        ' Value 42 gives "42 %": Str adds a leading space for positive numbers and Trim removes
        ' it.
        lblproz.Text = Trim(Str(Bar1a.Value)) + " %"
        System.Windows.Forms.Application.DoEvents()
    End Sub
End Class
