''' <summary>
''' Dialog for changing a password: the caller sets Passwort to the current password before showing
''' it, and after a successful OK it holds the new one and DialogResult is OK. The OK handler runs
''' three checks in turn (old password, matching confirmation, minimum length) and stops at the
''' first one that fails. Cancelling returns Abort and leaves Passwort unchanged.
''' </summary>
Public Class FrmPasswortWechsel
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Holds the expected old password on entry, and the new password only after the OK path
    ''' succeeds.
    ''' </summary>
    Private m_passwort As String
#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Public Property Passwort() As String
        Get
            Passwort = m_passwort
        End Get
        Set(ByVal Value As String)
            m_passwort = Value
        End Set
    End Property

    ''' <summary>
    ''' Clearing the boxes on every load means a reshown dialog never keeps text from an earlier
    ''' attempt.
    ''' </summary>
    Private Sub FrmPasswortWechsel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox1.Focus()
    End Sub

    Private Sub btnAbbruch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbbruch.Click
        DialogResult = DialogResult.Abort
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' When the old password is wrong, only the first box is cleared, so the new entries are
        ' kept for the retry.
        If TextBox1.Text <> Passwort Then
            MsgBox("Das alte Kennwort ist nicht korrekt.", MsgBoxStyle.Critical)
            TextBox1.Text = ""
            TextBox1.Focus()
        Else
            If TextBox2.Text <> TextBox3.Text Then
                MsgBox("Das neue Kennwort und die Kennwortbestätigung stimmen nicht überein.", MsgBoxStyle.Critical)
                TextBox1.Text = ""
                TextBox2.Text = ""
                TextBox3.Text = ""
                TextBox1.Focus()
            Else
                ' Runs only after both new entries match, so one box is enough to check; "abc" (3
                ' characters) is rejected and "abcd" is accepted.
                If Me.TextBox2.Text.Length < 4 Then
                    MsgBox("Das neue Kennwort muss mind. 4 Zeichen lang sein.", MsgBoxStyle.Critical)
                    TextBox1.Text = ""
                    TextBox2.Text = ""
                    TextBox3.Text = ""
                    TextBox1.Focus()
                Else
                    DialogResult = DialogResult.OK
                    ' Passwort is overwritten only here, so the caller sees a change only when the
                    ' result is OK.
                    Passwort = TextBox2.Text
                    Me.Close()
                End If
            End If
        End If
    End Sub
#End Region

End Class
