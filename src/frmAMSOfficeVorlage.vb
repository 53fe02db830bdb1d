' Copies field definitions that stored procedures return for an AMS Office template into new
' vorlagenfeld records tied to a document type. On load, the combo box is filled with templates.
' Import takes the chosen template and the Dokumenttypnr property, stores them in doktypnr and
' amsvorlagenr, and calls Inser_Vorlagenfelder. Button1 does the same for every template row that
' Generic_Select(4) returns and that has a matching document type. Both fields must be set before
' Inser_Vorlagenfelder runs, because Generic_Select(3) reads them as parameters.
Imports ElneVex.edokadb

Public Class frmAMSOfficeVorlage

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' A table the caller can hand in or read back; no code on this form fills it.
    ''' </summary>
    Public Property Vorlagenfleder() As DataTable
        Get
            Return m_vorlagenfelder
        End Get
        Set(ByVal Value As DataTable)
            m_vorlagenfelder = Value
        End Set
    End Property
    Private m_vorlagenfelder As DataTable
    Private m_dokumenttypnr As Integer
    ''' <summary>
    ''' Target document type for the Import button; the caller sets it before showing the dialog,
    ''' otherwise it stays 0.
    ''' </summary>
    Public Property Dokumenttypnr() As Integer
        Get
            Return m_dokumenttypnr
        End Get
        Set(ByVal Value As Integer)
            m_dokumenttypnr = Value
        End Set
    End Property

    Private Sub frmAMSOfficeVorlage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Wraps ComboBox1 so it shows "bezeichnung" and yields "officevorlagenr" as SelectedValue,
        ' loaded from the procedure called with @fnkt = 1.
        Me.mcbvorlagen = New MultiComboBox(ComboBox1)
        mcbvorlagen.DisplayColumnName = "bezeichnung"
        mcbvorlagen.ValueColumnName = "officevorlagenr"
        mcbvorlagen.Fill_Data(Generic_Select(1), False)

    End Sub
    Private Sub btnAbbruch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbbruch.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
    Private Function Generic_Select(ByVal typ As Integer) As DataTable
        Dim cmdSelect As New SqlClient.SqlCommand
        'Select Case Command Type
        Select Case typ
            Case 1
                cmdSelect.CommandText = "dbo.SP_AMS_OfficeVorlage"
            Case 2
                cmdSelect.CommandText = "dbo.SP_AMS_OfficeVorlage"
            Case 3
                cmdSelect.CommandText = "dbo.SP_AMS_Vorlagenfelder"
            Case 4
                cmdSelect.CommandText = "dbo.sp_ams_edoka"
        End Select

        cmdSelect.CommandType = CommandType.StoredProcedure
        Dim table As New DataTable
        Dim Adp As New SqlClient.SqlDataAdapter(cmdSelect)
        ' The adapter keeps a reference to the command, so setting the connection after the
        ' adapter is built still takes effect.
        cmdSelect.Connection = conn.scoDBConnection
        Select Case typ
            Case 1
                cmdSelect.Parameters.Add(New SqlClient.SqlParameter("@fnkt", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 1))
            Case 2
                cmdSelect.Parameters.Add(New SqlClient.SqlParameter("@fnkt", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 2))
                cmdSelect.Parameters.Add(New SqlClient.SqlParameter("@officevorlagenr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, mcbvorlagen.SelectedValue))
            Case 3
                cmdSelect.Parameters.Add(New SqlClient.SqlParameter("@officevorlagenr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, amsvorlagenr))
                cmdSelect.Parameters.Add(New SqlClient.SqlParameter("@dokumenttypnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, doktypnr))


        End Select
        Try
            ' Fill opens the connection if it is closed and returns it to its prior state; any
            ' error is rethrown with the procedure name prefixed.
            Adp.Fill(table)
            Return (table)
        Catch ex As Exception
            Throw New Exception("SP_AMS_OfficeVoralgen::Generic_Select::" & cmdSelect.CommandText & "::Error occured." & ex.Message, ex)
        Finally
            cmdSelect.Dispose()
            Adp.Dispose()
        End Try

    End Function

    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        ' Copied into fields because Generic_Select(3) reads these fields, not the property or the
        ' combo box.
        doktypnr = Dokumenttypnr
        amsvorlagenr = mcbvorlagen.SelectedValue
        Call Inser_Vorlagenfelder()
    End Sub
    Private Dokumentvorlagen As New DataTable
    Private doktyp As New edokadb.clsDokumenttyp
    Private doktypnr As Integer = 0
    Private amsvorlagenr As Integer = 0
    Private mcbvorlagen As New MultiComboBox()

    ''' <summary>
    ''' Reads the fields for amsvorlagenr/doktypnr and inserts one record per returned row, reusing
    ''' a single record object.
    ''' </summary>
    Private Sub Inser_Vorlagenfelder()
        Dim dttab As DataTable
        Dim zeile As Integer
        Dim tbd_vorlagenfeld As New edokadb.clsVorlagenfeld
        Dim my_key As New edokadb.clsMyKey_Tabelle
        Dim neuschlussel As Long
        dttab = Generic_Select(3)

        my_key.cpMainConnectionProvider = ElneVex.Globals.conn

        Try
            For zeile = 0 To dttab.Rows.Count - 1
                'hole neuschlussel
                neuschlussel = my_key.get_dbkey("vorlagenfeld")

                ' CInt throws on a key above Int32 range; the outer Catch then ends the loop.
                tbd_vorlagenfeld.iVorlagenfeldnr = New SqlTypes.SqlInt32(CInt(neuschlussel))
                tbd_vorlagenfeld.iDokumenttypnr = New SqlTypes.SqlInt32(doktypnr)
                tbd_vorlagenfeld.iVorlagenfeldregelnr = New SqlTypes.SqlInt32(dttab.Rows(zeile).Item("edoka_vorlagenfeldregelnr"))
                tbd_vorlagenfeld.sFeldname = New SqlTypes.SqlString(dttab.Rows(zeile).Item("office_feld"))
                tbd_vorlagenfeld.sBeginntextmarke = New SqlTypes.SqlString(dttab.Rows(zeile).Item("beginntextmarke"))
                tbd_vorlagenfeld.sEndetextmarke = New SqlTypes.SqlString(dttab.Rows(zeile).Item("endetextmarke"))
                tbd_vorlagenfeld.bAusstiegsmakro = New SqlTypes.SqlBoolean(CBool(dttab.Rows(zeile).Item("ausstiegsmakro")))
                tbd_vorlagenfeld.bEinstiegsmakro = New SqlTypes.SqlBoolean(CBool(dttab.Rows(zeile).Item("einstiegsmakro")))
                tbd_vorlagenfeld.bAktiv = New SqlTypes.SqlBoolean(CBool(dttab.Rows(zeile).Item("aktiv")))
                ' Fixed values per record: empty test data, mandant 1, the current employee as
                ' mutator, and the same current time for both timestamps.
                tbd_vorlagenfeld.sTestdaten = New SqlTypes.SqlString("")
                tbd_vorlagenfeld.iMandantnr = New SqlTypes.SqlInt32(1)
                tbd_vorlagenfeld.iMutierer = New SqlTypes.SqlInt32(ElneVex.Globals.MitarbeiterNr)
                tbd_vorlagenfeld.daErstellt_am = New SqlTypes.SqlDateTime(Now)
                tbd_vorlagenfeld.daMutiert_am = New SqlTypes.SqlDateTime(Now)
                tbd_vorlagenfeld.cpMainConnectionProvider = ElneVex.Globals.conn
                ' The connection is opened and closed around every single insert.
                ElneVex.Globals.conn.OpenConnection()

                Try
                    tbd_vorlagenfeld.Insert()
                Catch ex As Exception
                    ' A failed insert only shows a message; the loop goes on, and the key fetched
                    ' for that row is not reused.
                    MsgBox(ex.Message)
                End Try
                ElneVex.Globals.conn.CloseConnection(True)
            Next
        Catch ex As Exception
            ' Any other error, such as a missing column or a bad conversion, stops the remaining
            ' rows.
            MsgBox(ex.Message)
        Finally
            tbd_vorlagenfeld.Dispose()
            dttab.Dispose()
            my_key.Dispose()
        End Try
        ' Closes the dialog after every run, including each call from Button1's loop.
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Processes every template row returned by the parameterless procedure, checking each
        ' row's EDOKA document type first.
        Dokumentvorlagen = Generic_Select(4)
        doktyp.cpMainConnectionProvider = ElneVex.Globals.conn
        Dim i As Integer
        For i = 0 To Dokumentvorlagen.Rows.Count - 1
            doktyp.iDokumenttypnr = New SqlTypes.SqlInt32(Dokumentvorlagen.Rows(i).Item("edoka_dokumenttypnr"))
            Dim dokty As DataTable = doktyp.SelectOne
            ' Without a matching document type, the template is reported and skipped.
            If dokty.Rows.Count = 0 Then
                MsgBox("Kein EDOKA-Dokumenttyp für AMS_Office_Vorlage:" & Str(Dokumentvorlagen.Rows(i).Item("AMS_Vorlagenr")))
            Else
                amsvorlagenr = Dokumentvorlagen.Rows(i).Item("ams_vorlagenr")
                ' Sets both fields Inser_Vorlagenfelder depends on, taking the type number from
                ' the record just looked up.
                doktypnr = doktyp.iDokumenttypnr.Value
                Call Inser_Vorlagenfelder()
            End If
        Next
    End Sub
End Class
