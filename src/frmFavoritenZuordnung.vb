''' <summary>
''' Legt die Vorlage Dokumenttypnr (Bezeichnung in TextBox1) als Favorit in den gewählten Ordner der persönlichen
''' Favoritenstruktur (EDEX_Favoriten).
''' </summary>
Public Class frmFavoritenZuordnung

    Public Dokumenttypnr As Integer

    Private Sub frmFavoritenZuordnung_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim doc As New edokadb.clsMyDokumentart
        ' Bildnummern wie in der Vorlagenauswahl (deren acht eigene Bilder vor denen der Struktur).
        doc.Load_FavoritenStruktur(FavoritenStruktur, "", True, 8)
        FavoritenStruktur.ExpandAll()
        If FavoritenStruktur.Nodes.Count > 0 Then
            FavoritenStruktur.SelectedNode = FavoritenStruktur.Nodes(0)
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim ordner As TreeNode = FavoritenStruktur.SelectedNode
        If ordner Is Nothing Then Exit Sub
        ' Ein Eintrag, der kein Ordner (1) oder Paketordner (68) ist, nimmt den Favoriten in seinen Ordner auf.
        If ordner.ImageIndex <> 1 And ordner.ImageIndex <> 68 And Not ordner.Parent Is Nothing Then
            ordner = ordner.Parent
        End If
        Dim fav As New edokadb.clsEDEX_Favoriten
        fav.cpMainConnectionProvider = conn
        fav.sBezeichnung = TextBox1.Text
        fav.bAktiv = True
        fav.daErstellt_am = Now
        fav.daMutiert_am = Now
        fav.iMandantnr = Globals.MandantNr
        fav.iMitarbeiternr = Globals.MitarbeiterNr
        fav.iMutierer = Globals.MitarbeiterNr
        fav.iParentid = CInt(CStr(ordner.Tag).Substring(3))
        fav.iSort = ordner.Nodes.Count
        fav.iSprache = Globals.Sprache
        fav.iImageindex = 2
        fav.iImageindexopen = 2
        fav.bDp = ordner.ImageIndex = 68
        fav.bStddp = False
        fav.iDtnr_dpnr = Dokumenttypnr
        fav.bStrukturelement = False
        conn.OpenConnection()
        Try
            fav.Insert()
        Finally
            conn.CloseConnection(True)
            fav.Dispose()
        End Try
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
