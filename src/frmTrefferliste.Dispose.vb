' Frees the designer's component container on explicit disposal, then passes disposal on to the
' base form.
Partial Public Class frmTrefferliste
    Inherits System.Windows.Forms.Form

#Region " Windows Form-Designer generierter Code "

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' Skipped when no components container was created.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region

End Class
