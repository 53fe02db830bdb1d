' Lists employees in a TrueDBGrid, built from the table that DivFnkt.Berechtigte_Mitarbeiter
' returns for the given document type, partner, confidentiality and function list. A caller runs
' Fill_Berechtigungen to bind the grid, set column titles and hide the second column. While
' scrolling vertically, the grid shows a blue tip with the row position.
Imports System.ComponentModel
Imports C1.Win.C1TrueDBGrid


Public Class frmBerechtigungen
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
    Public Function Fill_Berechtigungen(ByVal dokumenttyp As Integer, ByVal partnernr As Integer, ByVal vertraulich As Integer, ByVal funktionslist As String) As Object

        Dim dtMitarbeiter As New DataTable()

        dtMitarbeiter = DivFnkt.Berechtigte_Mitarbeiter(dokumenttyp, 0, partnernr, "", 0, 0, 0, vertraulich, funktionslist)
        With berechtigunglist
            .DataSource = dtMitarbeiter
            .DataMember = dtMitarbeiter.TableName
        End With

        DivFnkt.SpaltenTitel_Aktualisieren(berechtigunglist, dtMitarbeiter, "berechtigungsliste")
        ' Index 1 is the second display column, which only exists once the table above is bound.
        berechtigunglist.Splits(0).DisplayColumns(1).Visible = False

    End Function
    Private Sub frmBerechtigungen_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.berechtigunglist.ScrollTips = True

    End Sub
    Private Sub Berechtigunglist_FetchScrollTips(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FetchScrollTipsEventArgs) Handles berechtigunglist.FetchScrollTips
        Select Case e.ScrollBar
            Case C1.Win.C1TrueDBGrid.ScrollBarEnum.Vertical
                ' e.Row is zero-based, so the first of 25 rows shows "1 / 25".
                e.ScrollTip = CInt(e.Row + 1) & " / " & berechtigunglist.Splits(0).Rows.Count
        End Select
        e.TipStyle.ForeColor = Color.Blue

    End Sub

End Class
