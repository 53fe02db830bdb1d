Public Class frmRestorJournal

End Class
