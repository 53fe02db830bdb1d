' Office automation for one document: template to file, values into bookmarks, Word/Excel, back to the database.
Public Class WordLib
    Public DokumentID As String = ""
    Public Dokumentidbr As String = ""
    Public DokumentName As String = ""
    Public Dokumentfilename As String = ""
    Public dokumentidalt As String = ""
    Public dokumentcoldindex_status As String = ""
    Public Errormessage As String = ""
    Public txtPartner As String = ""
    Public txtDokumenttyp As String = ""
    Public txtBemerkung_Verantwortlicher As String = ""

    Public CreateDoc As Boolean
    Public save_historystatus As Integer
    Public save_historystatusbr As Integer
    Public Dokumentcoldindex_Changed As Boolean
    Public Dokumentcoldindex_changedbr As Boolean
    Public dokumentid_changed As Boolean
    Public dokumentid_changedbr As Boolean
    Public Ersetzte_Dokumente_Reaktivieren As Boolean
    Public send_statusmessage As Boolean
    Public SaveBLDossier As Boolean
    Public Excel_Dokument As Boolean
    Public save_stv As Integer

    Public Save_Dokument As DataTable
    Public Save_Notizen As DataTable
    Public Save_ColdIndex As DataTable
    Public Save_Dokumentwerte As DataTable
    Public Save_Dokumentzuordnungen As DataTable
    Public Save_Dokumentinfomeldungen As DataTable
    Public Save_DokumentFunktionen As DataTable
    Public save_dokumentersetzen As DataTable
    Public save_dokumentcoldindex As DataTable
    Public Save_Dokumentbr As DataTable
    Public Save_Notizenbr As DataTable
    Public Save_ColdIndexbr As DataTable
    Public Save_Dokumentwertebr As DataTable
    Public Save_Dokumentzuordnungenbr As DataTable
    Public Save_Dokumentinfomeldungenbr As DataTable
    Public Save_DokumentFunktionenbr As DataTable
    Public save_dokumentersetzenbr As DataTable
    Public save_dokumentcoldindexbr As DataTable

    Public ProgressBar As New frmProgress

    Private m_IsPDF As Boolean
    Private m_IsPDFForm As Boolean
    Public ReadOnly Property IsPDF As Boolean
        Get
            Return m_IsPDF
        End Get
    End Property
    Public ReadOnly Property IsPDFForm As Boolean
        Get
            Return m_IsPDFForm
        End Get
    End Property

    Public Function Create_Dokument_Before_Fill(ByVal dokumenttypnr As Integer, ByVal worddaten As DataTable, ByVal filename As String, ByVal kopieDokId As String) As Boolean
        Return False
    End Function

    Public Sub Open_Document(ByVal filename As String, ByVal worddaten As DataTable, ByVal dokumenttypnr As Integer)
    End Sub

    Public Sub Dokument_Vervollstaendigen(ByVal worddaten As DataTable)
    End Sub

    Public Sub Restore(ByVal mode As Integer)
    End Sub

    Public Function Finishing() As Boolean
        Return False
    End Function

    Public Sub Close_And_Destroy()
    End Sub

    Public Sub CloseDoc()
    End Sub

    Public Sub CloseDocAndWord()
    End Sub

    Public Sub Try_Show_Office_Object()
    End Sub

    Public Sub StartWord()
    End Sub

    Public Sub LoadWord(ByVal filename As String)
    End Sub

    Public Sub StartExcel(ByVal visible As Boolean)
    End Sub

    Public Sub LoadExcel(ByVal filename As String)
    End Sub

    Public Sub ShowDoc(ByVal filename As String)
    End Sub

    Public Sub Office_Freigeben(ByVal fwait As frmWaitforClosing)
    End Sub

    Public Sub Create_Labels()
    End Sub

    Public Sub Create_Dokument(ByVal dokumenttypnr As Integer, ByVal nurVorlage As Boolean)
    End Sub

    Public Sub Create_Empty_Doc(ByVal dokumenttypnr As Integer)
    End Sub
End Class
