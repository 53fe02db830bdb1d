Partial Class frmDokumentbearbeitung
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents ContextMenu2 As System.Windows.Forms.ContextMenu
    Friend WithEvents MnuValueSelect As System.Windows.Forms.MenuItem
    Friend WithEvents ColdList As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents MnuEditNotiz As System.Windows.Forms.MenuItem
    Friend WithEvents cvertraulich As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents txtZustelladresse As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents cbteam As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtAnredeZusteller As System.Windows.Forms.TextBox
    Friend WithEvents ContextMenu3 As System.Windows.Forms.ContextMenu
    Friend WithEvents MnuDokZuordnungAdd As System.Windows.Forms.MenuItem
    Friend WithEvents MnuDokzuordnungDelete As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuShowDoc As System.Windows.Forms.MenuItem
    Friend WithEvents ContextMenu4 As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuInfoEmpfaengerAdd As System.Windows.Forms.MenuItem
    Friend WithEvents mnuInfoEmpfaengerDelete As System.Windows.Forms.MenuItem
    Friend WithEvents DateTimePicker2 As C1.Win.C1Input.C1DateEdit
    Friend WithEvents ContextMenu5 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents ContextMenu7 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents cbsave As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtstatus As System.Windows.Forms.Label
    Friend WithEvents LabelVIBeachten As System.Windows.Forms.Label
    Friend WithEvents PicVIBeachten As System.Windows.Forms.PictureBox

End Class
