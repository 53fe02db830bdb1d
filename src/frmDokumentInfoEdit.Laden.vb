' Loads the document-info edit form, either for a new document or for an existing one. The Load
' handler picks the path by CreateDocument. The create path generates a key, loads defaults and
' resolves the owning partner. The edit path reads the document and partner records, fills dates,
' selectors and three grids, and stores snapshot copies in the WordLib instance w for processing
' after saving. On_Load is True while this runs, and afterwards the form is locked through
' bereiche_sperren when the document is closed or only its info may be edited. Option Strict Off
' lets the numeric, string and date values below convert implicitly.
Option Strict Off
Option Explicit On

Imports ElneVex.EDOKA.libenum
Imports C1.Win.C1Input
Imports C1.Win.C1TrueDBGrid


Partial Public Class frmDokumentInfoEdit
    Inherits System.Windows.Forms.Form

    Private daten As New DataTable
    Private dokumente As New DataTable
    ''' <summary>
    ''' Receives the Save_ snapshots (document, replacements, notes, values, cold index, history
    ''' status), which the edit path fills; the create path sets only save_historystatus, to 0.
    ''' </summary>
    Private w As New WordLib

    ''' <summary>
    ''' On the edit path this is overwritten with the id read back from the database record.
    ''' </summary>
    Public Property Dokumentid() As String
        Get
            Return m_dokumentid
        End Get
        Set(ByVal Value As String)
            m_dokumentid = Value
        End Set
    End Property


    Public Property Dokument_Ist_Abgeschlossen() As Boolean
        Get
            Return m_dokument_ist_abgeschlossen
        End Get
        Set(ByVal Value As Boolean)
            m_dokument_ist_abgeschlossen = Value
        End Set
    End Property

    Public Property Dokumentinfobearbeiten() As Boolean
        Get
            Return m_dokumentinfobearbeiten
        End Get
        Set(ByVal Value As Boolean)
            m_dokumentinfobearbeiten = Value
        End Set
    End Property

    Public Property BarcodeID() As String
        Get
            Return m_barcodeid
        End Get
        Set(ByVal Value As String)
            m_barcodeid = Value
        End Set
    End Property


    Public Property Dokumenttypnr() As Int64
        Get
            Return m_dokumenttypnr
        End Get
        Set(ByVal Value As Int64)
            m_dokumenttypnr = Value
        End Set
    End Property

    Public Property CreateDocument() As Boolean
        Get
            Return m_createdocument
        End Get
        Set(ByVal Value As Boolean)
            m_createdocument = Value
        End Set
    End Property

    Public Property Profilnr() As Int64
        Get
            Return m_profilnr
        End Get
        Set(ByVal Value As Int64)
            m_profilnr = Value
        End Set
    End Property

    Public Property Profile() As DataTable
        Get
            Return m_profile
        End Get
        Set(ByVal Value As DataTable)
            m_profile = Value
        End Set
    End Property

    ''' <summary>
    ''' Has no storage of its own: reading or writing it goes through Dokumentid, so both names
    ''' always hold the same m_dokumentid.
    ''' </summary>
    Public Property EditDokumentid() As String
        Get
            Return Me.Dokumentid
        End Get
        Set(ByVal Value As String)
            Me.Dokumentid = Value
        End Set

    End Property

    ''' <summary>
    ''' When already set before a new document is created, Load uses it directly instead of opening
    ''' the partner search.
    ''' </summary>
    Public Property Partnernr() As String
        Get
            Return m_Partnernr
        End Get
        Set(ByVal Value As String)
            m_Partnernr = Value
        End Set

    End Property
    Public Property NurDokinfo() As Boolean
        Get
            Return m_NurDokInfo
        End Get
        Set(ByVal Value As Boolean)
            m_NurDokInfo = Value
        End Set

    End Property

    ''' <summary>
    ''' The edit path sets these selectors' SelectedValue from the document record; bereiche_sperren
    ''' disables mcbverantwortlich and mcbstatus.
    ''' </summary>
    Private WithEvents mcbverantwortlich As New MultiComboBox
    Private WithEvents mcbunterschriftlinks As New MultiComboBox
    Private WithEvents mcbunterschriftrechts As New MultiComboBox
    Private WithEvents mcbpostzustellung As New MultiComboBox
    Private WithEvents mcbkube As New MultiComboBox
    Private WithEvents mcbstatus As New MultiComboBox


    ''' <summary>
    ''' Receives the responsible person only when the document is not marked as KuBe-responsible;
    ''' otherwise mcbkube gets that value.
    ''' </summary>
    Private WithEvents mcbzust As New MultiComboBox


    ''' <summary>
    ''' Filled through refresh_team; when the stored team cannot be selected, the first entry is
    ''' used.
    ''' </summary>
    Private WithEvents mcbteam As New MultiComboBox


    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Runs one of the two load paths, then the barcode check, resets On_Load, optionally locks the
    ''' form, and only then loads the index mutation and Mitarbeiter data.
    ''' </summary>
    Private Sub frmDokumentbearbeitung_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        TabControl1.TabPages(TabControl1.TabPages.Count - 1).Visible = False

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        ' Stays True through both load paths and the barcode lookup, and is reset before
        ' bereiche_sperren, load_indexmutation and load_Mitarbeiter run.
        On_Load = True

        If CreateDocument Then
            '===> Neues Dokument erstellen.
            Formular_Laden_Create_Document()

            'Aktualisieren Feldinhalt Partner
            If Partnernr <> "" Then
                ' The partner must be permitted for this document type and the current
                ' MitarbeiterNr; if not, standard message 30 is shown and the form is closed.
                If DivFnkt.Ist_Berechtigt(Dokumenttypnr, MitarbeiterNr, Partnernr, "", 2, 0, 0, 0) Then
                    Dim frm_Partnersuche As New FrmPartnersuche
                    frm_Partnersuche.Dokumenterstellen = True
                    frm_Partnersuche.Partner_Suche(Partnernr, 1)
                    ' Str adds a leading space for non-negative numbers, so partner 1234 with
                    ' short name "Muster" shows as " 1234 Muster".
                    txtPartnerInhaber.Text = Str(frm_Partnersuche.PartnerNr) & " " & frm_Partnersuche.PartnerKurzbezeichnnung
                    txtPartnerInhaberNr.Text = frm_Partnersuche.PartnerNr
                    txtPartnerZusteller.Text = get_partnerzusteller(frm_Partnersuche.PartnerNr)
                    TabControl2.Enabled = True
                    frm_Partnersuche.Dispose()
                Else
                    MyMsg.show_standardmessage(30, MsgBoxStyle.Critical)
                    Me.Close()
                End If
            Else
                ' Without a given partner, the button's own click handler is reused so the user
                ' picks one.
                btnPartnerInhaber_Click(sender, e)
            End If
            ' Val turns the shown partner number back into a number; for an EDOKA_Interessent the
            ' KuBe selector is preset to the current MitarbeiterNr.
            If DivFnkt.PartnerTyp(Val(txtPartnerInhaberNr.Text)) = EDOKA.clsDivFnkt.ENUM_Partnertyp.EDOKA_Interessent Then
                cbKube.SelectedValue = MitarbeiterNr
            End If


        Else
            '===> Dokumentinformationen bearbeiten.
            Formular_laden_Edit_Document()

            Dim dtb As New DataTable
            dtb = Generic_Select(11) 'Barcode abholen
            If dtb.Rows.Count > 0 Then
                ' Only the first column of the first row is used; Str then LTrim turns 4711 into "
                ' 4711" and then "4711". With no rows, BarcodeID keeps its previous value.
                BarcodeID = LTrim(Str(dtb.Rows(0).Item(0)))
            End If
            dtb.Dispose()

        End If

        ' The value-display checkbox is hidden once a barcode exists or when
        ' Dokumentinfobearbeiten is set.
        If BarcodeID <> "" Or Dokumentinfobearbeiten = True Then
            cdokumentwerteanzeigen.Visible = False
        Else
            cdokumentwerteanzeigen.Visible = True
        End If

        On_Load = False

        ' Closed documents and info-only editing both end with the same locked form.
        If Dokument_Ist_Abgeschlossen Or NurDokinfo Then
            bereiche_sperren()
        End If

        Me.Cursor = System.Windows.Forms.Cursors.Default


        load_indexmutation()

        load_Mitarbeiter()
    End Sub

    ''' <summary>
    ''' Attaches tooltip texts, looked up by number through MyTxt.gettext, to three controls.
    ''' </summary>
    Private Sub settooltip()
        Dim mytooltip As New ToolTip
        mytooltip.SetToolTip(cbmoeglicheStati, MyTxt.gettext(22000))
        mytooltip.SetToolTip(btnPartnerInhaber, MyTxt.gettext(22001))
        mytooltip.SetToolTip(Button1, MyTxt.gettext(22002))
    End Sub
    ''' <summary>
    ''' Disables the partner button, the group boxes, the permission panel, the responsible and
    ''' status selectors and the value grid, and hides the value checkbox again.
    ''' </summary>
    Private Sub bereiche_sperren()
        btnPartnerInhaber.Enabled = False
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        GroupBox3.Enabled = False
        GroupBox4.Enabled = False
        GroupBox5.Enabled = False
        GroupBox10.Enabled = False
        GroupBox11.Enabled = False
        GroupBox12.Enabled = False
        GroupBox9.Enabled = False
        Button2.Enabled = False
        pnlBerechtigungen.Enabled = False
        cbVerantwortlich.Enabled = False
        mcbverantwortlich.Enabled = False
        cbdokumentstatus.Enabled = False
        mcbstatus.Enabled = False
        DokWertList.Enabled = False
        cdokumentwerteanzeigen.Visible = False
    End Sub

    ''' <summary>
    ''' Reads the document record through clsDokument on the shared conn, fills header fields and
    ''' dates, and returns early for closed or info-only documents. Otherwise it goes on to the
    ''' selectors, the replacement, note and value grids, and the Save_ snapshots in w.
    ''' </summary>
    Private Sub Formular_laden_Edit_Document()
        'Lade Dokumentinformationen  auf Formular

        Dim dok2 As ElneVex.edokadb.clsDokument = New ElneVex.edokadb.clsDokument

        dok2.cpMainConnectionProvider = conn
        conn.OpenConnection()
        dok2.sDokumentid = Me.EditDokumentid
        dok2.SelectOne()
        'Speichern Word-Dokument Varaiable

        '==> Notwendig für Dokumentverarbeitung nach dem Speichern in der Datenbank
        dok2.cpMainConnectionProvider = conn
        dok2.sDokumentid = Me.EditDokumentid
        ' On this path NewDokumentID equals the edited id, whereas the create path generates a
        ' fresh key.
        Me.NewDokumentID = Me.EditDokumentid
        ' The numeric partner number is converted to a string implicitly.
        Me.Partnernr = dok2.iNrpar00.Value

        dok2.SelectOne()
        Me.Doktype = dok2.iDokumenttypnr.Value
        ' SelectOne is called a third time here; its return value becomes the saved document
        ' snapshot.
        w.Save_Dokument = dok2.SelectOne()
        Me.Dokumenttypnr = dok2.iDokumenttypnr.Value
        Me.Dokumentid = dok2.sDokumentid.Value
        Me.Aktueller_Dokumentverantwortlicher = dok2.iVerantwortlich.Value

        'Laden Combo-Boxes....
        Load_Defaults()

        '===> Lade Inhaber - Daten
        Dim Partner As New ElneVex.edokadb.clsPartner
        Partner.cpMainConnectionProvider = conn
        ' The partner key is taken from the document record just read.
        Partner.iNRPAR00 = dok2.iNrpar00
        Partner.SelectOne()

        txtPartnerInhaber.Text = Str(Partner.iNRPAR00.Value) & " " & Partner.sBKPAR00.Value
        txtPartnerInhaberNr.Text = Partner.iNRPAR00.Value

        txtPartnerZusteller.Text = get_partnerzusteller(Partner.iNRPAR00.Value)
        Partner.Dispose()
        ' The connection is closed here; the fields below come from values already held by dok2.
        conn.CloseConnection(True)
        ' If either value cannot be read, the text boxes are left as they were.
        Try
            txtBemerkung.Text = dok2.sBemerkung.Value
            txtBezeichnung.Text = dok2.sBezeichnung.Value
        Catch
        End Try
        Try 'Datum
            ' "01.01.1900" marks an unset date. It and any read or conversion error both leave the
            ' picker empty (DBNull).
            If dok2.daTermin.Value = "01.01.1900" Then
                DateTimePicker2.ResetText()
                DateTimePicker2.Value = System.DBNull.Value
            Else
                DateTimePicker2.Value = dok2.daTermin.Value
            End If

        Catch ex As Exception
            DateTimePicker2.Value = System.DBNull.Value
        End Try

        Try 'Datum
            If dok2.daErinnerungam.Value = "01.01.1900" Then
                DateErinnerung.ResetText()
                DateErinnerung.Value = System.DBNull.Value
            Else
                DateErinnerung.Value = dok2.daErinnerungam.Value
            End If

        Catch ex As Exception
            DateErinnerung.Value = System.DBNull.Value
        End Try

        ' Stops after the header fields. The selectors, grids and later snapshots stay unloaded,
        ' and dok2 must be disposed here because the Dispose further down is not reached.
        If Dokument_Ist_Abgeschlossen Or NurDokinfo Then 'Dokument ist abgeschlossen Daten zuweisen
            dok2.Dispose()
            Exit Sub
        End If

        ' ii is used as a shared scratch variable for every selector value below.
        ii = dok2.iPostzustellung.Value
        mcbpostzustellung.SelectedValue = ii
        If dok2.bZustaendig_kube.Value Then
            ii = dok2.iZustaendiger.Value
            mcbkube.SelectedValue = ii
        Else
            ii = dok2.iZustaendiger.Value
            mcbzust.SelectedValue = ii
        End If

        ii = dok2.iVerantwortlich.Value
        mcbverantwortlich.SelectedValue = ii
        ' saveverantwortlicher and savestatus keep the values as loaded.
        saveverantwortlicher = ii

        savestatus = dok2.iStatusnr.Value
        ii = dok2.iUnterschriftlinks.Value
        mcbunterschriftlinks.SelectedValue = ii

        ii = dok2.iUnterschriftrechts.Value
        mcbunterschriftrechts.SelectedValue = ii

        cGesperrt.Checked = dok2.bGesperrt.Value
        txtBemerkung.Text = dok2.sBemerkung.Value
        txtBezeichnung.Text = dok2.sBezeichnung.Value
        ' The two responsibility radio buttons are set to opposite values from the same flag, so
        ' exactly one is checked.
        rbZustaendigKube.Checked = dok2.bZustaendig_kube.Value
        cvertraulich.Checked = dok2.bVertraulich.Value
        txtZustelladresse.Text = dok2.sZustelladresse.Value
        txtAnredeZusteller.Text = dok2.sAnredezustelladresse.Value
        RBZustaendigZustaendiger.Checked = Not (dok2.bZustaendig_kube.Value)
        ' teamzustaendig is assigned before refresh_team is called, and the team value is selected
        ' only after that call.
        teamzustaendig = dok2.iZustaendiger.Value

        refresh_team()
        Try 'Team
            mcbteam.SelectedValue = dok2.iMutierertieam.Value
        Catch
            mcbteam.SelectedIndex = 0
        End Try

        Try 'Datum
            ' Falls back to Now; this must run before the archive date, which falls back to this
            ' picker's value.
            DateTimePicker1.Value = dok2.daErstellungsdatum.Value
        Catch
            DateTimePicker1.Value = Now
        End Try

        Try 'Datum
            DateTimePicker3.Value = dok2.daArchivierungsdatum.Value
        Catch
            DateTimePicker3.Value = DateTimePicker1.Value
        End Try

        dok2.Dispose() 'Instanz wieder frei geben

        '==> Dokumentersetzen
        Dokumentersetzen = Dokumentersetzen_Laden()
        w.save_dokumentersetzen = Dokumentersetzen_Laden()

        ColdList.DataSource = Dokumentersetzen
        DivFnkt.SpaltenTitel_Aktualisieren(ColdList, Dokumentersetzen, "dokumentersetzen")

        '==> Notizen
        Notizen = Notizen_Laden()
        ' Same pattern as above: the Notizlist grid and w.Save_Notizen use separate tables.
        w.Save_Notizen = Notizen_Laden()

        Notizlist.DataSource = Notizen
        DivFnkt.SpaltenTitel_Aktualisieren(Notizlist, Notizen, "notizen")

        '==> Dokumentwerte anzeigen

        w.Save_Dokumentwerte = Generic_Select(10)
        ' Removing all tables first guarantees that Tables(0) below is the freshly loaded value
        ' list.
        DataSet1.Clear()
        DataSet1.Tables.Clear()

        DataSet1.Tables.Add(DokumentwertListe_laden)

        DokWertList.DataSource = DataSet1
        DokWertList.DataMember = DataSet1.Tables(0).TableName

        ' Only the first three columns stay visible: 0 at width 110, 1 as a locked checkbox at
        ' width 50, and 2 at width 160.
        For i = 3 To DokWertList.Columns.Count - 1
            DokWertList.Splits(0).DisplayColumns(i).Visible = False
        Next

        DokWertList.Splits(0).DisplayColumns(0).Width = 110
        DokWertList.Splits(0).DisplayColumns(1).Width = 50


        DokWertList.Columns(1).ValueItems.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.CheckBox
        DokWertList.Splits(0).DisplayColumns(1).Locked = True
        DokWertList.Splits(0).DisplayColumns(2).Width = 160
        ' Closes the connection again before the cold-index snapshot is read.
        conn.CloseConnection(True)
        w.Save_ColdIndex = Generic_Select(9)

        '===> Dokumentwerte anzeigen Ende

        TabControl2.Enabled = True
        Dim dt_SaveHistorystatus As DataTable
        dt_SaveHistorystatus = Generic_Select(12)

        ' Takes the first column of the first row, so Generic_Select(12) must return at least one
        ' row or this line throws.
        w.save_historystatus = dt_SaveHistorystatus.Rows(0).Item(0)
        dt_SaveHistorystatus.Dispose()

    End Sub
    ''' <summary>
    ''' Runs the stored procedure on the shared connection. SqlDataAdapter.Fill opens and closes the
    ''' connection itself if it is closed. Errors are rethrown with the procedure name prefixed, and
    ''' command and adapter are always disposed while the returned table lives on.
    ''' </summary>
    Private Function Dokumentersetzen_Laden() As DataTable

        Dim cmd = New SqlClient.SqlCommand
        Dim dta As New DataTable
        Dim da As New SqlClient.SqlDataAdapter(cmd)

        cmd.CommandText = "dbo.sp_dokumentersetzen_select"
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Connection = conn.scoDBConnection

        Try
            If CreateDocument = True Then
                ' A new document has no id yet, so an empty @dokumentid (varchar 22) is sent.
                cmd.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, ""))
            Else
                cmd.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Dokumentid))
            End If


            da.Fill(dta)

            Return dta

        Catch ex As System.Exception
            Throw New Exception("Dokument_Information_Wert::" & cmd.CommandText & "::Error occured." & ex.Message, ex)
        Finally
            cmd.Dispose()
            da.Dispose()

        End Try
    End Function

    ''' <summary>
    ''' Same shape as Dokumentersetzen_Laden: empty id when creating, otherwise Dokumentid; failures
    ''' are wrapped with the procedure name.
    ''' </summary>
    Private Function Notizen_Laden() As DataTable

        Dim cmd = New SqlClient.SqlCommand
        Dim dta As New DataTable
        Dim da As New SqlClient.SqlDataAdapter(cmd)

        cmd.CommandText = "dbo.SP_Dokument_Notizen_select"
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Connection = conn.scoDBConnection

        Try
            If CreateDocument = True Then
                cmd.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, ""))
            Else
                cmd.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Dokumentid))
            End If


            da.Fill(dta)

            Return dta

        Catch ex As System.Exception
            Throw New Exception("Dokument_Information_Wert::" & cmd.CommandText & "::Error occured." & ex.Message, ex)

        Finally
            cmd.Dispose()
            da.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Has no As clause, so it returns Object; callers receive the filled DataTable late-bound.
    ''' </summary>
    Private Function Dokumentzuordnungen_Laden()

        Dim cmd = New SqlClient.SqlCommand
        Dim dta As New DataTable
        Dim da As New SqlClient.SqlDataAdapter(cmd)

        cmd.CommandText = "dbo.SP_Dokumentzuordnungen_select"
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Connection = conn.scoDBConnection

        Try
            If CreateDocument = True Then
                cmd.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, ""))
            Else
                cmd.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Dokumentid))
            End If


            da.Fill(dta)

            Return dta

        Catch ex As System.Exception
            Throw New Exception("Dokument_Information_Wert::" & cmd.CommandText & "::Error occured." & ex.Message, ex)
        Finally
            cmd.Dispose()
            da.Dispose()
        End Try
    End Function

    Private Function Dokumentinfomeldungen_laden()

        Dim cmd = New SqlClient.SqlCommand
        Dim dta As New DataTable
        Dim da As New SqlClient.SqlDataAdapter(cmd)

        cmd.CommandText = "dbo.SP_Dokumentinfomeldung_select"
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Connection = conn.scoDBConnection

        Try
            If CreateDocument = True Then
                cmd.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, ""))
                cmd.Parameters.Add(New SqlClient.SqlParameter("@dokumenttypnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Dokumenttypnr))
            Else
                cmd.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Dokumentid))
                cmd.Parameters.Add(New SqlClient.SqlParameter("@dokumenttypnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 0))

            End If
            da.Fill(dta)

            Return dta

        Catch ex As System.Exception
            MsgBox(ex.Message)
            Throw New Exception("Dokumentinfomeldung_Wert::" & cmd.CommandText & "::Error occured." & ex.Message, ex)
        Finally
            cmd.Dispose()
            da.Dispose()

        End Try
    End Function

    Private Function DokumentwertListe_laden() As DataTable

        Dim cmd = New SqlClient.SqlCommand
        Dim dta As New DataTable
        Dim da As New SqlClient.SqlDataAdapter(cmd)

        cmd.CommandText = "dbo.SP_Dokumentbearbeitung_Dokumentwerte"
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Connection = conn.scoDBConnection

        Try
            cmd.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Me.Dokumentid))
            cmd.Parameters.Add(New SqlClient.SqlParameter("@dokumenttypnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Me.Dokumenttypnr))
            cmd.Parameters.Add(New SqlClient.SqlParameter("@CreateNew", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 0))

            da.Fill(dta)

            Return dta

        Catch ex As System.Exception
            Throw New Exception("Dokument_Information_Wert::" & cmd.CommandText & "::Error occured." & ex.Message, ex)

        Finally
            cmd.Dispose()
            da.Dispose()

        End Try
    End Function

    ''' <summary>
    ''' Reads no document record: it generates a new key through DivFnkt.Generate_Key, loads the
    ''' defaults and starts the history status at 0.
    ''' </summary>
    Private Sub Formular_Laden_Create_Document()
        NewDokumentID = DivFnkt.Generate_Key
        Load_Defaults()
        w.save_historystatus = 0

    End Sub

End Class
