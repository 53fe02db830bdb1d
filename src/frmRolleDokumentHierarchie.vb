Public Class frmRolleDokumentHierarchie

End Class
