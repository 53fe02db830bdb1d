''' <summary>
''' Editing field panel of frmtextmarken: lists the standard template fields, the fields used in the
''' template and the IDV fields (supplied by the host through the OnGet... events). "Einfügen" asks
''' the host to insert the chosen field at the cursor in Word, "Löschen" to remove a used field, and a
''' double click to go to it.
''' </summary>
Public Class ucedit
    Inherits UserControl

    Public Event OnGoto_TM(ByVal TMName As String, ByVal isfield As Boolean)
    ''' <summary>
    ''' The OnGet... events pass the table ByRef. Laden starts with Nothing, so if no handler
    ''' assigns a table, the list box is only cleared.
    ''' </summary>
    Public Event OnGetStandardvorlagenfelder(ByRef list As DataTable)
    Public Event OnGetUsedFelder(ByRef list As DataTable)
    Public Event OnGetIDVFelder(ByRef list As DataTable)
    ''' <summary>Insert field Feldname; Nr is its Vorlagenfeldnr (0 for an IDV field, then isfield is True).</summary>
    Public Event OnInsert_TM(ByVal Nr As Integer, ByVal Feldname As String, ByVal isfield As Boolean)
    Public Event OnDelete_TM(ByVal TMName As String, ByVal isfield As Boolean)

    ''' <summary>
    ''' These constants are indexes into cbListe and must follow the order in which New adds the
    ''' three entries.
    ''' </summary>
    Private Const STANDARD As Integer = 0
    Private Const VERWENDET As Integer = 1
    Private Const IDV As Integer = 2

    Private WithEvents cbListe As New ComboBox
    Private WithEvents lbFelder As New ListBox
    Private WithEvents btnEinfuegen As New Button
    Private WithEvents btnLoeschen As New Button
    Private m_Liste As DataTable

    Public Sub New()
        cbListe.DropDownStyle = ComboBoxStyle.DropDownList
        cbListe.Dock = DockStyle.Top
        cbListe.Items.AddRange(New Object() {"Standardfelder", "Verwendete Felder", "IDV-Felder"})
        lbFelder.Dock = DockStyle.Fill
        lbFelder.IntegralHeight = False
        Dim knoepfe As New FlowLayoutPanel
        knoepfe.Dock = DockStyle.Bottom
        knoepfe.Height = 32
        btnEinfuegen.Text = "Einfügen"
        btnLoeschen.Text = "Löschen"
        knoepfe.Controls.Add(btnEinfuegen)
        knoepfe.Controls.Add(btnLoeschen)
        ' lbFelder is added first so that it is docked last and fills only the space left by the
        ' top combo box and the bottom button bar.
        Me.Controls.Add(lbFelder)
        Me.Controls.Add(knoepfe)
        Me.Controls.Add(cbListe)
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        ' Setting SelectedIndex here raises SelectedIndexChanged, which loads the standard list.
        ' Doing it after construction gives the host time to attach its OnGet... handlers.
        cbListe.SelectedIndex = STANDARD
    End Sub

    Private Sub Laden()
        Dim dt As DataTable = Nothing
        Select Case cbListe.SelectedIndex
            Case STANDARD : RaiseEvent OnGetStandardvorlagenfelder(dt)
            Case VERWENDET : RaiseEvent OnGetUsedFelder(dt)
            Case IDV : RaiseEvent OnGetIDVFelder(dt)
        End Select
        m_Liste = dt
        ucnoedit.Fuellen(lbFelder, dt)
        ' Fields can be inserted only from the standard and IDV lists, and deleted only from the
        ' list of used fields.
        btnEinfuegen.Enabled = cbListe.SelectedIndex <> VERWENDET
        btnLoeschen.Enabled = cbListe.SelectedIndex = VERWENDET
    End Sub

    Private Function Gewaehlt() As DataRow
        If m_Liste Is Nothing OrElse lbFelder.SelectedIndex < 0 Then Return Nothing
        ' The list index works as a row index because Fuellen adds exactly one item per row, in
        ' row order.
        Return m_Liste.Rows(lbFelder.SelectedIndex)
    End Function

    Private Function IstIDV(ByVal r As DataRow) As Boolean
        ' In the used list an IDV field is recognised by Nr 0. For example, a row with Nr 0 named
        ' TGEDKIDV_Name_09_1 counts as IDV, while Nr 5 counts as a bookmark.
        Return cbListe.SelectedIndex = IDV OrElse (cbListe.SelectedIndex = VERWENDET AndAlso Nr(r) = 0)
    End Function

    Private Function Nr(ByVal r As DataRow) As Integer
        If cbListe.SelectedIndex = IDV Then Return 0
        ' Spalte takes the column "nr", else "vorlagenfeldnr", else the first column. A DBNull or
        ' non-numeric value gives 0, so such a used field is treated as IDV.
        Dim o As Object = r(ucnoedit.Spalte(r.Table, "nr", "vorlagenfeldnr"))
        If IsNumeric(o) Then Return CInt(o)
        Return 0
    End Function

    Private Sub cbListe_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbListe.SelectedIndexChanged
        Laden()
    End Sub

    Private Sub lbFelder_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lbFelder.DoubleClick
        Dim r As DataRow = Gewaehlt()
        If r Is Nothing Then Exit Sub
        RaiseEvent OnGoto_TM(ucnoedit.Textmarke(r), IstIDV(r))
    End Sub

    Private Sub btnEinfuegen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnEinfuegen.Click
        Dim r As DataRow = Gewaehlt()
        If r Is Nothing Then Exit Sub
        RaiseEvent OnInsert_TM(Nr(r), ucnoedit.Textmarke(r), IstIDV(r))
    End Sub

    Private Sub btnLoeschen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLoeschen.Click
        Dim r As DataRow = Gewaehlt()
        If r Is Nothing Then Exit Sub
        RaiseEvent OnDelete_TM(ucnoedit.Textmarke(r), IstIDV(r))
        ' The list is reloaded after the delete request, so a used-field table that the host
        ' rebuilt in its handler shows the removal at once.
        Laden()
    End Sub
End Class
