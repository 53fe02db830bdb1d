' Releases the form's component container on explicit disposal, then always hands disposal to the
' base form.
Option Explicit On


Partial Public Class frmDokumentbearbeitungBC
    Inherits System.Windows.Forms.Form

#Region " Vom Windows Form Designer generierter Code "

	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		' Components are disposed only when disposing is true, not from finalization.
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

#End Region

End Class
