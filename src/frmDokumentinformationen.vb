Public Class frmDokumentinformationen

    Private m_dokumentid As String
    Private m_modus As Integer

    Public Sub New(ByVal dokumentid As String, ByVal modus As Integer)
        MyBase.New()
        InitializeComponent()
        m_dokumentid = dokumentid
        m_modus = modus
    End Sub

End Class
