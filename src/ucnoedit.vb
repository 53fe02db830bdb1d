''' <summary>
''' Read-only field panel of frmtextmarken: the fields used in the template, the IDV fields and the
''' linked fields, which the host form supplies through the OnGet... events. A double click on a
''' field asks the host to go to it in the document.
''' </summary>
Public Class ucnoedit
    Inherits UserControl

    Public Event OnGoto_TM(ByVal TMName As String, ByVal isfield As Boolean)
    Public Event OnGetUsedFelder(ByRef list As DataTable)
    Public Event OnGetIDVFelder(ByRef list As DataTable)
    Public Event OnGetVerknuepfteFelder(ByRef list As DataTable)

    Private WithEvents cbListe As New ComboBox
    Private WithEvents lbFelder As New ListBox
    Private m_Liste As DataTable

    Public Sub New()
        cbListe.DropDownStyle = ComboBoxStyle.DropDownList
        cbListe.Dock = DockStyle.Top
        cbListe.Items.AddRange(New Object() {"Verwendete Felder", "IDV-Felder", "Verknüpfte Felder"})
        lbFelder.Dock = DockStyle.Fill
        lbFelder.IntegralHeight = False
        Me.Controls.Add(lbFelder)
        Me.Controls.Add(cbListe)
        Me.Dock = DockStyle.Fill
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        cbListe.SelectedIndex = 0
    End Sub

    Private Sub cbListe_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbListe.SelectedIndexChanged
        Dim dt As DataTable = Nothing
        Select Case cbListe.SelectedIndex
            Case 0 : RaiseEvent OnGetUsedFelder(dt)
            Case 1 : RaiseEvent OnGetIDVFelder(dt)
            Case 2 : RaiseEvent OnGetVerknuepfteFelder(dt)
        End Select
        m_Liste = dt
        Fuellen(lbFelder, dt)
    End Sub

    Private Sub lbFelder_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lbFelder.DoubleClick
        If m_Liste Is Nothing OrElse lbFelder.SelectedIndex < 0 Then Exit Sub
        Dim r As DataRow = m_Liste.Rows(lbFelder.SelectedIndex)
        RaiseEvent OnGoto_TM(Textmarke(r), cbListe.SelectedIndex <> 0)
    End Sub

    ''' <summary>Shows one line per row: its bezeichnung, feldname, beginntextmarke or first column.</summary>
    Friend Shared Sub Fuellen(ByVal lb As ListBox, ByVal dt As DataTable)
        lb.Items.Clear()
        If dt Is Nothing Then Exit Sub
        Dim anzeige As String = Spalte(dt, "bezeichnung", "feldname", "beginntextmarke", "idvwert")
        For Each r As DataRow In dt.Rows
            lb.Items.Add(Convert.ToString(r(anzeige)))
        Next
    End Sub

    ''' <summary>The name the field has in the document (beginntextmarke, else feldname, else the line shown).</summary>
    Friend Shared Function Textmarke(ByVal r As DataRow) As String
        Return Convert.ToString(r(Spalte(r.Table, "beginntextmarke", "feldname", "bezeichnung", "idvwert")))
    End Function

    Friend Shared Function Spalte(ByVal dt As DataTable, ByVal ParamArray namen() As String) As String
        For Each n As String In namen
            If dt.Columns.Contains(n) Then Return dt.Columns(n).ColumnName
        Next
        Return dt.Columns(0).ColumnName
    End Function
End Class
