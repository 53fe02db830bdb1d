Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports ElneVex.edokadb

''' <summary>
''' The partner lists of serial letters (edex_sb_partnerliste): a name, a description and the recipients, kept as the
''' XML of a table (one row per partner with the partner's address data, further columns are the list's own IDV
''' values). Partners are added by number or imported from an Excel sheet (first column, or "Partnernr", the partner
''' number). As a picker (New(True)) "Übernehmen" closes with OK and Partnerlistenr.
''' </summary>
Public Class frmSBPartnerlisten

    ''' <summary>
    ''' Set once by the constructor and never changed afterwards. The Übernehmen button and a
    ''' double-click on the list grid both check it before closing the form with OK.
    ''' </summary>
    Private m_auswahl As Boolean
    ''' <summary>
    ''' Number of the list shown in the detail fields, with 0 for a list not yet saved. Saving
    ''' inserts when it is 0 and updates otherwise. Deleting does nothing when it is 0, and
    ''' SelectionChanged compares against it to avoid reloading the same list.
    ''' </summary>
    Private m_partnerlistenr As Integer
    ''' <summary>
    ''' Bound to dgEmpfaenger, so rows added or removed there change this table. Partner_Hinzufuegen
    ''' can also add columns to it, and saving serialises it into the blob.
    ''' </summary>
    Private m_empfaenger As DataTable
    ''' <summary>
    ''' True while Listen_Laden rebinds and positions the list grid, so the SelectionChanged events
    ''' raised meanwhile are ignored. Listen_Laden then shows the chosen list itself, once.
    ''' </summary>
    Private m_laden As Boolean

    ''' <summary>
    ''' The parameterless form is the plain editor, without the Übernehmen button.
    ''' </summary>
    Public Sub New()
        Me.New(False)
    End Sub

    Public Sub New(ByVal auswahl As Boolean)
        InitializeComponent()
        m_auswahl = auswahl
    End Sub

    Public ReadOnly Property Partnerlistenr() As Integer
        Get
            Return m_partnerlistenr
        End Get
    End Property

    Private Sub frmSBPartnerlisten_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tsbAuswahl.Visible = m_auswahl
        ' Passing 0 asks for no particular list; the details then follow whatever row the grid
        ' makes current.
        Listen_Laden(0)
    End Sub

    Private Sub Listen_Laden(ByVal nr As Integer)
        Dim pl As New clsEdex_sb_partnerliste
        pl.cpMainConnectionProvider = conn
        Dim dt As DataTable = pl.SelectAll()
        pl.Dispose()
        ' The recipient blob is dropped from the grid's source; Liste_Anzeigen rereads it per list
        ' through SelectOne.
        If dt.Columns.Contains("empfaenger") Then dt.Columns.Remove("empfaenger")
        m_laden = True
        dgListen.DataSource = dt
        ' Pairs of a column name and its header. Array.IndexOf finds the name at an even index i
        ' and the header sits at i + 1, so "aktiv" at 6 gets "Aktiv" from 7; columns not named
        ' here are hidden.
        Dim titel() As String = {"partnerlistenr", "Nr", "bezeichnung", "Bezeichnung", "beschreibung", "Beschreibung", "aktiv", "Aktiv", "mutiert_am", "Mutiert am"}
        For Each c As DataGridViewColumn In dgListen.Columns
            Dim i As Integer = Array.IndexOf(titel, c.Name.ToLower)
            c.Visible = i >= 0
            If i >= 0 Then c.HeaderText = titel(i + 1)
        Next
        For Each r As DataGridViewRow In dgListen.Rows
            If CInt(r.Cells("partnerlistenr").Value) = nr Then dgListen.CurrentCell = r.Cells("bezeichnung")
        Next
        m_laden = False
        ' An empty grid leaves no current row, and the detail fields then show an empty new list.
        If dgListen.CurrentRow Is Nothing Then
            Liste_Anzeigen(0)
        Else
            Liste_Anzeigen(CInt(dgListen.CurrentRow.Cells("partnerlistenr").Value))
        End If
    End Sub

    Private Sub dgListen_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgListen.SelectionChanged
        If m_laden OrElse dgListen.CurrentRow Is Nothing Then Exit Sub
        Dim nr As Integer = CInt(dgListen.CurrentRow.Cells("partnerlistenr").Value)
        ' Cell moves within the same row also raise SelectionChanged. Skipping the reload for the
        ' list already shown keeps the unsaved edits in the detail fields.
        If nr <> m_partnerlistenr Then Liste_Anzeigen(nr)
    End Sub

    ''' <summary>The list nr in the detail fields and the recipient grid; 0 shows an empty new list.</summary>
    Private Sub Liste_Anzeigen(ByVal nr As Integer)
        m_partnerlistenr = nr
        txtBezeichnung.Text = ""
        txtBeschreibung.Text = ""
        chkAktiv.Checked = True
        m_empfaenger = Nothing
        If nr <> 0 Then
            Dim pl As New clsEdex_sb_partnerliste
            pl.cpMainConnectionProvider = conn
            pl.iPartnerlistenr = nr
            pl.SelectOne()
            txtBezeichnung.Text = If(pl.sBezeichnung.IsNull, "", pl.sBezeichnung.Value)
            txtBeschreibung.Text = If(pl.sBeschreibung.IsNull, "", pl.sBeschreibung.Value)
            ' A null Aktiv counts as active, the same default a new list gets.
            chkAktiv.Checked = pl.bAktiv.IsNull OrElse pl.bAktiv.Value
            If Not pl.blobEmpfaenger.IsNull Then m_empfaenger = Empfaenger_Lesen(pl.blobEmpfaenger.Value)
            pl.Dispose()
        End If
        ' Covers a new list, a null blob, and XML without a table.
        If m_empfaenger Is Nothing Then m_empfaenger = Empfaenger_Neu()
        dgEmpfaenger.DataSource = m_empfaenger
    End Sub

    ''' <summary>The recipients of a partner list (the XML its blob holds).</summary>
    Friend Shared Function Empfaenger_Lesen(ByVal b() As Byte) As DataTable
        Dim ds As New DataSet
        ' The schema written by Empfaenger_Bytes comes back with the data, so the columns are
        ' recreated even when the list has no rows.
        ds.ReadXml(New IO.MemoryStream(b))
        If ds.Tables.Count = 0 Then Return Nothing
        Return ds.Tables(0)
    End Function

    Private Shared Function Empfaenger_Bytes(ByVal t As DataTable) As Byte()
        Dim ds As New DataSet("Partnerliste")
        ' A copy is added because a DataTable belongs to at most one DataSet. m_empfaenger may
        ' already belong to the DataSet created by Empfaenger_Lesen, and it stays bound to the
        ' grid.
        ds.Tables.Add(t.Copy)
        Dim ms As New IO.MemoryStream
        ds.WriteXml(ms, XmlWriteMode.WriteSchema)
        Return ms.ToArray
    End Function

    ''' <summary>An empty recipient table with the columns sp_edex_sb_get_partnerdaten gives (as text, empty by default).</summary>
    Private Function Empfaenger_Neu() As DataTable
        Dim t As New DataTable("Empfaenger")
        ' Only the column layout of the procedure's result is used here; any rows returned for 0
        ' are ignored.
        For Each c As DataColumn In Partnerdaten(0).Columns
            ' Every column is text because Partner_Hinzufuegen stores each value, from the
            ' procedure or from a sheet, as its ToString.
            t.Columns.Add(c.ColumnName, GetType(String)).DefaultValue = ""
        Next
        Return t
    End Function

    Private Function Partnerdaten(ByVal nrpar00 As Integer) As DataTable
        Dim cmd As New SqlCommand("dbo.sp_edex_sb_get_partnerdaten", conn.scoDBConnection)
        Dim da As New SqlDataAdapter(cmd)
        Dim dt As New DataTable
        cmd.CommandType = CommandType.StoredProcedure
        Try
            cmd.Parameters.Add(New SqlParameter("@nrpar00", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, nrpar00))
            ' Fill opens a closed connection and closes it again, so no OpenConnection is needed
            ' here.
            da.Fill(dt)
            Return dt
        Finally
            cmd.Dispose()
            da.Dispose()
        End Try
    End Function

    ''' <summary>Adds the partner (with the IDV values of idv, a row of an imported sheet); False when there is no such partner.</summary>
    Private Function Partner_Hinzufuegen(ByVal nrpar00 As Integer, ByVal idv As DataRow, ByVal nrspalte As String) As Boolean
        ' Only the first row returned is used.
        Dim dt As DataTable = Partnerdaten(nrpar00)
        If dt.Rows.Count = 0 Then Return False
        Dim r As DataRow = m_empfaenger.NewRow
        For Each c As DataColumn In dt.Columns
            ' DBNull.ToString gives "", so null partner data becomes empty text.
            r(c.ColumnName) = dt.Rows(0)(c).ToString
        Next
        If Not idv Is Nothing Then
            For Each c As DataColumn In idv.Table.Columns
                ' The number column and any column that partner data already fills are skipped.
                ' With sheet columns Partnernr and Betrag, only Betrag is copied; a column new to
                ' the list gets "" in the rows already there.
                If c.ColumnName = nrspalte OrElse dt.Columns.Contains(c.ColumnName) Then Continue For
                If Not m_empfaenger.Columns.Contains(c.ColumnName) Then m_empfaenger.Columns.Add(c.ColumnName, GetType(String)).DefaultValue = ""
                r(c.ColumnName) = idv(c).ToString
            Next
        End If
        m_empfaenger.Rows.Add(r)
        Return True
    End Function

    Private Sub tsbNeu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbNeu.Click
        ' Clearing the selection leaves no list row highlighted while the new list is edited.
        dgListen.ClearSelection()
        Liste_Anzeigen(0)
        txtBezeichnung.Select()
    End Sub

    Private Sub tsbSpeichern_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSpeichern.Click
        If txtBezeichnung.Text.Trim = "" Then
            MsgBox("Bitte erfassen Sie eine Bezeichnung.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Commits a recipient cell still in edit mode into m_empfaenger before it is serialised.
        dgEmpfaenger.EndEdit()
        Dim pl As New clsEdex_sb_partnerliste
        pl.cpMainConnectionProvider = conn
        ' An existing list is read first, so columns not set below, such as Erstellt_am and
        ' Verwendung, keep their stored values on Update.
        If m_partnerlistenr <> 0 Then
            pl.iPartnerlistenr = m_partnerlistenr
            pl.SelectOne()
        Else
            pl.daErstellt_am = Now
            pl.iVerwendung = 0
            pl.iVerwendungcd = 0
        End If
        pl.sBezeichnung = txtBezeichnung.Text.Trim
        pl.sBeschreibung = txtBeschreibung.Text
        pl.bAktiv = chkAktiv.Checked
        pl.daMutiert_am = Now
        pl.iMutierer = MitarbeiterNr
        pl.blobEmpfaenger = New SqlBinary(Empfaenger_Bytes(m_empfaenger))
        Try
            conn.OpenConnection()
            If m_partnerlistenr = 0 Then
                pl.Insert()
                ' The number of the inserted row is taken over, so the reload below selects the
                ' new list and a second save updates it.
                m_partnerlistenr = pl.iPartnerlistenr.Value
            Else
                pl.Update()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            conn.CloseConnection(True)
            pl.Dispose()
        End Try
        ' Rebuilds the list grid and reselects the saved list, which also rereads its recipients
        ' from the database.
        Listen_Laden(m_partnerlistenr)
    End Sub

    Private Sub tsbLoeschen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbLoeschen.Click
        If m_partnerlistenr = 0 Then Exit Sub
        If MsgBox("Soll die Partnerliste '" & txtBezeichnung.Text & "' gelöscht werden?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
        Dim pl As New clsEdex_sb_partnerliste
        pl.cpMainConnectionProvider = conn
        pl.iPartnerlistenr = m_partnerlistenr
        Try
            conn.OpenConnection()
            pl.Delete()
        Finally
            conn.CloseConnection(True)
            pl.Dispose()
        End Try
        Listen_Laden(0)
    End Sub

    Private Sub tsbPartner_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbPartner.Click
        ' Cancel returns an empty string, which ends the handler below.
        Dim eingabe As String = InputBox("Partnernummer:", "Partner hinzufügen").Trim
        If eingabe = "" Then Exit Sub
        ' OrElse makes CInt run only on numeric input; both failures give the same message. The
        ' grid is not rebound because a manual add never adds columns.
        If Not IsNumeric(eingabe) OrElse Not Partner_Hinzufuegen(CInt(eingabe), Nothing, "") Then
            MsgBox("Der Partner " & eingabe & " ist nicht vorhanden.", MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub tsbEntfernen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbEntfernen.Click
        ' Removing a row from the bound grid also deletes it from m_empfaenger.
        For Each r As DataGridViewRow In dgEmpfaenger.SelectedRows
            dgEmpfaenger.Rows.Remove(r)
        Next
    End Sub

    Private Sub tsbImport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbImport.Click
        If ofdImport.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        Dim blatt As DataTable
        Try
            blatt = New XLSLib.clsXLSLib().Get_Excel(ofdImport.FileName, True)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try
        If blatt.Columns.Count = 0 Then Exit Sub
        ' Contains finds the column regardless of case. Reading back ColumnName gives the sheet's
        ' own spelling, such as "PARTNERNR", which Partner_Hinzufuegen compares case-sensitively
        ' to skip the number column.
        Dim nrspalte As String = If(blatt.Columns.Contains("Partnernr"), blatt.Columns("Partnernr").ColumnName, blatt.Columns(0).ColumnName)
        Dim fehlt As String = ""
        Cursor = Cursors.WaitCursor
        For Each r As DataRow In blatt.Rows
            Dim nr As String = r(nrspalte).ToString.Trim
            ' Blank number cells are skipped and not reported.
            If nr = "" Then Continue For
            ' Numbers that are not numeric or not found are collected one per line for a single
            ' message after the loop.
            If Not IsNumeric(nr) OrElse Not Partner_Hinzufuegen(CInt(nr), r, nrspalte) Then fehlt &= vbCrLf & nr
        Next
        Cursor = Cursors.Default
        dgEmpfaenger.DataSource = Nothing
        ' Binding Nothing first makes the grid generate its columns again, so columns added during
        ' the import appear.
        dgEmpfaenger.DataSource = m_empfaenger
        If fehlt <> "" Then MsgBox("Folgende Partner sind nicht vorhanden:" & fehlt, MsgBoxStyle.Information)
    End Sub

    Private Sub tsbAuswahl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbAuswahl.Click, dgListen.DoubleClick
        ' The double-click handler runs even when the button is hidden, hence the mode check. A
        ' list that was never saved has no number to hand back.
        If Not m_auswahl OrElse m_partnerlistenr = 0 Then Exit Sub
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub tsbSchliessen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSchliessen.Click
        ' Closing without setting DialogResult makes a ShowDialog caller see Cancel.
        Close()
    End Sub

End Class
