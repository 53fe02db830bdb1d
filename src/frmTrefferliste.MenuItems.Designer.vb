Partial Class frmTrefferliste
	Inherits System.Windows.Forms.Form

    Friend WithEvents MenuItem57 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem58 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem59 As System.Windows.Forms.MenuItem
    Friend WithEvents ctxmenumultidelete As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuDokumenteAufhebenLoeschen As System.Windows.Forms.MenuItem
    Friend WithEvents mnublkunde As System.Windows.Forms.MenuItem

End Class
