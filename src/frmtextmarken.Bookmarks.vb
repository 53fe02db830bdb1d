Imports Microsoft.Office.Interop.Word

''' <summary>
''' The fields of a serial-letter template in Word. A standard field is a bookmark named by its beginntextmarke
''' (a second use gets "_1", "_2" ...); an IDV field (a column of the recipient list) is a document variable named
''' IDVPREFIX + column + "_09_" + n, the form Dokumente_Generieren takes apart for its I_09_ columns.
''' </summary>
Partial Public Class frmtextmarken

    Private Const IDVPREFIX As String = "TGEDKIDV_"
    Private Const KOPFZEILE As String = "TGEDKCompanyBBEB99"
    ''' <summary>Texts the bookmarks had before Insert_Value filled them, which Delete_Generierte_Bookmarks restores.</summary>
    Private m_vorlagentexte As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Private m_kopfzeile_gesetzt As Boolean

    Private Sub ucedit_insert_tm(ByVal Nr As Integer, ByVal Feldname As String, ByVal isfield As Boolean)
        Try
            Dim name As String
            Dim i As Integer = 0
            If isfield Then
                Do
                    i += 1
                    name = IDVPREFIX & Feldname & "_09_" & i.ToString
                Loop While Variable_vorhanden(name)
                objdoc.Variables.Add(name, "")
            Else
                name = Feldname
                Do While objdoc.Bookmarks.Exists(name)
                    i += 1
                    name = Feldname & "_" & i.ToString
                Loop
                objdoc.Bookmarks.Add(name, objword.Selection.Range)
            End If
            UsedFelder_Aktualisieren()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub ucedit_OnDelete_TM(ByVal TMName As String, ByVal isfield As Boolean)
        Try
            If isfield Then
                ' Word's Variable.Delete (late bound: the Word stand-in has no Delete).
                Dim v As Object = objdoc.Variables(TMName)
                v.Delete()
            ElseIf objdoc.Bookmarks.Exists(TMName) Then
                objdoc.Bookmarks(TMName).Delete()
            End If
            UsedFelder_Aktualisieren()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>dsempfaenger's UsedFelder after a field was inserted or deleted (ucedit's "Verwendete Felder").</summary>
    Private Sub UsedFelder_Aktualisieren()
        Dim dt As New DataTable("UsedFelder")
        get_usedfelder(dt)
        If dsempfaenger.Tables.Contains("UsedFelder") Then dsempfaenger.Tables.Remove("UsedFelder")
        dsempfaenger.Tables.Add(dt)
    End Sub

    Private Function Variable_vorhanden(ByVal name As String) As Boolean
        For Each v As Variable In objdoc.Variables
            If String.Equals(v.Name, name, StringComparison.OrdinalIgnoreCase) Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' The fields the open template uses: Nr (the standard field's number, 0 for an IDV field), Beginntextmarke (the
    ''' bookmark or variable), Endetextmarke, Feldname and Standardwert. Bookmarks that are no field are left out.
    ''' </summary>
    Private Sub get_usedfelder(ByRef dt As DataTable)
        If dt.TableName = "" Then dt.TableName = "UsedFelder"
        dt.Columns.Add("Nr", GetType(Integer))
        dt.Columns.Add("Beginntextmarke")
        dt.Columns.Add("Endetextmarke")
        dt.Columns.Add("Feldname")
        dt.Columns.Add("Standardwert")
        Dim std As DataTable = Get_Vorlagenfelder(0)
        For Each bm As Bookmark In objdoc.Bookmarks
            Dim feld As DataRow = Nothing
            For Each r As DataRow In std.Rows
                Dim tm As String = r("beginntextmarke").ToString
                If tm <> "" AndAlso (String.Equals(bm.Name, tm, StringComparison.OrdinalIgnoreCase) OrElse
                    (bm.Name.StartsWith(tm & "_", StringComparison.OrdinalIgnoreCase) AndAlso IsNumeric(bm.Name.Substring(tm.Length + 1)))) Then
                    feld = r
                    Exit For
                End If
            Next
            If Not feld Is Nothing Then
                dt.Rows.Add(feld("nr"), bm.Name, feld("endetextmarke"), feld("feldname"), bm.Range.Text)
            ElseIf bm.Name = KOPFZEILE Then
                dt.Rows.Add(33, bm.Name, "", bm.Name, "")
            End If
        Next
        For Each v As Variable In objdoc.Variables
            If v.Name.StartsWith(IDVPREFIX, StringComparison.OrdinalIgnoreCase) AndAlso v.Name.IndexOf("_09_", IDVPREFIX.Length) > 0 Then
                dt.Rows.Add(0, v.Name, "", v.Name.Substring(IDVPREFIX.Length, v.Name.IndexOf("_09_", IDVPREFIX.Length) - IDVPREFIX.Length), v.Value)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Puts a value into the document: Feldname is a column of the recipient data (F_09_..., whose bookmark
    ''' UsedFelder's TempFeldname names) or the name of the bookmark or variable itself.
    ''' </summary>
    Private Sub Insert_Value(ByVal Wert As Object, ByVal Feldname As String)
        Dim marke As String = Feldname
        If dsempfaenger.Tables.Contains("UsedFelder") AndAlso dsempfaenger.Tables("UsedFelder").Columns.Contains("TempFeldname") Then
            For Each r As DataRow In dsempfaenger.Tables("UsedFelder").Rows
                If r("TempFeldname").ToString = Feldname Then
                    marke = r("Beginntextmarke").ToString
                    Exit For
                End If
            Next
        End If
        Dim text As String = If(Wert Is Nothing OrElse IsDBNull(Wert), "", Wert.ToString)
        If objdoc.Bookmarks.Exists(marke) Then
            Dim rng As Range = objdoc.Bookmarks(marke).Range
            If Not m_vorlagentexte.ContainsKey(marke) Then m_vorlagentexte.Add(marke, rng.Text)
            rng.Text = text
            objdoc.Bookmarks.Add(marke, rng)
        ElseIf Variable_vorhanden(marke) Then
            objdoc.Variables(marke).Value = text
        End If
    End Sub

    ''' <summary>The header bookmark (field 33) where the generated header line goes, at the selection in the header.</summary>
    Private Sub set_headerbookmark()
        If objdoc.Bookmarks.Exists(KOPFZEILE) Then Exit Sub
        objdoc.Bookmarks.Add(KOPFZEILE, objword.Selection.Range)
        m_kopfzeile_gesetzt = True
    End Sub

    ''' <summary>Before the template is saved back: the filled bookmarks get their template texts again, the header bookmark goes.</summary>
    Private Sub Delete_Generierte_Bookmarks()
        For Each marke As String In m_vorlagentexte.Keys
            If objdoc.Bookmarks.Exists(marke) Then
                Dim rng As Range = objdoc.Bookmarks(marke).Range
                rng.Text = m_vorlagentexte(marke)
                objdoc.Bookmarks.Add(marke, rng)
            End If
        Next
        m_vorlagentexte.Clear()
        If m_kopfzeile_gesetzt AndAlso objdoc.Bookmarks.Exists(KOPFZEILE) Then objdoc.Bookmarks(KOPFZEILE).Delete()
        m_kopfzeile_gesetzt = False
    End Sub

End Class
