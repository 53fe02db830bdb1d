Public Class frmSerienbriefe

    Private m_ausloesen As Boolean
    Private m_serienbriefnr As Integer

    Public Sub New(ByVal ausloesen As Boolean, ByVal serienbriefnr As Integer)
        MyBase.New()
        InitializeComponent()
        m_ausloesen = ausloesen
        m_serienbriefnr = serienbriefnr
    End Sub

End Class
