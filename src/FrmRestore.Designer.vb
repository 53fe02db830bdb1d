<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmRestore
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents SqlDataAdapter1 As System.Data.SqlClient.SqlDataAdapter
    Friend WithEvents SqlSelectCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlInsertCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlUpdateCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlDeleteCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlConnection1 As System.Data.SqlClient.SqlConnection
    Friend WithEvents DataSet1 As System.Data.DataSet
    Friend WithEvents Button1 As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.SqlDataAdapter1 = New System.Data.SqlClient.SqlDataAdapter
        Me.SqlDeleteCommand1 = New System.Data.SqlClient.SqlCommand
        Me.SqlConnection1 = New System.Data.SqlClient.SqlConnection
        Me.SqlInsertCommand1 = New System.Data.SqlClient.SqlCommand
        Me.SqlSelectCommand1 = New System.Data.SqlClient.SqlCommand
        Me.SqlUpdateCommand1 = New System.Data.SqlClient.SqlCommand
        Me.DataSet1 = New System.Data.DataSet
        Me.Button1 = New System.Windows.Forms.Button
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(432, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Bitte warten Sie, bis die Änderungen auf der Datenbank rückgängig gemacht wurden." & _
            ""
        '
        'SqlDataAdapter1
        '
        Me.SqlDataAdapter1.DeleteCommand = Me.SqlDeleteCommand1
        Me.SqlDataAdapter1.InsertCommand = Me.SqlInsertCommand1
        Me.SqlDataAdapter1.SelectCommand = Me.SqlSelectCommand1
        Me.SqlDataAdapter1.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "dokument", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("dokumentid", "dokumentid"), New System.Data.Common.DataColumnMapping("mitarbeiternr", "mitarbeiternr"), New System.Data.Common.DataColumnMapping("mitarbeiternr1", "mitarbeiternr1"), New System.Data.Common.DataColumnMapping("nrpar00", "nrpar00"), New System.Data.Common.DataColumnMapping("dokumentidn", "dokumentidn"), New System.Data.Common.DataColumnMapping("dokumentname", "dokumentname"), New System.Data.Common.DataColumnMapping("ersteller", "ersteller"), New System.Data.Common.DataColumnMapping("erstellerteam", "erstellerteam"), New System.Data.Common.DataColumnMapping("erstelltam", "erstelltam"), New System.Data.Common.DataColumnMapping("mutierer", "mutierer"), New System.Data.Common.DataColumnMapping("mutierertieam", "mutierertieam"), New System.Data.Common.DataColumnMapping("mutiertam", "mutiertam"), New System.Data.Common.DataColumnMapping("speicherort", "speicherort"), New System.Data.Common.DataColumnMapping("gesperrt", "gesperrt"), New System.Data.Common.DataColumnMapping("gesperrt_durch", "gesperrt_durch"), New System.Data.Common.DataColumnMapping("gesperrtam", "gesperrtam"), New System.Data.Common.DataColumnMapping("bezeichnung", "bezeichnung"), New System.Data.Common.DataColumnMapping("bemerkung", "bemerkung"), New System.Data.Common.DataColumnMapping("auserstuebernahme", "auserstuebernahme"), New System.Data.Common.DataColumnMapping("dokumenttypnr", "dokumenttypnr"), New System.Data.Common.DataColumnMapping("unvollstaendig", "unvollstaendig"), New System.Data.Common.DataColumnMapping("bemerkunguvm", "bemerkunguvm"), New System.Data.Common.DataColumnMapping("bereit_zur_archivierung", "bereit_zur_archivierung"), New System.Data.Common.DataColumnMapping("ausgangsarchiviert", "ausgangsarchiviert"), New System.Data.Common.DataColumnMapping("datum_ausgangsarchivierung", "datum_ausgangsarchivierung"), New System.Data.Common.DataColumnMapping("ma_ausgangsarchivierung", "ma_ausgangsarchivierung"), New System.Data.Common.DataColumnMapping("zu_retournieren", "zu_retournieren"), New System.Data.Common.DataColumnMapping("eingangsarchiviert", "eingangsarchiviert"), New System.Data.Common.DataColumnMapping("datum_eingangsarchivierung", "datum_eingangsarchivierung"), New System.Data.Common.DataColumnMapping("ma_eingangsarchivierung", "ma_eingangsarchivierung"), New System.Data.Common.DataColumnMapping("status_edoka_batch_ausgang", "status_edoka_batch_ausgang"), New System.Data.Common.DataColumnMapping("status_edoka_batch_eingang", "status_edoka_batch_eingang"), New System.Data.Common.DataColumnMapping("loeschgrund", "loeschgrund"), New System.Data.Common.DataColumnMapping("coldstatus", "coldstatus"), New System.Data.Common.DataColumnMapping("versandadresse", "versandadresse"), New System.Data.Common.DataColumnMapping("barcodenr", "barcodenr"), New System.Data.Common.DataColumnMapping("colddokumentid", "colddokumentid"), New System.Data.Common.DataColumnMapping("amsdokument", "amsdokument"), New System.Data.Common.DataColumnMapping("verantwortlich", "verantwortlich"), New System.Data.Common.DataColumnMapping("zustaendiger", "zustaendiger"), New System.Data.Common.DataColumnMapping("unterschriftlinks", "unterschriftlinks"), New System.Data.Common.DataColumnMapping("unterschriftrechts", "unterschriftrechts"), New System.Data.Common.DataColumnMapping("postzustellung", "postzustellung"), New System.Data.Common.DataColumnMapping("aktiv", "aktiv"), New System.Data.Common.DataColumnMapping("statusnr", "statusnr"), New System.Data.Common.DataColumnMapping("zustaendig_kube", "zustaendig_kube"), New System.Data.Common.DataColumnMapping("zustelladresse", "zustelladresse"), New System.Data.Common.DataColumnMapping("vertraulich", "vertraulich"), New System.Data.Common.DataColumnMapping("erstellungsdatum", "erstellungsdatum"), New System.Data.Common.DataColumnMapping("archivierungsdatum", "archivierungsdatum"), New System.Data.Common.DataColumnMapping("termin", "termin"), New System.Data.Common.DataColumnMapping("mutiererteam", "mutiererteam"), New System.Data.Common.DataColumnMapping("anredezustelladresse", "anredezustelladresse")})})
        Me.SqlDataAdapter1.UpdateCommand = Me.SqlUpdateCommand1
        '
        'SqlDeleteCommand1
        '
        Me.SqlDeleteCommand1.CommandText = "[pv_dokument_delete]"
        Me.SqlDeleteCommand1.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlDeleteCommand1.Connection = Me.SqlConnection1
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@RETURN_VALUE", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, 0, 0, "", System.Data.DataRowVersion.Current, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_dokumentid", System.Data.SqlDbType.VarChar, 22, System.Data.ParameterDirection.Input, False, 0, 0, "dokumentid", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_aktiv", System.Data.SqlDbType.Bit, 1, System.Data.ParameterDirection.Input, False, 0, 0, "aktiv", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_amsdokument", System.Data.SqlDbType.Bit, 1, System.Data.ParameterDirection.Input, False, 0, 0, "amsdokument", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_anredezustelladresse", System.Data.SqlDbType.VarChar, 255, System.Data.ParameterDirection.Input, False, 0, 0, "anredezustelladresse", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_archivierungsdatum", System.Data.SqlDbType.DateTime, 8, System.Data.ParameterDirection.Input, False, 0, 0, "archivierungsdatum", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_auserstuebernahme", System.Data.SqlDbType.Bit, 1, System.Data.ParameterDirection.Input, False, 0, 0, "auserstuebernahme", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_ausgangsarchiviert", System.Data.SqlDbType.Bit, 1, System.Data.ParameterDirection.Input, False, 0, 0, "ausgangsarchiviert", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_barcodenr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, 0, 0, "barcodenr", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_bemerkung", System.Data.SqlDbType.VarChar, 255, System.Data.ParameterDirection.Input, False, 0, 0, "bemerkung", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_bemerkunguvm", System.Data.SqlDbType.VarChar, 255, System.Data.ParameterDirection.Input, False, 0, 0, "bemerkunguvm", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_bereit_zur_archivierung", System.Data.SqlDbType.Bit, 1, System.Data.ParameterDirection.Input, False, 0, 0, "bereit_zur_archivierung", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_bezeichnung", System.Data.SqlDbType.VarChar, 255, System.Data.ParameterDirection.Input, False, 0, 0, "bezeichnung", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_colddokumentid", System.Data.SqlDbType.VarChar, 255, System.Data.ParameterDirection.Input, False, 0, 0, "colddokumentid", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_coldstatus", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, 0, 0, "coldstatus", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_datum_ausgangsarchivierung", System.Data.SqlDbType.DateTime, 8, System.Data.ParameterDirection.Input, False, 0, 0, "datum_ausgangsarchivierung", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_datum_eingangsarchivierung", System.Data.SqlDbType.DateTime, 8, System.Data.ParameterDirection.Input, False, 0, 0, "datum_eingangsarchivierung", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_dokumentidn", System.Data.SqlDbType.VarChar, 20, System.Data.ParameterDirection.Input, False, 0, 0, "dokumentidn", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_dokumentname", System.Data.SqlDbType.VarChar, 255, System.Data.ParameterDirection.Input, False, 0, 0, "dokumentname", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_dokumenttypnr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, 0, 0, "dokumenttypnr", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_eingangsarchiviert", System.Data.SqlDbType.Bit, 1, System.Data.ParameterDirection.Input, False, 0, 0, "eingangsarchiviert", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_ersteller", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, 0, 0, "ersteller", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_erstellerteam", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, 0, 0, "erstellerteam", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_erstelltam", System.Data.SqlDbType.DateTime, 8, System.Data.ParameterDirection.Input, False, 0, 0, "erstelltam", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_erstellungsdatum", System.Data.SqlDbType.DateTime, 8, System.Data.ParameterDirection.Input, False, 0, 0, "erstellungsdatum", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_gesperrt", System.Data.SqlDbType.Bit, 1, System.Data.ParameterDirection.Input, False, 0, 0, "gesperrt", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_gesperrt_durch", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, 0, 0, "gesperrt_durch", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_gesperrtam", System.Data.SqlDbType.DateTime, 8, System.Data.ParameterDirection.Input, False, 0, 0, "gesperrtam", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_loeschgrund", System.Data.SqlDbType.VarChar, 255, System.Data.ParameterDirection.Input, False, 0, 0, "loeschgrund", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_ma_ausgangsarchivierung", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, 0, 0, "ma_ausgangsarchivierung", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_ma_eingangsarchivierung", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, 0, 0, "ma_eingangsarchivierung", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_mitarbeiternr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, 0, 0, "mitarbeiternr", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_mitarbeiternr1", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, 0, 0, "mitarbeiternr1", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_mutierer", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, 0, 0, "mutierer", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_mutiererteam", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, 0, 0, "mutiererteam", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_mutierertieam", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, 0, 0, "mutierertieam", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_mutiertam", System.Data.SqlDbType.DateTime, 8, System.Data.ParameterDirection.Input, False, 0, 0, "mutiertam", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_nrpar00", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, 0, 0, "nrpar00", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_postzustellung", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, 0, 0, "postzustellung", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_speicherort", System.Data.SqlDbType.VarChar, 255, System.Data.ParameterDirection.Input, False, 0, 0, "speicherort", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_status_edoka_batch_ausgang", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, 0, 0, "status_edoka_batch_ausgang", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_status_edoka_batch_eingang", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, 0, 0, "status_edoka_batch_eingang", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_statusnr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, 0, 0, "statusnr", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_termin", System.Data.SqlDbType.DateTime, 8, System.Data.ParameterDirection.Input, False, 0, 0, "termin", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_unterschriftlinks", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, 0, 0, "unterschriftlinks", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_unterschriftrechts", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, 0, 0, "unterschriftrechts", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_unvollstaendig", System.Data.SqlDbType.Bit, 1, System.Data.ParameterDirection.Input, False, 0, 0, "unvollstaendig", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_verantwortlich", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, 0, 0, "verantwortlich", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_versandadresse", System.Data.SqlDbType.VarChar, 1024, System.Data.ParameterDirection.Input, False, 0, 0, "versandadresse", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_vertraulich", System.Data.SqlDbType.Bit, 1, System.Data.ParameterDirection.Input, False, 0, 0, "vertraulich", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_zu_retournieren", System.Data.SqlDbType.Bit, 1, System.Data.ParameterDirection.Input, False, 0, 0, "zu_retournieren", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_zustaendig_kube", System.Data.SqlDbType.Bit, 1, System.Data.ParameterDirection.Input, False, 0, 0, "zustaendig_kube", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_zustaendiger", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, 0, 0, "zustaendiger", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_zustelladresse", System.Data.SqlDbType.VarChar, 255, System.Data.ParameterDirection.Input, False, 0, 0, "zustelladresse", System.Data.DataRowVersion.Original, Nothing))
        '
        'SqlConnection1
        '
        Me.SqlConnection1.ConnectionString = "data source=dbhost.example;initial catalog=edoka_quavarel;integrated security=SSPI;persist secur" & _
            "ity info=False;workstation id=WORKSTATION;packet size=4096"
        '
        'SqlInsertCommand1
        '
        Me.SqlInsertCommand1.CommandText = "[pv_dokument_insert]"
        Me.SqlInsertCommand1.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlInsertCommand1.Connection = Me.SqlConnection1
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@RETURN_VALUE", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, 0, 0, "", System.Data.DataRowVersion.Current, Nothing))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@dokumentid", System.Data.SqlDbType.VarChar, 22, "dokumentid"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@mitarbeiternr", System.Data.SqlDbType.Int, 4, "mitarbeiternr"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@mitarbeiternr1", System.Data.SqlDbType.Int, 4, "mitarbeiternr1"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@nrpar00", System.Data.SqlDbType.Int, 4, "nrpar00"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@dokumentidn", System.Data.SqlDbType.VarChar, 20, "dokumentidn"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@dokumentname", System.Data.SqlDbType.VarChar, 255, "dokumentname"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@ersteller", System.Data.SqlDbType.Int, 4, "ersteller"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@erstellerteam", System.Data.SqlDbType.Int, 4, "erstellerteam"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@erstelltam", System.Data.SqlDbType.DateTime, 8, "erstelltam"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@mutierer", System.Data.SqlDbType.Int, 4, "mutierer"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@mutierertieam", System.Data.SqlDbType.Int, 4, "mutierertieam"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@mutiertam", System.Data.SqlDbType.DateTime, 8, "mutiertam"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@speicherort", System.Data.SqlDbType.VarChar, 255, "speicherort"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@gesperrt", System.Data.SqlDbType.Bit, 1, "gesperrt"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@gesperrt_durch", System.Data.SqlDbType.Int, 4, "gesperrt_durch"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@gesperrtam", System.Data.SqlDbType.DateTime, 8, "gesperrtam"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@bezeichnung", System.Data.SqlDbType.VarChar, 255, "bezeichnung"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@bemerkung", System.Data.SqlDbType.VarChar, 255, "bemerkung"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@auserstuebernahme", System.Data.SqlDbType.Bit, 1, "auserstuebernahme"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@dokumenttypnr", System.Data.SqlDbType.Int, 4, "dokumenttypnr"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@unvollstaendig", System.Data.SqlDbType.Bit, 1, "unvollstaendig"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@bemerkunguvm", System.Data.SqlDbType.VarChar, 255, "bemerkunguvm"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@bereit_zur_archivierung", System.Data.SqlDbType.Bit, 1, "bereit_zur_archivierung"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@ausgangsarchiviert", System.Data.SqlDbType.Bit, 1, "ausgangsarchiviert"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@datum_ausgangsarchivierung", System.Data.SqlDbType.DateTime, 8, "datum_ausgangsarchivierung"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@ma_ausgangsarchivierung", System.Data.SqlDbType.Int, 4, "ma_ausgangsarchivierung"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@zu_retournieren", System.Data.SqlDbType.Bit, 1, "zu_retournieren"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@eingangsarchiviert", System.Data.SqlDbType.Bit, 1, "eingangsarchiviert"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@datum_eingangsarchivierung", System.Data.SqlDbType.DateTime, 8, "datum_eingangsarchivierung"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@ma_eingangsarchivierung", System.Data.SqlDbType.Int, 4, "ma_eingangsarchivierung"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@status_edoka_batch_ausgang", System.Data.SqlDbType.Int, 4, "status_edoka_batch_ausgang"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@status_edoka_batch_eingang", System.Data.SqlDbType.Int, 4, "status_edoka_batch_eingang"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@loeschgrund", System.Data.SqlDbType.VarChar, 255, "loeschgrund"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@coldstatus", System.Data.SqlDbType.Int, 4, "coldstatus"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@versandadresse", System.Data.SqlDbType.VarChar, 1024, "versandadresse"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@barcodenr", System.Data.SqlDbType.Int, 4, "barcodenr"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@colddokumentid", System.Data.SqlDbType.VarChar, 255, "colddokumentid"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@amsdokument", System.Data.SqlDbType.Bit, 1, "amsdokument"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@verantwortlich", System.Data.SqlDbType.Int, 4, "verantwortlich"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@zustaendiger", System.Data.SqlDbType.Int, 4, "zustaendiger"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@unterschriftlinks", System.Data.SqlDbType.Int, 4, "unterschriftlinks"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@unterschriftrechts", System.Data.SqlDbType.Int, 4, "unterschriftrechts"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@postzustellung", System.Data.SqlDbType.Int, 4, "postzustellung"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@aktiv", System.Data.SqlDbType.Bit, 1, "aktiv"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@statusnr", System.Data.SqlDbType.Int, 4, "statusnr"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@zustaendig_kube", System.Data.SqlDbType.Bit, 1, "zustaendig_kube"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@zustelladresse", System.Data.SqlDbType.VarChar, 255, "zustelladresse"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@vertraulich", System.Data.SqlDbType.Bit, 1, "vertraulich"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@erstellungsdatum", System.Data.SqlDbType.DateTime, 8, "erstellungsdatum"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@archivierungsdatum", System.Data.SqlDbType.DateTime, 8, "archivierungsdatum"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@termin", System.Data.SqlDbType.DateTime, 8, "termin"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@mutiererteam", System.Data.SqlDbType.Int, 4, "mutiererteam"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@anredezustelladresse", System.Data.SqlDbType.VarChar, 255, "anredezustelladresse"))
        '
        'SqlSelectCommand1
        '
        Me.SqlSelectCommand1.CommandText = "[pv_dokument_select]"
        Me.SqlSelectCommand1.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlSelectCommand1.Connection = Me.SqlConnection1
        Me.SqlSelectCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@RETURN_VALUE", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, 0, 0, "", System.Data.DataRowVersion.Current, Nothing))
        Me.SqlSelectCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@dokumentid", System.Data.SqlDbType.VarChar, 22, "dokumentid"))
        '
        'SqlUpdateCommand1
        '
        Me.SqlUpdateCommand1.CommandText = "[pv_dokument_update]"
        Me.SqlUpdateCommand1.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlUpdateCommand1.Connection = Me.SqlConnection1
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@RETURN_VALUE", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, 0, 0, "", System.Data.DataRowVersion.Current, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Param1", System.Data.SqlDbType.VarChar, 22, "dokumentid"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@mitarbeiternr", System.Data.SqlDbType.Int, 4, "mitarbeiternr"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@mitarbeiternr1", System.Data.SqlDbType.Int, 4, "mitarbeiternr1"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@nrpar00", System.Data.SqlDbType.Int, 4, "nrpar00"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@dokumentidn", System.Data.SqlDbType.VarChar, 20, "dokumentidn"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@dokumentname", System.Data.SqlDbType.VarChar, 255, "dokumentname"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@ersteller", System.Data.SqlDbType.Int, 4, "ersteller"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@erstellerteam", System.Data.SqlDbType.Int, 4, "erstellerteam"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@erstelltam", System.Data.SqlDbType.DateTime, 8, "erstelltam"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@mutierer", System.Data.SqlDbType.Int, 4, "mutierer"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@mutierertieam", System.Data.SqlDbType.Int, 4, "mutierertieam"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@mutiertam", System.Data.SqlDbType.DateTime, 8, "mutiertam"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@speicherort", System.Data.SqlDbType.VarChar, 255, "speicherort"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@gesperrt", System.Data.SqlDbType.Bit, 1, "gesperrt"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@gesperrt_durch", System.Data.SqlDbType.Int, 4, "gesperrt_durch"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@gesperrtam", System.Data.SqlDbType.DateTime, 8, "gesperrtam"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@bezeichnung", System.Data.SqlDbType.VarChar, 255, "bezeichnung"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@bemerkung", System.Data.SqlDbType.VarChar, 255, "bemerkung"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@auserstuebernahme", System.Data.SqlDbType.Bit, 1, "auserstuebernahme"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@dokumenttypnr", System.Data.SqlDbType.Int, 4, "dokumenttypnr"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@unvollstaendig", System.Data.SqlDbType.Bit, 1, "unvollstaendig"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@bemerkunguvm", System.Data.SqlDbType.VarChar, 255, "bemerkunguvm"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@bereit_zur_archivierung", System.Data.SqlDbType.Bit, 1, "bereit_zur_archivierung"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@ausgangsarchiviert", System.Data.SqlDbType.Bit, 1, "ausgangsarchiviert"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@datum_ausgangsarchivierung", System.Data.SqlDbType.DateTime, 8, "datum_ausgangsarchivierung"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@ma_ausgangsarchivierung", System.Data.SqlDbType.Int, 4, "ma_ausgangsarchivierung"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@zu_retournieren", System.Data.SqlDbType.Bit, 1, "zu_retournieren"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@eingangsarchiviert", System.Data.SqlDbType.Bit, 1, "eingangsarchiviert"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@datum_eingangsarchivierung", System.Data.SqlDbType.DateTime, 8, "datum_eingangsarchivierung"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@ma_eingangsarchivierung", System.Data.SqlDbType.Int, 4, "ma_eingangsarchivierung"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@status_edoka_batch_ausgang", System.Data.SqlDbType.Int, 4, "status_edoka_batch_ausgang"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@status_edoka_batch_eingang", System.Data.SqlDbType.Int, 4, "status_edoka_batch_eingang"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@loeschgrund", System.Data.SqlDbType.VarChar, 255, "loeschgrund"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@coldstatus", System.Data.SqlDbType.Int, 4, "coldstatus"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@versandadresse", System.Data.SqlDbType.VarChar, 1024, "versandadresse"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@barcodenr", System.Data.SqlDbType.Int, 4, "barcodenr"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@colddokumentid", System.Data.SqlDbType.VarChar, 255, "colddokumentid"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@amsdokument", System.Data.SqlDbType.Bit, 1, "amsdokument"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@verantwortlich", System.Data.SqlDbType.Int, 4, "verantwortlich"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@zustaendiger", System.Data.SqlDbType.Int, 4, "zustaendiger"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@unterschriftlinks", System.Data.SqlDbType.Int, 4, "unterschriftlinks"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@unterschriftrechts", System.Data.SqlDbType.Int, 4, "unterschriftrechts"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@postzustellung", System.Data.SqlDbType.Int, 4, "postzustellung"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@aktiv", System.Data.SqlDbType.Bit, 1, "aktiv"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@statusnr", System.Data.SqlDbType.Int, 4, "statusnr"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@zustaendig_kube", System.Data.SqlDbType.Bit, 1, "zustaendig_kube"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@zustelladresse", System.Data.SqlDbType.VarChar, 255, "zustelladresse"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@vertraulich", System.Data.SqlDbType.Bit, 1, "vertraulich"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@erstellungsdatum", System.Data.SqlDbType.DateTime, 8, "erstellungsdatum"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@archivierungsdatum", System.Data.SqlDbType.DateTime, 8, "archivierungsdatum"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@termin", System.Data.SqlDbType.DateTime, 8, "termin"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@mutiererteam", System.Data.SqlDbType.Int, 4, "mutiererteam"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@anredezustelladresse", System.Data.SqlDbType.VarChar, 255, "anredezustelladresse"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_dokumentid", System.Data.SqlDbType.VarChar, 22, System.Data.ParameterDirection.Input, False, 0, 0, "dokumentid", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_aktiv", System.Data.SqlDbType.Bit, 1, System.Data.ParameterDirection.Input, False, 0, 0, "aktiv", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_amsdokument", System.Data.SqlDbType.Bit, 1, System.Data.ParameterDirection.Input, False, 0, 0, "amsdokument", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_anredezustelladresse", System.Data.SqlDbType.VarChar, 255, System.Data.ParameterDirection.Input, False, 0, 0, "anredezustelladresse", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_archivierungsdatum", System.Data.SqlDbType.DateTime, 8, System.Data.ParameterDirection.Input, False, 0, 0, "archivierungsdatum", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_auserstuebernahme", System.Data.SqlDbType.Bit, 1, System.Data.ParameterDirection.Input, False, 0, 0, "auserstuebernahme", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_ausgangsarchiviert", System.Data.SqlDbType.Bit, 1, System.Data.ParameterDirection.Input, False, 0, 0, "ausgangsarchiviert", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_barcodenr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, 0, 0, "barcodenr", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_bemerkung", System.Data.SqlDbType.VarChar, 255, System.Data.ParameterDirection.Input, False, 0, 0, "bemerkung", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_bemerkunguvm", System.Data.SqlDbType.VarChar, 255, System.Data.ParameterDirection.Input, False, 0, 0, "bemerkunguvm", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_bereit_zur_archivierung", System.Data.SqlDbType.Bit, 1, System.Data.ParameterDirection.Input, False, 0, 0, "bereit_zur_archivierung", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_bezeichnung", System.Data.SqlDbType.VarChar, 255, System.Data.ParameterDirection.Input, False, 0, 0, "bezeichnung", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_colddokumentid", System.Data.SqlDbType.VarChar, 255, System.Data.ParameterDirection.Input, False, 0, 0, "colddokumentid", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_coldstatus", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, 0, 0, "coldstatus", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_datum_ausgangsarchivierung", System.Data.SqlDbType.DateTime, 8, System.Data.ParameterDirection.Input, False, 0, 0, "datum_ausgangsarchivierung", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_datum_eingangsarchivierung", System.Data.SqlDbType.DateTime, 8, System.Data.ParameterDirection.Input, False, 0, 0, "datum_eingangsarchivierung", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_dokumentidn", System.Data.SqlDbType.VarChar, 20, System.Data.ParameterDirection.Input, False, 0, 0, "dokumentidn", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_dokumentname", System.Data.SqlDbType.VarChar, 255, System.Data.ParameterDirection.Input, False, 0, 0, "dokumentname", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_dokumenttypnr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, 0, 0, "dokumenttypnr", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_eingangsarchiviert", System.Data.SqlDbType.Bit, 1, System.Data.ParameterDirection.Input, False, 0, 0, "eingangsarchiviert", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_ersteller", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, 0, 0, "ersteller", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_erstellerteam", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, 0, 0, "erstellerteam", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_erstelltam", System.Data.SqlDbType.DateTime, 8, System.Data.ParameterDirection.Input, False, 0, 0, "erstelltam", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_erstellungsdatum", System.Data.SqlDbType.DateTime, 8, System.Data.ParameterDirection.Input, False, 0, 0, "erstellungsdatum", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_gesperrt", System.Data.SqlDbType.Bit, 1, System.Data.ParameterDirection.Input, False, 0, 0, "gesperrt", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_gesperrt_durch", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, 0, 0, "gesperrt_durch", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_gesperrtam", System.Data.SqlDbType.DateTime, 8, System.Data.ParameterDirection.Input, False, 0, 0, "gesperrtam", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_loeschgrund", System.Data.SqlDbType.VarChar, 255, System.Data.ParameterDirection.Input, False, 0, 0, "loeschgrund", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_ma_ausgangsarchivierung", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, 0, 0, "ma_ausgangsarchivierung", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_ma_eingangsarchivierung", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, 0, 0, "ma_eingangsarchivierung", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_mitarbeiternr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, 0, 0, "mitarbeiternr", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_mitarbeiternr1", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, 0, 0, "mitarbeiternr1", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_mutierer", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, 0, 0, "mutierer", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_mutiererteam", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, 0, 0, "mutiererteam", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_mutierertieam", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, 0, 0, "mutierertieam", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_mutiertam", System.Data.SqlDbType.DateTime, 8, System.Data.ParameterDirection.Input, False, 0, 0, "mutiertam", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_nrpar00", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, 0, 0, "nrpar00", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_postzustellung", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, 0, 0, "postzustellung", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_speicherort", System.Data.SqlDbType.VarChar, 255, System.Data.ParameterDirection.Input, False, 0, 0, "speicherort", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_status_edoka_batch_ausgang", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, 0, 0, "status_edoka_batch_ausgang", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_status_edoka_batch_eingang", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, 0, 0, "status_edoka_batch_eingang", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_statusnr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, 0, 0, "statusnr", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_termin", System.Data.SqlDbType.DateTime, 8, System.Data.ParameterDirection.Input, False, 0, 0, "termin", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_unterschriftlinks", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, 0, 0, "unterschriftlinks", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_unterschriftrechts", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, 0, 0, "unterschriftrechts", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_unvollstaendig", System.Data.SqlDbType.Bit, 1, System.Data.ParameterDirection.Input, False, 0, 0, "unvollstaendig", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_verantwortlich", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, 0, 0, "verantwortlich", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_versandadresse", System.Data.SqlDbType.VarChar, 1024, System.Data.ParameterDirection.Input, False, 0, 0, "versandadresse", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_vertraulich", System.Data.SqlDbType.Bit, 1, System.Data.ParameterDirection.Input, False, 0, 0, "vertraulich", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_zu_retournieren", System.Data.SqlDbType.Bit, 1, System.Data.ParameterDirection.Input, False, 0, 0, "zu_retournieren", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_zustaendig_kube", System.Data.SqlDbType.Bit, 1, System.Data.ParameterDirection.Input, False, 0, 0, "zustaendig_kube", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_zustaendiger", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, 0, 0, "zustaendiger", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_zustelladresse", System.Data.SqlDbType.VarChar, 255, System.Data.ParameterDirection.Input, False, 0, 0, "zustelladresse", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@dokumentid", System.Data.SqlDbType.VarChar, 22, "dokumentid"))
        '
        'DataSet1
        '
        Me.DataSet1.DataSetName = "NewDataSet"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(168, 80)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(112, 23)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "&Fenster schliessen"
        '
        'FrmRestore
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(480, 117)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Button1, Me.Label1})
        Me.Name = "FrmRestore"
        Me.Text = "FrmRestore"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
