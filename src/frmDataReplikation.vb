Public Class frmDataReplikation

    Private m_partnernr As Integer

    Public Sub New(ByVal partnernr As Integer)
        MyBase.New()
        InitializeComponent()
        m_partnernr = partnernr
    End Sub

End Class
