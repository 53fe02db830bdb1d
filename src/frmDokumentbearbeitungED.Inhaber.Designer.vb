Partial Class frmDokumentbearbeitungED
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtInhaber As System.Windows.Forms.RichTextBox
    Friend WithEvents drpMiatarbeiter As C1.Win.C1TrueDBGrid.C1TrueDBDropdown

End Class
