''' <summary>
''' The information of a document as field/value lines: mode 0 an EDOKA document (the hit list's general data), mode 1
''' a host document of the Banklagernd dossier.
''' </summary>
Public Class frmDokumentinformationen
    Inherits frmDatenliste

    Private m_dokumentid As String
    Private m_modus As Integer

    Public Sub New(ByVal dokumentid As String, ByVal modus As Integer)
        MyBase.New()
        Text = "Dokumentinformationen"
        m_dokumentid = dokumentid
        m_modus = modus
    End Sub

    Private Sub frmDokumentinformationen_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim info As DataTable
        If m_modus = 0 Then
            info = Statushandling.Prozedur("sp_trefferliste_dokumentinfo", "@dokumentid", m_dokumentid)
        Else
            info = Statushandling.Prozedur("sp_edex_bl_hostdokument_info", "@dokumentid", m_dokumentid)
        End If
        Dim t As New DataTable
        t.Columns.Add("Feld")
        t.Columns.Add("Wert")
        For Each r As DataRow In info.Rows
            For Each c As DataColumn In info.Columns
                If r(c).ToString <> "" Then t.Rows.Add(c.ColumnName, r(c).ToString)
            Next
        Next
        grdDaten.DataSource = t
    End Sub

End Class
