' Builds the form by running InitializeComponent, and on disposal frees the components container
' before letting the base form finish cleanup.
Option Strict Off
Option Explicit On

Imports Allgemein.UI
Imports QUAVARELLib.ErrorHandling.v1.ErrorHandler
Imports ElneVex.EDOKA
Imports ElneVex.EDOKALib.BusinessFacade

Partial Public Class frmDomainDokumenttypDetail
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are freed only on an explicit Dispose, not when disposing is False.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
