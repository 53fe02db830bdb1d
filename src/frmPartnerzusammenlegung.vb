Public Class frmPartnerzusammenlegung

End Class
