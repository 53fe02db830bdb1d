' Looks up message texts by number from a database table, fills in placeholders and shows them in
' message boxes or in a hint dialog. A stored procedure, keyed by profile and hint number, decides
' whether the hint dialog appears. MyMessage loads the message table into a per-instance DataView
' on the first lookup, and every Show method goes through Get_Meldungstext. The hint dialog first
' asks dbo.sp_show_hinweismeldung whether to appear. If the user ticks its checkbox, the procedure
' is called again with another function code. Tabellenspalte and MySpaltenTitel read column
' display settings from the shared Globals.Spalten table, loading it on first use, and MyText
' reuses the message lookup under another method name.
Imports ElneVex.edokadb

Namespace EDOKA
Public Class MyMessage
    ''' <summary>
    ''' Cache of the message table, empty until the first Get_Meldungstext call fills it; it belongs
    ''' to the instance, so each MyMessage or MyText keeps its own copy.
    ''' </summary>
    Private meldungstexte As New DataView

    Public Function Get_Meldungstext(ByVal i As Integer) As String
        Dim clsTheText As New clsMeldungstexte
        clsTheText.cpMainConnectionProvider = Globals.conn
        Dim Text As String
        ' The view counts the rows of its table, so if the loaded table has no rows the whole
        ' table is fetched again on every call.
        If meldungstexte.Count = 0 Then
            meldungstexte.Table = clsTheText.SelectAll()
        End If
        ' Find searches on the sort key, so the sort has to be set before the lookup.
        meldungstexte.Sort = "meldungstextnr"
        ' Find returns -1 when no row has meldungstextnr equal to i; indexing with -1 then throws,
        ' and the Catch turns that into an empty string.
        Dim found As Integer = meldungstexte.Find(i)
        Try
        ' Column index 2 holds the text; any failure here, including an unknown number, yields ""
        ' instead of an exception, so callers show an empty box for unknown numbers.
        Text = meldungstexte(found).Item(2)
        Catch
            Text = ""
        End Try
        ' Only the data-access object is released; the loaded table stays referenced by the view
        ' for later lookups.
        clsTheText.Dispose()
        Return Text
    End Function
    ''' <summary>
    ''' The MsgBox result comes back as an Integer, so callers compare it against MsgBoxResult
    ''' values.
    ''' </summary>
    Public Function show_standardmessage(ByVal i As Integer, ByVal typ As MsgBoxStyle) As Integer
        Return MsgBox(Get_Meldungstext(i), typ)
    End Function
    Public Function Show_MessageYesNo(ByVal i As Integer) As MsgBoxResult
        Return MsgBox(Get_Meldungstext(i), MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
    End Function

    Public Function Show_MessageOKCancel(ByVal i As Integer) As MsgBoxResult
        Return MsgBox(Get_Meldungstext(i), MsgBoxStyle.OkCancel Or MsgBoxStyle.Information)
    End Function

    Public Function Show_MessageYesNoBL(ByVal i As Integer) As MsgBoxResult
        ' Same Yes/No question as Show_MessageYesNo, but with a fixed window title.
        Return MsgBox(Get_Meldungstext(i), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Banklagerndes Dokument")
    End Function

    ''' <summary>
    ''' Fills placeholders #1 and #2 before asking a Yes/No question, e.g. stored text "#1 passt
    ''' nicht zu #2" with Text1 "A" and Text2 "B" shows "A passt nicht zu B".
    ''' </summary>
    Public Function show_MessageYesNo_ReplaceText(ByVal i As Integer, ByVal Text1 As String, ByVal Text2 As String) As MsgBoxResult
        Dim ergebnis As MsgBoxResult
        Dim Text As String = Get_Meldungstext(i)
        'Text1      = Bild bzw. Insert welches zur passendgemacht werden soll
        'Text2      = Bild bzw. Insert auf welches Text1 passend soll

        Text = Text.Replace("#1", Text1)
        ' Runs after the #1 replacement, so a "#2" contained in Text1 is replaced by Text2 as
        ' well.
        Text = Text.Replace("#2", Text2)
        ergebnis = MsgBox(Text, MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
        Return ergebnis
    End Function
    ''' <summary>
    ''' Same placeholder replacement as the Show methods, but the text is returned instead of shown;
    ''' a placeholder absent from OrgText simply leaves the text unchanged.
    ''' </summary>
    Public Function ReplaceTextinMSG(ByVal OrgText As String, ByVal Text1 As String, ByVal Text2 As String) As String
        ' Hier werden die angegeben Texte-> #1 bzw. #2 Replaced

        OrgText = OrgText.Replace("#1", Text1)
        OrgText = OrgText.Replace("#2", Text2)
        Return OrgText
    End Function
    Public Function Show_MessageYesNoCancel(ByVal i As Integer) As MsgBoxResult
        Return MsgBox(Get_Meldungstext(i), MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Question)
    End Function
    ''' <summary>
    ''' Returns True when the user clicks OK or when the procedure says not to show the dialog at
    ''' all, and False for any other dialog result.
    ''' </summary>
    Public Function Show_HinweisMessage(ByVal profilnr As Integer, ByVal messagenr As Integer, ByVal MeldungsNummer As Integer, ByVal style As Integer) As Boolean
        Dim dlgHinweis As frmHinweismeldung
        Dim dlgResult As DialogResult

        ' Function code 0 only asks whether to show this hint for the profile; a nonzero @showit
        ' opens the dialog.
        If ShowMessage(profilnr, messagenr, 0, style) Then
            dlgHinweis = New frmHinweismeldung
            ' The text comes from the shared Globals.MyMsg cache, not from this instance's cache.
            dlgHinweis.Label1.Text = Globals.MyMsg.Get_Meldungstext(MeldungsNummer)
            dlgHinweis.CheckBox1.Checked = False
            dlgHinweis.MsgBoxStyle = style
            dlgHinweis.ShowDialog()
            dlgResult = dlgHinweis.DialogResult
            If dlgResult = DialogResult.OK Then
                Show_HinweisMessage = True
            Else
                Show_HinweisMessage = False
            End If
            ' A ticked checkbox is sent with function code 1 whatever button closed the dialog;
            ' the return value is already fixed at this point and is not changed by it.
            If dlgHinweis.CheckBox1.Checked = True Then
                ShowMessage(profilnr, messagenr, 1, style)
            End If
            ' A form shown with ShowDialog is not disposed when it closes, so it is released here
            ' after its result and checkbox have been read.
            dlgHinweis.Dispose()
        Else
            Show_HinweisMessage = True
        End If

    End Function


    ''' <summary>
    ''' Behaves like the four-argument overload, except that formOnTop = True keeps the dialog above
    ''' other windows; False leaves TopMost at its default.
    ''' </summary>
    Public Function Show_HinweisMessage(ByVal profilnr As Integer, ByVal messagenr As Integer, _
                                        ByVal MeldungsNummer As Integer, ByVal style As Integer, _
                                        ByVal formOnTop As Boolean) As Boolean

        Dim dlgHinweis As frmHinweismeldung
        Dim dlgResult As DialogResult

        If ShowMessage(profilnr, messagenr, 0, style) Then
            dlgHinweis = New frmHinweismeldung
            dlgHinweis.Label1.Text = Globals.MyMsg.Get_Meldungstext(MeldungsNummer)
            dlgHinweis.CheckBox1.Checked = False
            dlgHinweis.MsgBoxStyle = style
            If formOnTop = True Then
                dlgHinweis.TopMost = True
            End If
            dlgHinweis.ShowDialog()
            dlgResult = dlgHinweis.DialogResult
            If dlgResult = DialogResult.OK Then
                Show_HinweisMessage = True
            Else
                Show_HinweisMessage = False
            End If
            If dlgHinweis.CheckBox1.Checked = True Then
                ShowMessage(profilnr, messagenr, 1, style)
            End If
            dlgHinweis.Dispose()
        Else
            Show_HinweisMessage = True
        End If

    End Function


    Private Function ShowMessage(ByVal profilnr As Integer, ByVal messagenr As Integer, _
                                 ByVal fnkt As Integer, ByVal style As Integer) As Boolean
        Dim wert As Integer
        Dim cmd As New System.Data.SqlClient.SqlCommand
        Dim archivdaten As New System.Data.DataTable
        Dim adapter As New System.Data.SqlClient.SqlDataAdapter(cmd)

        cmd.CommandText = "dbo.sp_show_hinweismeldung"
        cmd.CommandType = Data.CommandType.StoredProcedure
        cmd.Connection = Globals.conn.scoDBConnection
        Try

            'Eingabeparameter für sp festlegen
            'Rückgabeparameter für sp festlegen
            cmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@profilnr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, profilnr))
            cmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@hinweisnr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, messagenr))
            cmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@fnkt", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, fnkt))
            ' @showit is output-only; the 0 passed here is replaced by whatever the procedure
            ' sets.
            cmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@showit", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))

            ' Fill executes the procedure and closes its reader, after which the output parameter
            ' holds its value, so @showit is read only after this call.
            adapter.Fill(archivdaten)
            ' Example: @showit = 1 gives True and 0 gives False; a NULL output makes CInt throw,
            ' which the Catch wraps like any other error.
            wert = CInt(cmd.Parameters("@showit").Value)
            If wert Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' Any failure, such as a connection error, is rethrown with the procedure name in the
            ' message and the original exception kept as the inner exception.
            Throw New Exception("Dokument_Information_Wert::" & cmd.CommandText & "::Error occured." & ex.Message, ex)
        Finally
            cmd.Dispose()
            adapter.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Like show_MessageYesNo_ReplaceText, but the caller chooses the box style and gets an Integer
    ''' result.
    ''' </summary>
    Public Function show_standardmessage_ReplaceText(ByVal i As Integer, _
       ByVal typ As MsgBoxStyle, ByVal Text1 As String, ByVal Text2 As String) As Integer
        Dim Text As String = Get_Meldungstext(i)
        'Text1      = Bild bzw. Insert welches zur passendgemacht werden soll
        'Text2      = Bild bzw. Insert auf welches Text1 passend soll

        Text = Text.Replace("#1", Text1)
        Text = Text.Replace("#2", Text2)


        Return MsgBox(Text, typ)
    End Function
    ''' <summary>
    ''' Shows message 88 with its archive tokens filled for the given document id; the MsgBox result
    ''' is not passed back.
    ''' </summary>
    Public Function show_bcmessage(ByVal dokumentid As String)
        Dim Text As String = Get_Meldungstext(88)
        Text = parstext(Text, dokumentid)
        MsgBox(Text, MsgBoxStyle.Information)

    End Function

    ''' <summary>
    ''' Replaces the tokens &amp;Archiv&amp; and &amp;ArchivKZ&amp; in s with the Archiv and
    ''' ArchivKZ columns of the first row returned by dbo.sp_get_archivinfo for the document.
    ''' </summary>
    Function parstext(ByVal s As String, ByVal dokumentid As String) As String
        Dim wert As Integer
        Dim cmd As New System.Data.SqlClient.SqlCommand
        Dim archivdaten As New System.Data.DataTable
        Dim adapter As New System.Data.SqlClient.SqlDataAdapter(cmd)

        cmd.CommandText = "dbo.sp_get_archivinfo"
        cmd.CommandType = Data.CommandType.StoredProcedure
        cmd.Connection = Globals.conn.scoDBConnection
        Try

            'Eingabeparameter für sp festlegen
            cmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@dokumentid", System.Data.SqlDbType.VarChar, 22, System.Data.ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumentid))

            adapter.Fill(archivdaten)
            ' If the procedure returns no rows, Rows(0) throws, and the Catch wraps that like any
            ' other error.
            s = s.Replace("&Archiv&", archivdaten.Rows(0).Item("Archiv"))
            s = s.Replace("&ArchivKZ&", archivdaten.Rows(0).Item("ArchivKZ"))
            Return s
        Catch ex As Exception
            Throw New Exception("Dokument_Information_Wert::" & cmd.CommandText & "::Error occured." & ex.Message, ex)
        Finally
            cmd.Dispose()
            adapter.Dispose()
        End Try

    End Function
End Class
''' <summary>
''' Display settings for one table column; set Tabelle and Feld first, then call getspalte to fill
''' the remaining properties from MySpaltenTitel.
''' </summary>
Public Class Tabellenspalte
    Private m_table As String
    Private m_field As String
    Private m_spaltenname As String
    Private m_locked As Boolean
    Private m_Width As Integer
    Private m_Order As Integer
    Private m_alsHacken As Boolean
    Private m_tiptext As String

    Public Sub New()

    End Sub
    Property ColWith() As Integer
        Get
            Return m_Width
        End Get
        Set(ByVal strValue As Integer)
            m_Width = strValue
        End Set
    End Property
    Property Order() As Integer
        Get
            Return m_Order
        End Get
        Set(ByVal strValue As Integer)
            m_Order = strValue
        End Set
    End Property

    Property Tabelle() As String
        Get
            Return m_table
        End Get
        Set(ByVal strValue As String)
            m_table = strValue
        End Set
    End Property
    Property Feld() As String
        Get
            Return m_field
        End Get
        Set(ByVal strValue As String)
            m_field = strValue
        End Set
    End Property
    Property spaltenname() As String
        Get
            Return m_spaltenname
        End Get
        Set(ByVal strValue As String)
            m_spaltenname = strValue
        End Set
    End Property

    Property locked() As Boolean
        Get
            Return m_locked
        End Get
        Set(ByVal strValue As Boolean)
            m_locked = strValue
        End Set
    End Property

    Property AlsHacken() As Boolean
        Get
            Return m_alsHacken
        End Get
        Set(ByVal strValue As Boolean)
            m_alsHacken = strValue
        End Set
    End Property

    Property TipText() As String
        Get
            Return m_tiptext
        End Get
        Set(ByVal strValue As String)
            m_tiptext = strValue
        End Set
    End Property

    ''' <summary>
    ''' Each lookup scans Globals.Spalten by table and field; an exception in any step is swallowed,
    ''' so properties set before it keep their new values and the rest keep their old ones.
    ''' </summary>
    Public Function getspalte()
        Dim myspalten As MySpaltenTitel
        Try
            myspalten = New MySpaltenTitel
            spaltenname = myspalten.getspalte(Tabelle, Feld)
            locked = myspalten.getlock(Tabelle, Feld)
            ColWith = myspalten.getColWidth(Tabelle, Feld)
            Order = myspalten.getOrder(Tabelle, Feld)
            AlsHacken = myspalten.gethacken(Tabelle, Feld)
            TipText = myspalten.gettiptext(Tabelle, Feld)
        Catch

        End Try

    End Function
End Class
''' <summary>
''' Reads column settings from Globals.Spalten, matching column 1 against the table and column 2
''' against the field; columns 3 to 8 hold caption, lock, AlsHacken flag, width, order and tooltip.
''' </summary>
Public Class MySpaltenTitel

    Public Sub New()

    End Sub
    Public Function getspalte(ByVal tabelle As String, ByVal feld As String) As String
        Dim i As Integer
        ' Every getter loads the table only when it has no rows, so in practice the first call of
        ' any getter loads it for all of them.
        If Globals.Spalten.Rows.Count = 0 Then
            load_data()
        End If
        ' The loop never stops early, so when several rows match, the last one wins; with no match
        ' the function returns its type's default (Nothing, False or 0).
        For i = 0 To Globals.Spalten.Rows.Count - 1
            ' And evaluates both comparisons on every row, even when the table name already
            ' differs.
            If Globals.Spalten.Rows(i).Item(1) = tabelle And Globals.Spalten.Rows(i).Item(2) = feld Then
                getspalte = Globals.Spalten.Rows(i).Item(3)
            End If

        Next
    End Function
    Public Function getlock(ByVal tabelle As String, ByVal feld As String) As Boolean
        Dim i As Integer
        If Globals.Spalten.Rows.Count = 0 Then
            load_data()
        End If
        For i = 0 To Globals.Spalten.Rows.Count - 1
            If Globals.Spalten.Rows(i).Item(1) = tabelle And Globals.Spalten.Rows(i).Item(2) = feld Then
                getlock = Globals.Spalten.Rows(i).Item(4)
            End If

        Next
    End Function

    Public Function getColWidth(ByVal tabelle As String, ByVal feld As String) As Integer
        Dim i As Integer
        If Globals.Spalten.Rows.Count = 0 Then
            load_data()
        End If
        For i = 0 To Globals.Spalten.Rows.Count - 1
            If Globals.Spalten.Rows(i).Item(1) = tabelle And Globals.Spalten.Rows(i).Item(2) = feld Then
                getColWidth = Globals.Spalten.Rows(i).Item(6)
            End If

        Next

    End Function

    Public Function getOrder(ByVal tabelle As String, ByVal feld As String) As Integer
        Dim i As Integer
        If Globals.Spalten.Rows.Count = 0 Then
            load_data()
        End If
        For i = 0 To Globals.Spalten.Rows.Count - 1
            If Globals.Spalten.Rows(i).Item(1) = tabelle And Globals.Spalten.Rows(i).Item(2) = feld Then
                getOrder = Globals.Spalten.Rows(i).Item(7)
            End If

        Next

    End Function

    ''' <summary>
    ''' Returns Integer while Tabellenspalte.AlsHacken is Boolean; on assignment there, any nonzero
    ''' value becomes True.
    ''' </summary>
    Public Function gethacken(ByVal tabelle As String, ByVal feld As String) As Integer
        Dim i As Integer
        If Globals.Spalten.Rows.Count = 0 Then
            load_data()
        End If
        For i = 0 To Globals.Spalten.Rows.Count - 1
            If Globals.Spalten.Rows(i).Item(1) = tabelle And Globals.Spalten.Rows(i).Item(2) = feld Then
                gethacken = Globals.Spalten.Rows(i).Item(5)
            End If

        Next
    End Function

    Public Function gettiptext(ByVal tabelle As String, ByVal feld As String) As String
        Dim i As Integer

        If Globals.Spalten.Rows.Count = 0 Then
            load_data()
        End If
        For i = 0 To Globals.Spalten.Rows.Count - 1
            If Globals.Spalten.Rows(i).Item(1) = tabelle And Globals.Spalten.Rows(i).Item(2) = feld Then
                gettiptext = Globals.Spalten.Rows(i).Item(8)
            End If

        Next
    End Function
    ''' <summary>
    ''' Clears the rows of the current table before replacing Globals.Spalten with a fresh SelectAll
    ''' result, so any code still holding the old table object sees it empty.
    ''' </summary>
    Public Sub load_data()
        Dim clsSpalten As New ElneVex.edokadb.clsSpalten
        Globals.Spalten.Rows.Clear()
        clsSpalten.cpMainConnectionProvider = Globals.conn
        Globals.Spalten = clsSpalten.SelectAll

    End Sub
    
End Class
''' <summary>
''' Exposes the message lookup as gettext; each instance has its own message cache inherited from
''' MyMessage.
''' </summary>
Public Class MyText
    Inherits MyMessage
    Public Sub New()

    End Sub
    Public Function gettext(ByVal wert As Integer) As String
        Return Get_Meldungstext(wert)
    End Function
End Class


End Namespace
