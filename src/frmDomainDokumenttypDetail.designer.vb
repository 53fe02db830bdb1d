Partial Class frmDomainDokumenttypDetail
	Inherits System.Windows.Forms.Form

    Friend WithEvents cbOfficeVorlage As System.Windows.Forms.ComboBox
	Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
	Friend WithEvents TabStruktur As System.Windows.Forms.TabPage
	Friend WithEvents TabStatusreihenfolge As System.Windows.Forms.TabPage
	Friend WithEvents TabDokumentfelder As System.Windows.Forms.TabPage
	Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
	Friend WithEvents TxtDokumentartKundendossier As System.Windows.Forms.TextBox
	Friend WithEvents Panel2 As System.Windows.Forms.Panel
	Friend WithEvents TVStruktur As System.Windows.Forms.TreeView
	Friend WithEvents RBKundendossier As System.Windows.Forms.RadioButton
	Friend WithEvents RBErstellung As System.Windows.Forms.RadioButton
	Friend WithEvents RBHost As System.Windows.Forms.RadioButton
	Friend WithEvents RBEingang As System.Windows.Forms.RadioButton
	Friend WithEvents TxtDokumentartHost As System.Windows.Forms.TextBox
	Friend WithEvents TxTDokumentartRetournierung As System.Windows.Forms.TextBox
	Friend WithEvents TxtDokumentartErstellung As System.Windows.Forms.TextBox
	Friend WithEvents cbStatustyp As System.Windows.Forms.ComboBox
	Friend WithEvents Label20 As System.Windows.Forms.Label
	Friend WithEvents Statuslist As C1.Win.C1TrueDBGrid.C1TrueDBGrid
	Friend WithEvents btnsave As System.Windows.Forms.Button
	Friend WithEvents pnlVorlagenfeld As System.Windows.Forms.Panel
	Friend WithEvents SqlDataAdapter1 As System.Data.SqlClient.SqlDataAdapter
	Friend WithEvents SqlConnection1 As System.Data.SqlClient.SqlConnection
	Friend WithEvents DataSet1 As System.Data.DataSet
	Friend WithEvents vorlagenfeldlist As C1.Win.C1TrueDBGrid.C1TrueDBGrid
	Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
	Friend WithEvents Label21 As System.Windows.Forms.Label
	Friend WithEvents Label22 As System.Windows.Forms.Label
	Friend WithEvents Button1 As System.Windows.Forms.Button
	Friend WithEvents Button2 As System.Windows.Forms.Button
	Friend WithEvents cbprozesserstellung As System.Windows.Forms.ComboBox
	Friend WithEvents cbprozessverwendung As System.Windows.Forms.ComboBox
	Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox

    Friend WithEvents txthostdokumenttyp As System.Windows.Forms.TextBox

    Friend WithEvents cHostDokument As System.Windows.Forms.CheckBox

    Friend WithEvents cAMSDokument As System.Windows.Forms.CheckBox
    Friend WithEvents Label23 As System.Windows.Forms.Label

    Friend WithEvents cWirdImportiert As System.Windows.Forms.CheckBox

    Friend WithEvents cDokumentwirderstellt As System.Windows.Forms.CheckBox

    Friend WithEvents CDokumentwirdretourniert As System.Windows.Forms.CheckBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents DokumentstatusRolle_Liste As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents BtnSaveRollen As System.Windows.Forms.Button
    Friend WithEvents btnNeueRolle As System.Windows.Forms.Button
    Friend WithEvents SqlDataAdapter2 As System.Data.SqlClient.SqlDataAdapter
    Friend WithEvents DataSet2 As System.Data.DataSet
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ContextMenu2 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents RBGesamt As System.Windows.Forms.RadioButton
    Friend WithEvents TxtDokumentartGesamt As System.Windows.Forms.TextBox
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuDokZuordnungauheben As System.Windows.Forms.MenuItem
End Class
