''' <summary>
''' Shows a note and optionally asks whether to continue. The caller sets Show_Abbruch_Weiter before
''' the form loads, and the Load handler then shows either a single close button or an
''' abort/continue pair with its label. The caller reads the outcome from DialogResult: Abort for
''' abort, OK for continue. Links clicked in the note text open in their default handler, but only
''' for a few URI schemes.
''' </summary>
Public Class frmHostNotiz
    Private m_showAbbruchWeiter As Boolean = False

    Public Property Show_Abbruch_Weiter() As Boolean
        Get
            Return m_showAbbruchWeiter
        End Get
        Set(ByVal value As Boolean)
            m_showAbbruchWeiter = value
        End Set
    End Property

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub btnAbbruch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbbruch.Click
        Me.DialogResult = Windows.Forms.DialogResult.Abort
        Me.Close()
    End Sub

    Private Sub btnWeiter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWeiter.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub frmHostNotiz_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The flag is read only here, so setting it after the form has loaded does not change
        ' which buttons are visible.
        If Me.Show_Abbruch_Weiter = True Then
            Me.btnAbbruch.Visible = True
            Me.btnWeiter.Visible = True
            Me.Button1.Visible = False
            Me.lblWeiter.Visible = True
        Else
            Me.btnAbbruch.Visible = False
            Me.btnWeiter.Visible = False
            Me.Button1.Visible = True
            Me.lblWeiter.Visible = False
        End If
    End Sub

    Private Sub txtNotiz_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles txtNotiz.LinkClicked
        Dim target As Uri = Nothing
        Dim linkText As String = If(e.LinkText, String.Empty).Trim()
        If Not Uri.TryCreate(linkText, UriKind.Absolute, target) AndAlso linkText.StartsWith("www.", StringComparison.OrdinalIgnoreCase) Then
            Uri.TryCreate(Uri.UriSchemeHttp & Uri.SchemeDelimiter & linkText, UriKind.Absolute, target)
        End If
        ' If both parse attempts fail, target is still Nothing and the click is ignored.
        If target Is Nothing Then Return
        ' Only http, https, mailto and ftp links are started; any other scheme, such as file, is
        ' ignored.
        If target.Scheme = Uri.UriSchemeHttp OrElse target.Scheme = Uri.UriSchemeHttps OrElse _
           target.Scheme = Uri.UriSchemeMailto OrElse target.Scheme = Uri.UriSchemeFtp Then
            System.Diagnostics.Process.Start(target.AbsoluteUri)
        End If
    End Sub
End Class
