Public Class frmDokumentKopieren

    Private m_partnernr As Integer
    Public propDokumentID As String = ""
    Public propDokumentTyp As Integer
    Public propProfilDataTable As DataTable
    Public propProfilNr As Integer
    Public propDokumentBez As String = ""
    Public propDokumentDatum As Object

    Public Sub New(ByVal partnernr As Integer)
        MyBase.New()
        InitializeComponent()
        m_partnernr = partnernr
    End Sub

End Class
