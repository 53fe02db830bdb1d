Public Class frmedokaUpdate

End Class
