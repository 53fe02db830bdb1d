Public Class frmDokumentpaketuebersicht

    Private m_mitarbeiternr As Integer
    Public individuelles_dp As Boolean
    Public FormMaximize As Boolean = True
    Public TransferKey As Integer

    Public Sub New(ByVal mitarbeiternr As Integer)
        MyBase.New()
        InitializeComponent()
        m_mitarbeiternr = mitarbeiternr
    End Sub

End Class
