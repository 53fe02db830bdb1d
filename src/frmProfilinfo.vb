''' <summary>The settings of hit-list profile ProfilNr; the caller appends the profile's name to the title.</summary>
Public Class frmProfilinfo
    Inherits frmDatenliste

    Public Sub New()
        Text = "Profilinformation: "
    End Sub

    ''' <summary>
    ''' Must be set before the form loads, since Load reads this profile only once.
    ''' </summary>
    Public ProfilNr As Integer

    Private Sub frmProfilinfo_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim t As New DataTable
        t.Columns.Add("Feld")
        t.Columns.Add("Wert")
        ' The profile row is read on the shared connection. The object is disposed once its values
        ' are copied into the table.
        Dim p As New edokadb.clsProfil
        p.cpMainConnectionProvider = Globals.conn
        p.iProfilnr = ProfilNr
        p.SelectOne()
        t.Rows.Add("Bezeichnung", Wert(p.sBezeichnung))
        t.Rows.Add("Beschreibung", Wert(p.sBeschreibung))
        ' IsTrue is false for NULL as well as for false, so a NULL flag shows as "nein".
        t.Rows.Add("Standardprofil", If(p.bStandard.IsTrue, "ja", "nein"))
        t.Rows.Add("Verantwortlich (Mitarbeiter-Nr.)", Wert(p.sVma))
        t.Rows.Add("Partner", Wert(p.sDpartner))
        t.Rows.Add("Dokumenttypen", Wert(p.sDdokart))
        t.Rows.Add("Inaktive Dokumente", If(p.bInklalt.IsTrue, "angezeigt", "nicht angezeigt"))
        p.Dispose()
        grdDaten.DataSource = t
    End Sub

    ''' <summary>
    ''' Turns a NULL database string into an empty cell instead of letting Value throw.
    ''' </summary>
    Private Function Wert(ByVal s As SqlTypes.SqlString) As String
        If s.IsNull Then Return ""
        Return s.Value
    End Function

End Class
