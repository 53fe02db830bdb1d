Public Class Selektion_Mandant

End Class
