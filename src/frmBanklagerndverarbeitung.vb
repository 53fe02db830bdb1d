''' <summary>
''' A dialog that lets the user choose how a partner's documents are processed further and shows the
''' matching description text. The constructors append the partner's name to the title and decide
''' which panel of options covers the plain ones: the Banklagernd panel, the single-document panel,
''' or neither. Loading the form and each option's CheckedChanged call set_texte, which turns the
''' checked option in the visible group into a text number and shows that text. Button1 closes the
''' dialog with DialogResult OK.
''' </summary>
Public Class frmBanklagerndverarbeitung

    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' With bck False, panel visibility stays as InitializeComponent set it.
    ''' </summary>
    Public Sub New(ByVal nrpar00 As Integer, ByVal bck As Boolean)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Me.Text = Me.Text & ": " & Globals.DivFnkt.get_parnter_namevorname(nrpar00)
        If bck = True Then
            Me.pnlbck.Visible = True
            Me.pnleinzeldokument.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' With bck True the Banklagernd panel covers the plain options, as in the two-argument form; with
    ''' einzeldokument True the single-document panel covers them instead. With both False the plain
    ''' options stay in use.
    ''' </summary>
    Public Sub New(ByVal nrpar00 As Integer, ByVal bck As Boolean, ByVal einzeldokument As Boolean)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Me.Text = Me.Text & ": " & Globals.DivFnkt.get_parnter_namevorname(nrpar00)
        If bck = True Then
            Me.pnlbck.Visible = True
            Me.pnleinzeldokument.Visible = False
        End If
        ' This check runs after the bck check, so if both flags are True the single-document panel
        ' wins and the Banklagernd panel ends up hidden.
        If einzeldokument = True Then
            Me.pnleinzeldokument.Visible = True
            Me.pnlbck.Visible = False
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Setting DialogResult before Close makes ShowDialog return OK to the caller.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' The visible panel decides which group is read: the plain group counts only when both panels
    ''' are hidden. Within a group a later check overwrites an earlier one. For example, with the
    ''' Banklagernd panel visible and rbbckversand checked, pos is 604 and the text comes from
    ''' gettext(604). Both physisch options map to 609.
    ''' </summary>
    Private Sub set_texte()
        Dim pos As Integer = 0

        ' nicht gewählt
        If pnlbck.Visible = False And pnleinzeldokument.Visible = False Then
            If rbDossier.Checked = True Then pos = 600
            If rbVersand.Checked = True Then pos = 601
            If RBPersönlich.Checked = True Then pos = 602
            If rbPhysisch.Checked = True Then pos = 609
        End If

        ' gewählt Banklagernd
        If pnlbck.Visible = True Then
            If rbbckbldossier.Checked = True Then pos = 603
            If rbbckversand.Checked = True Then pos = 604
            If rbkeineUebergabe.Checked = True Then pos = 608
            If rbbckphysisch.Checked = True Then pos = 609
        End If

        ' gewählt Einzeldokument
        If pnleinzeldokument.Visible = True Then
            If rbeinzelbldossier.Checked = True Then pos = 605
            If rbeinzelblversand.Checked = True Then pos = 606
            If RBEinzelPersoenlich.Checked = True Then pos = 607
        End If

        ' If no option in the active group is checked, pos stays 0 and the text box is cleared.
        If pos > 0 Then
            txtWeitereVerarbeitung.Text = Globals.MyTxt.gettext(pos)
        Else
            txtWeitereVerarbeitung.Text = ""

        End If
    End Sub

    Private Sub rbDossier_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbDossier.CheckedChanged
        set_texte()
    End Sub

    Private Sub rbVersand_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbVersand.CheckedChanged
        set_texte()
    End Sub

    Private Sub RBPersönlich_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBPersönlich.CheckedChanged
        set_texte()
    End Sub

    Private Sub rbeinzelbldossier_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbeinzelbldossier.CheckedChanged
        set_texte()
    End Sub

    Private Sub rbeinzelblversand_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbeinzelblversand.CheckedChanged
        set_texte()
    End Sub

    Private Sub rbbckbldossier_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbbckbldossier.CheckedChanged
        set_texte()
    End Sub

    ''' <summary>
    ''' RBEinzelPersoenlich has no handler of its own, so this one refreshes the text for it as
    ''' well.
    ''' </summary>
    Private Sub rbbckversand_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbbckversand.CheckedChanged, RBEinzelPersoenlich.CheckedChanged
        set_texte()
    End Sub

    ''' <summary>
    ''' Shows the text for whichever option is checked when the form opens, before the user changes
    ''' anything.
    ''' </summary>
    Private Sub frmBanklagerndverarbeitung_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        set_texte()
    End Sub

    Private Sub rbkeineUebergabe_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbkeineUebergabe.CheckedChanged
        set_texte()
    End Sub

    ''' <summary>
    ''' Both physisch options share this handler.
    ''' </summary>
    Private Sub rbbckphysisch_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbbckphysisch.CheckedChanged, rbPhysisch.CheckedChanged
        set_texte()
    End Sub
End Class
