''' <summary>Bemerkung an den Verantwortlichen des Dokuments (txtBemerkung); DialogResult OK übernimmt sie.</summary>
Public Class frmtxtBemerkung

End Class
