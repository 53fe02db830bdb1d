' Maintains the system-administration menu. The tree SysMenu is filled from the database through a
' clsMySysadminfunkion instance, and double-clicking a node (or pressing Enter on it) opens the
' maintenance form or runs the action whose number equals the node's Tag. The tree can be edited
' in memory by adding, renaming, deleting and dragging nodes, and nothing reaches the database
' until Save. Save walks the tree depth-first, inserts or updates one row per node, then deletes
' the rows whose tags were queued in todelete. A node's Tag is its row key, with 0 marking a node
' not yet stored, and saving replaces that 0 with a newly drawn key.
Imports CommonClasses
Imports NativeWord
Imports EDKB07Verarbeitung
Imports Microsoft.Office.Interop
Imports UpdateFrm
Imports System.Data.SqlClient
Imports UMV
Imports System.io
Imports Globals
Imports ElneVex.edokaDB
Imports EDOKALib
Imports EDOKALib.BusinessFacade

Public Class _frmSysadminMenu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Bit that DragEventArgs.KeyState sets while the Ctrl key is held. With it set, a drag copies
    ''' the node; without it, the node is moved.
    ''' </summary>
    Private Const CtrlMask As Byte = 8
    ''' <summary>
    ''' Tags of nodes removed with "Eintrag löschen", waiting for deletion on the next save. Slots
    ''' are filled from index 1 because itodelete is incremented before each store, so index 0 stays
    ''' unused. The array grows when more slots are needed.
    ''' </summary>
    Dim todelete(50) As Integer
    ''' <summary>
    ''' Number of tags queued in todelete, which is also the highest index in use; 0 means nothing
    ''' is queued. It is set to 0 only in the Load handler, so tags stay queued across several saves
    ''' made in the same form instance.
    ''' </summary>
    Dim itodelete As Integer

   
    Private ssort As Integer
    Dim stv As New TreeView
    ''' <summary>
    ''' The one instance that loads the tree and that all search and navigation handlers call, so
    ''' every search and navigation handler works on the same object.
    ''' </summary>
    Dim menu As New clsMySysadminfunkion

    Private Sub Toolbtn_Schliessen_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs)
        Me.Close()
    End Sub

    Private Sub FrmSysadminMenu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The context menu is attached to the tree, so its node commands act on whichever node is
        ' selected in SysMenu.
        SysMenu.ContextMenu = ContextMenu1
        menu.LoadTreeMenu(SysMenu)
        SysMenu.ExpandAll()
        ' Starts the deletion queue empty for this form instance. QueueTags fills todelete again
        ' from index 1.
        itodelete = 0

        'Prüfen ob Menu Speichern für Admin erlaubt ist
        DivFnkt.Searchnode(SysMenu, 11, 0)
        ' Context-menu item 4 is enabled only when the Searchnode call for entry 11 leaves
        ' DivFnkt.found set. The same search-and-flag pattern decides two menu items of the
        ' Dokumentarten form in the double-click handler.
        If DivFnkt.found Then
            Me.ContextMenu1.MenuItems(4).Enabled = True
        Else
            Me.ContextMenu1.MenuItems(4).Enabled = False
        End If


        ' Requires at least one node after loading; with an empty tree, Nodes(0) throws.
        SysMenu.SelectedNode = SysMenu.Nodes(0)
        Me.ToolStrip1.Select()
        Me.ToolStrip1.Focus()
        ' Focus ends on the search box, so a search term can be typed right after the form opens.
        ' The toolbar is focused first, so the later calls on txtsuche decide where focus finally
        ' rests.
        Me.txtsuche.Focus()
        Me.txtsuche.Select()
        Me.txtsuche.Select()
        Me.txtsuche.Focus()

    End Sub

    ''' <summary>
    ''' Opens the form or runs the action that belongs to the selected node, chosen by its numeric
    ''' Tag; SysMenu_KeyDown calls this handler too when Enter is pressed. Every form variable is
    ''' declared up front, but only the one for the matching case is created.
    ''' </summary>
    Private Sub SysMenu_DblClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SysMenu.DoubleClick

        Dim App As frmApplication
        Dim domain As frmDomainMandant
        Dim domain_meldungstexte As frmDomainMeldungstexte
        Dim domain_tiptexte As frmDomainTipTexte
        Dim domain_spalten As frmDomainSpalten
        Dim domain_sysadminfunktion As frmDomainSysadminfuntkion
        Dim domain_statusbezeichnung As frmDomainStatusBezeichnung
        Dim domain_funktion As frmDomainFunktion
        Dim domain_stypstatus As frmStatustypStatusbezeichnung
        Dim domain_dtyp As frmDomainStatusTyp
        Dim domain_dokumentart As frmDomainDokumentart
        Dim domain_officevorlage As frmDomainOfficeVorlage
        Dim domain_dokumenttyp As frmDomainDokumenttyp
        Dim domain_vf_regel As frmDomainVorlagenfeldregel
        Dim domain_idvmakros As frmDomainIDVMakros
        Dim frmIDVmakroOfficeVorlage As frmIDVMakroOfficeVorlage
        Dim domain_parchiv As frmDomainPhsischesArchiv
        Dim domain_rolle As frmDomainRolle
        Dim domain_rolle_sysadminfunktion As frmRolle_Sysadminfunktion
        Dim domain_mitarbeiter As frmDomainMitarbeiter
        Dim domain_admin_mitarbeiter As frmAdminMitarbeiter
        Dim domain_team As frmDomainTeam
        Dim domain_marktbereich As frmDomainMarktbereich
        Dim domain_kostenstelle As frmKostenstelle
        Dim domain_niederlassung As frmDomainNiederlassung
        Dim domain_coldfolder As frmDomainColdFolder
        Dim domain_coldIndxFld As frmDomainColdIndexFeld
        Dim domain_Coldindx As frmcoldindx
        Dim domain_app As frmDomainAnwendung
        Dim domain_auswertung As frmDomainAuswertungen
        Dim domain_Report_Feldregel As frmReport_reportfeldregel
        Dim domain_reportfeldregel As frmDomainReportfeldregel
        Dim domain_auswertungsgruppe As frmDomainAuswertungsgruppe
        Dim domain_keytable As frmDomainKeyTabelle
        Dim domain_bank As frmDomainBankinformation
        Dim domain_reportgruppe As frmReportgruppe_Report
        Dim domain_mailtext As frmDomainMailtexte
        Dim domain_mitarbeiter_rolle As frmMitarbeiterRolle
        Dim domain_rolle_reportgr As frmRolleReportGruppe
        Dim domain_rolle_dokhier As frmRolleDokumentHierarchie
        Dim domain_rolle_doktyp As frmRolleDokumentTyp
        Dim domain_berechtigung As frmDomainBerechtigung
        Dim domain_dokart_daten As frmDomainDokumentartDaten
        Dim domain_prozess As frmDomainProzess
        Dim frmRole_Berechtigung As frmRolleBerechtigung
        Dim domain_funktionsgruppe As frmDomainFunktionsgruppe
        Dim frmFunktionsgruppeRolle As frmFunktionsgruppeRolle
        Dim frmMitarbeiterFunktionsgruppe As frmMitarbeiterFunktionsgruppe
        Dim fDokInBearbeitung As frmDokumentInBearbeitung
        Dim tv As TreeView
        Dim doc As clsMyDokumentart
        Dim word As WordLib
        Dim domain_objektbezeichnung As frmDomainObjektbezeichnung
        Dim frmUpdate As frmedokaUpdate
        Dim mFrmZuordnungen As frmDomainZuordnungen
        Dim mFrmSetDokumentverantw As frmSetDokVerantwortlicher
        Dim mfrmDokweb As frmDokumentStatistik
        Dim mfrmDokLog As frmLog
        Dim frmRestorJournal As frmRestorJournal
        Dim frmNLDokumente As frmNLDokumente
        Dim frmDomainDokumenttypBeschreibung As frmDokumenttypbeschreibung
        Dim mfunktionsgruppe_reportgruppe As FrmFunktionsgruppe_Reportgruppe
        Dim domain_feldtyp As frmDomainFeldtyp
        Dim steuerbefehl As frmDomainSteuerbefehl
        Dim frmQuery As frmQuery
        Dim FrmAuswertung As frmReportSelection
        Dim frmGrund As frmDomainGrund
        Dim frmStellvertretung As frmDoaminStellvertretung
        Dim frmNotfallgenerate As frmNotfallDataGenerate
        Dim frmSicherungsjournal As frmSicherungsjournal
        Dim frmNotfallimport As frmNotfallimport
        Dim frmDokpaket As frmDokumentpaketuebersicht

        ' Any exception from a case is caught at the end and shown as a message box. This includes
        ' a missing selection, where SelectedNode is Nothing and reading its Tag throws.
        Try
            ' CLng turns the Object Tag into the entry number. A new, unsaved node has Tag 0,
            ' which matches no case, so double-clicking it does nothing. Numbers without a case,
            ' such as 4 or 8, also fall through silently.
            Select Case CLng(SysMenu.SelectedNode.Tag)
                Case 2 'Applikationen"
                    App = New frmApplication
                    ' Applikationen only takes the node's caption as its window title; unlike most
                    ' domain forms below, it gets no entry number.
                    App.Text = SysMenu.SelectedNode.Text
                    App.MdiParent = Me.ParentForm
                    App.Show()
                Case 3 ' Mandanten
                    domain = New frmDomainMandant
                    ' Most domain forms receive the entry number and the caption the administrator
                    ' gave the node before Show. Because the number comes from the Tag, it always
                    ' equals the case value, here 3.
                    domain.Eintragnr = CLng(SysMenu.SelectedNode.Tag)
                    domain.Eintrag = SysMenu.SelectedNode.Text
                    ' MdiParent makes the form a child window of the form that contains this menu,
                    ' instead of a separate top-level window.
                    domain.MdiParent = Me.ParentForm
                    domain.Show()

                Case 5 ' Meldungstexte
                    domain_meldungstexte = New frmDomainMeldungstexte
                    domain_meldungstexte.Eintragnr = CLng(SysMenu.SelectedNode.Tag)
                    domain_meldungstexte.Eintrag = SysMenu.SelectedNode.Text
                    domain_meldungstexte.MdiParent = Me.ParentForm
                    domain_meldungstexte.Show()
                Case 6 ' Tiptexte
                    domain_tiptexte = New frmDomainTipTexte
                    domain_tiptexte.Eintragnr = CLng(SysMenu.SelectedNode.Tag)
                    domain_tiptexte.Eintrag = SysMenu.SelectedNode.Text
                    domain_tiptexte.MdiParent = Me.ParentForm
                    domain_tiptexte.Show()
                Case 7 ' Spalten
                    domain_spalten = New frmDomainSpalten
                    domain_spalten.Eintragnr = CLng(SysMenu.SelectedNode.Tag)
                    domain_spalten.Eintrag = SysMenu.SelectedNode.Text
                    domain_spalten.MdiParent = Me.ParentForm
                    domain_spalten.Show()
                Case 11 ' Sysadminfunktionen
                    domain_sysadminfunktion = New frmDomainSysadminfuntkion
                    domain_sysadminfunktion.Eintragnr = CLng(SysMenu.SelectedNode.Tag)
                    domain_sysadminfunktion.Eintrag = SysMenu.SelectedNode.Text
                    domain_sysadminfunktion.MdiParent = Me.ParentForm
                    domain_sysadminfunktion.Show()
                Case 12 ' Statusbezeichnung
                    domain_statusbezeichnung = New frmDomainStatusBezeichnung
                    domain_statusbezeichnung.Eintragnr = CLng(SysMenu.SelectedNode.Tag)
                    domain_statusbezeichnung.Eintrag = SysMenu.SelectedNode.Text
                    domain_statusbezeichnung.MdiParent = Me.ParentForm
                    domain_statusbezeichnung.Show()
                Case 27 ' Funktionen/Menuauswahl
                    domain_funktion = New frmDomainFunktion
                    domain_funktion.Eintragnr = CLng(SysMenu.SelectedNode.Tag)
                    domain_funktion.Eintrag = SysMenu.SelectedNode.Text
                    domain_funktion.MdiParent = Me.ParentForm
                    domain_funktion.Show()
                Case 32 ' Status Type Status Bezeichnung
                    domain_stypstatus = New frmStatustypStatusbezeichnung
                    domain_stypstatus.Eintragnr = CLng(SysMenu.SelectedNode.Tag)
                    domain_stypstatus.Eintrag = SysMenu.SelectedNode.Text
                    domain_stypstatus.MdiParent = Me.ParentForm
                    domain_stypstatus.Show()
                Case 33 ' Statustyp 
                    domain_dtyp = New frmDomainStatusTyp
                    domain_dtyp.Eintragnr = CLng(SysMenu.SelectedNode.Tag)
                    domain_dtyp.Eintrag = SysMenu.SelectedNode.Text
                    domain_dtyp.MdiParent = Me.ParentForm
                    domain_dtyp.Show()
                Case 35 ' Dokumentarten
                    domain_dokumentart = New frmDomainDokumentart
                    ' Dokumentarten gets no Eintragnr. Instead, items 4 and 6 of its own context
                    ' menu are enabled only when the search for entry 76 sets DivFnkt.found. So
                    ' those two commands follow whether the Dokumentart Daten entry (case 76)
                    ' exists in this tree.
                    DivFnkt.Searchnode(SysMenu, 76, 0)
                    If DivFnkt.found Then
                        domain_dokumentart.ContextMenu1.MenuItems(4).Enabled = True
                        domain_dokumentart.ContextMenu1.MenuItems(6).Enabled = True
                    Else
                        domain_dokumentart.ContextMenu1.MenuItems(4).Enabled = False
                        domain_dokumentart.ContextMenu1.MenuItems(6).Enabled = False
                    End If
                    domain_dokumentart.MdiParent = Me.ParentForm
                    domain_dokumentart.Show()

                Case 36 ' OfficeVorlagen
                    domain_officevorlage = New frmDomainOfficeVorlage
                    domain_officevorlage.Eintragnr = CLng(SysMenu.SelectedNode.Tag)
                    domain_officevorlage.Eintrag = SysMenu.SelectedNode.Text
                    domain_officevorlage.MdiParent = Me.ParentForm
                    domain_officevorlage.Show()
                Case 37 ' Dokumenttyp
                    ' Errors while creating or showing this form are reported by this inner Catch
                    ' and never reach the outer one.
                    Try
                        domain_dokumenttyp = New frmDomainDokumenttyp
                        domain_dokumenttyp.Eintragnr = CLng(SysMenu.SelectedNode.Tag)
                        domain_dokumenttyp.Eintrag = SysMenu.SelectedNode.Text
                        domain_dokumenttyp.MdiParent = Me.ParentForm
                        domain_dokumenttyp.Show()
                    Catch es As Exception
                        MsgBox(es.Message)
                    End Try

                Case 38 ' Vorlagenfeldregeln
                    domain_vf_regel = New frmDomainVorlagenfeldregel
                    domain_vf_regel.Eintragnr = CLng(SysMenu.SelectedNode.Tag)
                    domain_vf_regel.Eintrag = SysMenu.SelectedNode.Text
                    domain_vf_regel.MdiParent = Me.ParentForm
                    domain_vf_regel.Show()
                Case 40 ' IDV Makros
                    domain_idvmakros = New frmDomainIDVMakros
                    domain_idvmakros.Eintragnr = CLng(SysMenu.SelectedNode.Tag)
                    domain_idvmakros.Eintrag = SysMenu.SelectedNode.Text
                    domain_idvmakros.MdiParent = Me.ParentForm
                    domain_idvmakros.Show()
                Case 41 ' Verknüpfung IDV Makro-Officevorlage

                    frmIDVmakroOfficeVorlage = New frmIDVMakroOfficeVorlage
                    frmIDVmakroOfficeVorlage.Eintragnr = CLng(SysMenu.SelectedNode.Tag)
                    frmIDVmakroOfficeVorlage.Eintrag = SysMenu.SelectedNode.Text
                    frmIDVmakroOfficeVorlage.MdiParent = Me.ParentForm
                    frmIDVmakroOfficeVorlage.Show()
                Case 42 ' Physische Archive
                    domain_parchiv = New frmDomainPhsischesArchiv
                    domain_parchiv.Eintragnr = CLng(SysMenu.SelectedNode.Tag)
                    domain_parchiv.Eintrag = SysMenu.SelectedNode.Text
                    domain_parchiv.MdiParent = Me.ParentForm
                    domain_parchiv.Show()

                Case 45 ' Rolle
                    domain_rolle = New frmDomainRolle
                    domain_rolle.Eintragnr = CLng(SysMenu.SelectedNode.Tag)
                    domain_rolle.Eintrag = SysMenu.SelectedNode.Text
                    domain_rolle.MdiParent = Me.ParentForm
                    domain_rolle.Show()
                Case 47 'Rolle Sysadminfunktionen
                    domain_rolle_sysadminfunktion = New frmRolle_Sysadminfunktion
                    domain_rolle_sysadminfunktion.Eintragnr = CLng(SysMenu.SelectedNode.Tag)
                    domain_rolle_sysadminfunktion.Eintrag = SysMenu.SelectedNode.Text
                    domain_rolle_sysadminfunktion.MdiParent = Me.ParentForm
                    domain_rolle_sysadminfunktion.Show()
                Case 49 ' Mitarbeiter
                    domain_mitarbeiter = New frmDomainMitarbeiter
                    domain_mitarbeiter.Eintragnr = CLng(SysMenu.SelectedNode.Tag)
                    domain_mitarbeiter.Eintrag = SysMenu.SelectedNode.Text
                    domain_mitarbeiter.MdiParent = Me.ParentForm
                    domain_mitarbeiter.Show()
                Case 118 'Mitarbeiter Administtration
                    ' Opened without entry number or caption. Parentform is the ParentForm
                    ' property written without Me, since Visual Basic ignores case in names.
                    domain_admin_mitarbeiter = New frmAdminMitarbeiter
                    domain_admin_mitarbeiter.MdiParent = Parentform
                    domain_admin_mitarbeiter.Show()
                Case 50 ' Team
                    domain_team = New frmDomainTeam
                    domain_team.Eintragnr = CLng(SysMenu.SelectedNode.Tag)
                    domain_team.Eintrag = SysMenu.SelectedNode.Text
                    domain_team.MdiParent = Me.ParentForm
                    domain_team.Show()
                Case 52 ' Marktbereich
                    domain_marktbereich = New frmDomainMarktbereich
                    domain_marktbereich.Eintragnr = CLng(SysMenu.SelectedNode.Tag)
                    domain_marktbereich.Eintrag = SysMenu.SelectedNode.Text
                    domain_marktbereich.MdiParent = Me.ParentForm
                    domain_marktbereich.Show()
                Case 53 ' Kostenstelle
                    domain_kostenstelle = New frmKostenstelle
                    domain_kostenstelle.Eintragnr = CLng(SysMenu.SelectedNode.Tag)
                    domain_kostenstelle.Eintrag = SysMenu.SelectedNode.Text
                    domain_kostenstelle.MdiParent = Me.ParentForm
                    domain_kostenstelle.Show()
                Case 54 ' Niederlassung
                    domain_niederlassung = New frmDomainNiederlassung
                    domain_niederlassung.Eintragnr = CLng(SysMenu.SelectedNode.Tag)
                    domain_niederlassung.Eintrag = SysMenu.SelectedNode.Text
                    domain_niederlassung.MdiParent = Me.ParentForm
                    domain_niederlassung.Show()
                Case 56 ' Physische Cold Foldereinteilung
                    domain_coldfolder = New frmDomainColdFolder
                    domain_coldfolder.Eintragnr = CLng(SysMenu.SelectedNode.Tag)
                    domain_coldfolder.Eintrag = SysMenu.SelectedNode.Text
                    domain_coldfolder.MdiParent = Me.ParentForm
                    domain_coldfolder.Show()
                Case 57 ' Index in den physischen Cold Foldern
                    domain_coldIndxFld = New frmDomainColdIndexFeld
                    domain_coldIndxFld.Eintragnr = CLng(SysMenu.SelectedNode.Tag)
                    domain_coldIndxFld.Eintrag = SysMenu.SelectedNode.Text
                    domain_coldIndxFld.MdiParent = Me.ParentForm
                    domain_coldIndxFld.Show()
                Case 58 ' Verbindung Physischer Cold Index
                    domain_Coldindx = New frmcoldindx
                    domain_Coldindx.Eintragnr = CLng(SysMenu.SelectedNode.Tag)
                    domain_Coldindx.Eintrag = SysMenu.SelectedNode.Text
                    domain_Coldindx.MdiParent = Me.ParentForm
                    domain_Coldindx.Show()
                Case 59 ' Anwendungen
                    domain_app = New frmDomainAnwendung
                    domain_app.Eintragnr = CLng(SysMenu.SelectedNode.Tag)
                    domain_app.Eintrag = SysMenu.SelectedNode.Text
                    domain_app.MdiParent = Me.ParentForm
                    domain_app.Show()
                Case 62 ' Auswertungen
                    domain_auswertung = New frmDomainAuswertungen
                    domain_auswertung.Eintragnr = CLng(SysMenu.SelectedNode.Tag)
                    domain_auswertung.Eintrag = SysMenu.SelectedNode.Text
                    domain_auswertung.MdiParent = Me.ParentForm
                    domain_auswertung.Show()
                Case 63 ' Reportfeldregel
                    domain_Report_Feldregel = New frmReport_reportfeldregel
                    domain_Report_Feldregel.Eintragnr = CLng(SysMenu.SelectedNode.Tag)
                    domain_Report_Feldregel.Eintrag = SysMenu.SelectedNode.Text
                    domain_Report_Feldregel.MdiParent = Me.ParentForm
                    domain_Report_Feldregel.Show()
                Case 64 ' Reportfeldregel
                    domain_reportfeldregel = New frmDomainReportfeldregel
                    domain_reportfeldregel.Eintragnr = CLng(SysMenu.SelectedNode.Tag)
                    domain_reportfeldregel.Eintrag = SysMenu.SelectedNode.Text
                    domain_reportfeldregel.MdiParent = Me.ParentForm
                    domain_reportfeldregel.Show()
                Case 65 ' Auswertungsgruppe
                    domain_auswertungsgruppe = New frmDomainAuswertungsgruppe
                    domain_auswertungsgruppe.Eintragnr = CLng(SysMenu.SelectedNode.Tag)
                    domain_auswertungsgruppe.Eintrag = SysMenu.SelectedNode.Text
                    domain_auswertungsgruppe.MdiParent = Me.ParentForm
                    domain_auswertungsgruppe.Show()
                Case 66 ' Keytabelle
                    domain_keytable = New frmDomainKeyTabelle
                    domain_keytable.Eintragnr = CLng(SysMenu.SelectedNode.Tag)
                    domain_keytable.Eintrag = SysMenu.SelectedNode.Text
                    domain_keytable.MdiParent = Me.ParentForm
                    domain_keytable.Show()
                Case 68 ' Bank
                    domain_bank = New frmDomainBankinformation
                    domain_bank.Eintragnr = CLng(SysMenu.SelectedNode.Tag)
                    domain_bank.Eintrag = SysMenu.SelectedNode.Text
                    domain_bank.MdiParent = Me.ParentForm
                    domain_bank.Show()
                Case 69 ' Reportgruppe
                    domain_reportgruppe = New frmReportgruppe_Report
                    domain_reportgruppe.Eintragnr = CLng(SysMenu.SelectedNode.Tag)
                    domain_reportgruppe.Eintrag = SysMenu.SelectedNode.Text
                    domain_reportgruppe.MdiParent = Me.ParentForm
                    domain_reportgruppe.Show()
                Case 70 ' Mailtexte
                    domain_mailtext = New frmDomainMailtexte
                    domain_mailtext.Eintragnr = CLng(SysMenu.SelectedNode.Tag)
                    domain_mailtext.Eintrag = SysMenu.SelectedNode.Text
                    domain_mailtext.MdiParent = Me.ParentForm
                    domain_mailtext.Show()
                Case 71 ' Mitarbeiter Rolle
                    domain_mitarbeiter_rolle = New frmMitarbeiterRolle
                    domain_mitarbeiter_rolle.Eintragnr = CLng(SysMenu.SelectedNode.Tag)
                    domain_mitarbeiter_rolle.Eintrag = SysMenu.SelectedNode.Text
                    domain_mitarbeiter_rolle.MdiParent = Me.ParentForm
                    domain_mitarbeiter_rolle.Show()
                Case 72 ' Rolle Reportgruppe
                    domain_rolle_reportgr = New frmRolleReportGruppe
                    domain_rolle_reportgr.Eintragnr = CLng(SysMenu.SelectedNode.Tag)
                    domain_rolle_reportgr.Eintrag = SysMenu.SelectedNode.Text
                    domain_rolle_reportgr.MdiParent = Me.ParentForm
                    domain_rolle_reportgr.Show()
                Case 73 ' Rolle Dokumenthierarchie 
                    domain_rolle_dokhier = New frmRolleDokumentHierarchie
                    domain_rolle_dokhier.Eintragnr = CLng(SysMenu.SelectedNode.Tag)
                    domain_rolle_dokhier.Eintrag = SysMenu.SelectedNode.Text
                    domain_rolle_dokhier.MdiParent = Me.ParentForm
                    domain_rolle_dokhier.Show()
                Case 74 'Rolle Dokumenttyp 
                    domain_rolle_doktyp = New frmRolleDokumentTyp
                    domain_rolle_doktyp.Eintragnr = CLng(SysMenu.SelectedNode.Tag)
                    domain_rolle_doktyp.Eintrag = SysMenu.SelectedNode.Text
                    domain_rolle_doktyp.MdiParent = Me.ParentForm
                    domain_rolle_doktyp.Show()
                Case 75 'Berechtigung
                    domain_berechtigung = New frmDomainBerechtigung
                    domain_berechtigung.Eintragnr = CLng(SysMenu.SelectedNode.Tag)
                    domain_berechtigung.Eintrag = SysMenu.SelectedNode.Text
                    domain_berechtigung.MdiParent = Me.ParentForm
                    domain_berechtigung.Show()
                Case 76 'Dokumentart Daten
                    domain_dokart_daten = New frmDomainDokumentartDaten
                    domain_dokart_daten.Eintragnr = CLng(SysMenu.SelectedNode.Tag)
                    domain_dokart_daten.Eintrag = SysMenu.SelectedNode.Text
                    domain_dokart_daten.MdiParent = Me.ParentForm
                    domain_dokart_daten.Show()
                Case 78 'Prozess
                    domain_prozess = New frmDomainProzess
                    domain_prozess.Eintragnr = CLng(SysMenu.SelectedNode.Tag)
                    domain_prozess.Eintrag = SysMenu.SelectedNode.Text
                    domain_prozess.MdiParent = Me.ParentForm
                    domain_prozess.Show()
                Case 79 'Role Berechtigung
                    frmRole_Berechtigung = New frmRolleBerechtigung
                    frmRole_Berechtigung.Eintragnr = CLng(SysMenu.SelectedNode.Tag)
                    frmRole_Berechtigung.Eintrag = SysMenu.SelectedNode.Text
                    frmRole_Berechtigung.MdiParent = Me.ParentForm
                    frmRole_Berechtigung.Show()
                Case 81 'Funktionsgruppe
                    domain_funktionsgruppe = New frmDomainFunktionsgruppe
                    domain_funktionsgruppe.Eintragnr = CLng(SysMenu.SelectedNode.Tag)
                    domain_funktionsgruppe.Eintrag = SysMenu.SelectedNode.Text
                    domain_funktionsgruppe.MdiParent = Me.ParentForm
                    domain_funktionsgruppe.Show()
                Case 83 'Funktionsgruppe Rolle
                    frmFunktionsgruppeRolle = New frmFunktionsgruppeRolle
                    frmFunktionsgruppeRolle.Eintragnr = CLng(SysMenu.SelectedNode.Tag)
                    frmFunktionsgruppeRolle.Eintrag = SysMenu.SelectedNode.Text
                    frmFunktionsgruppeRolle.MdiParent = Me.ParentForm
                    frmFunktionsgruppeRolle.Show()
                Case 84 'Mitarbeiter Funktionsgruppe
                    frmMitarbeiterFunktionsgruppe = New frmMitarbeiterFunktionsgruppe
                    frmMitarbeiterFunktionsgruppe.Eintragnr = CLng(SysMenu.SelectedNode.Tag)
                    frmMitarbeiterFunktionsgruppe.Eintrag = SysMenu.SelectedNode.Text
                    frmMitarbeiterFunktionsgruppe.MdiParent = Me.ParentForm
                    frmMitarbeiterFunktionsgruppe.Show()
                Case 86 'Dokumente in Bearbeitung
                    fDokInBearbeitung = New frmDokumentInBearbeitung()
                    fDokInBearbeitung.Show()
                    fDokInBearbeitung.MdiParent = Me.ParentForm
                Case 87 'Neue Dokumente in die Verteilbuch generieren
                    ' The wait cursor covers only the generation, which runs on the UI thread, so
                    ' the form does not respond until Load_Neue_Dokumente returns.
                    Me.Cursor = Cursors.WaitCursor
                    ' A throwaway TreeView and clsMyDokumentart exist only to run
                    ' Load_Neue_Dokumente. Both are disposed right after, so nothing from that
                    ' tree is shown in this form.
                    tv = New TreeView
                    doc = New clsMyDokumentart
                    doc.Refresh = True
                    doc.Load_Neue_Dokumente(tv, "", False, 0)
                    doc.Dispose()
                    tv.Dispose()
                    Me.Cursor = Cursors.Default

                Case 88 'Genehmigung generieren
                    ' Nothing runs unless the user answers Yes. The wait cursor is set only around
                    ' the Generate_Berechtigungen call, and a confirmation follows once it
                    ' returns.
                    If MsgBox("Berechtigungen wirklich neu generieren?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                        Me.Cursor = Cursors.WaitCursor
                        DivFnkt.Generate_Berechtigungen()
                        Me.Cursor = Cursors.Default
                        MsgBox("Berechtigungen wurden generiert.", MsgBoxStyle.Information)
                    End If
                Case 89 'Pagelabels
                    ' Runs WordLib.Create_Labels directly, with no form. Any error it raises
                    ' reaches the outer Catch.
                    word = New WordLib()
                    word.Create_Labels()
                Case 90 ' Domain Anwendung : Objektbezeichnung
                    domain_objektbezeichnung = New frmDomainObjektbezeichnung
                    domain_objektbezeichnung.Eintragnr = CLng(SysMenu.SelectedNode.Tag)
                    domain_objektbezeichnung.Eintrag = SysMenu.SelectedNode.Text
                    domain_objektbezeichnung.MdiParent = Me.ParentForm
                    domain_objektbezeichnung.Show()

                Case 91 'Update Programme
                    frmUpdate = New frmedokaUpdate
                    ' ShowDialog keeps this handler waiting until the update form is closed. Cases
                    ' 92, 93, 106, 107, 108 and 119 use the same modal pattern, and none of those
                    ' forms becomes an MDI child.
                    frmUpdate.ShowDialog()

                Case 92 'Zuordnung Dok-Makro-Vorlage
                    mFrmZuordnungen = New frmDomainZuordnungen
                    mFrmZuordnungen.Eintragnr = CLng(SysMenu.SelectedNode.Tag)
                    mFrmZuordnungen.Eintrag = SysMenu.SelectedNode.Text
                    mFrmZuordnungen.ShowDialog()

                Case 93 'Dokumentverantwortlicher ändern 
                    mFrmSetDokumentverantw = New frmSetDokVerantwortlicher
                    mFrmSetDokumentverantw.ShowDialog()

                Case 94 'Statistik auf Dokumentebene
                    mfrmDokweb = New frmDokumentStatistik
                    ' Shown without MdiParent and not modal, so the statistics form opens as its
                    ' own top-level window next to the MDI container.
                    mfrmDokweb.Show()
                Case 95   'LogDatei Kontrollieren
                    mfrmDokLog = New frmLog
                    mfrmDokLog.MdiParent = Me.ParentForm
                    mfrmDokLog.Show()
                Case 96 'Restor Journal
                    frmRestorJournal = New frmRestorJournal
                    frmRestorJournal.MdiParent = Me.ParentForm
                    frmRestorJournal.Show()
                Case 97 ' Neue Dokumente 
                    frmNLDokumente = New frmNLDokumente
                    frmNLDokumente.MdiParent = Me.ParentForm
                    frmNLDokumente.Show()
                Case 98 ' Dokumenttyp Beschreibung
                    frmDomainDokumenttypBeschreibung = New frmDokumenttypbeschreibung
                    frmDomainDokumenttypBeschreibung.MdiParent = Me.ParentForm
                    frmDomainDokumenttypBeschreibung.Show()
                Case 99 ' Funktionsgruppe : Reportgruppe
                    mfunktionsgruppe_reportgruppe = New FrmFunktionsgruppe_Reportgruppe
                    mfunktionsgruppe_reportgruppe.Eintragnr = CLng(SysMenu.SelectedNode.Tag)
                    mfunktionsgruppe_reportgruppe.Eintrag = SysMenu.SelectedNode.Text
                    mfunktionsgruppe_reportgruppe.MdiParent = Me.ParentForm
                    mfunktionsgruppe_reportgruppe.Show()
                Case 100 ' Feldtyp
                    domain_feldtyp = New frmDomainFeldtyp
                    domain_feldtyp.Eintragnr = CLng(SysMenu.SelectedNode.Tag)
                    domain_feldtyp.Eintrag = SysMenu.SelectedNode.Text
                    domain_feldtyp.MdiParent = Me.ParentForm
                    domain_feldtyp.Show()
                Case 101 ' Steuerbefehlsbuch
                    steuerbefehl = New frmDomainSteuerbefehl
                    steuerbefehl.Eintragnr = CLng(SysMenu.SelectedNode.Tag)
                    steuerbefehl.Eintrag = SysMenu.SelectedNode.Text
                    steuerbefehl.MdiParent = Me.ParentForm
                    steuerbefehl.Show()
                Case 102 ' Sql-Analyzer
                    frmQuery = New frmQuery
                    frmQuery.Text = "EDOKA-Queryanalyzer"
                    frmQuery.MdiParent = Me.ParentForm
                    frmQuery.Show()
                Case 103 ' Auswertungen
                    FrmAuswertung = New frmReportSelection
                    FrmAuswertung.Text = "Auswertungen"
                    ' The wait cursor covers only Show. The inner Try restores the cursor and
                    ' shows the message itself, so an error in Show never reaches the outer Catch.
                    Me.Cursor = Cursors.WaitCursor
                    FrmAuswertung.MdiParent = Me.ParentForm
                    Try
                        FrmAuswertung.Show()
                    Catch ex As Exception
                        Me.Cursor = Cursors.Default
                        MsgBox(ex.Message)
                    End Try
                    ' Restores the cursor on the success path; the Catch above already did this on
                    ' failure.
                    Me.Cursor = Cursors.Default
                Case 104 ' Lösch-/Reaktivierungsgründe
                    frmGrund = New frmDomainGrund
                    frmGrund.Text = "Lösch-/Reaktivierungsgründe"
                    frmGrund.MdiParent = Me.ParentForm
                    frmGrund.Show()
                Case 105 ' Stellvertretung
                    frmStellvertretung = New frmDoaminStellvertretung
                    frmStellvertretung.Eintragnr = CLng(SysMenu.SelectedNode.Tag)
                    frmStellvertretung.Eintrag = SysMenu.SelectedNode.Text
                    frmStellvertretung.MdiParent = Me.ParentForm
                    frmStellvertretung.Show()
                Case 106 ' Notfallsicherung generieren
                    frmNotfallgenerate = New frmNotfallDataGenerate
                    frmNotfallgenerate.ShowDialog()
                Case 107 ' Sicherungsjournal
                    frmSicherungsjournal = New frmSicherungsjournal
                    frmSicherungsjournal.ShowDialog()

                Case 108 ' Notfallimport
                    frmNotfallimport = New frmNotfallimport
                    frmNotfallimport.ShowDialog()

                Case 110 ' Dokumentpaketübersicht
                    frmDokpaket = New frmDokumentpaketuebersicht(0)
                    frmDokpaket.Text = "Lösch-/Reaktivierungsgründe"
                    frmDokpaket.MdiParent = Me.ParentForm
                    frmDokpaket.Show()
                Case 111 ' Fremdanwendungen
                    ' From here on, form variables are declared inside their Case, so each is
                    ' local to that branch. This is why later cases can each declare their own
                    ' frmallgDomainEditor.
                    Dim FADomain As New frmDomainFAAppl
                    FADomain.Text = "EDOKA-Import - Fremdanwendungen"
                    FADomain.MdiParent = Me.ParentForm
                    FADomain.Show()

                Case 112 ' FA Dokumentart
                    Dim FADokTypDomain As New frmDomainFADokumenttyp
                    FADokTypDomain.Text = "EDOKA-Import - Zuweisung FA-Dokumenttyp zu EDOKA-Dokumenttyp"
                    FADokTypDomain.MdiParent = Me.ParentForm
                    FADokTypDomain.Show()
                Case 113 ' FA Journale
                    Dim FAjournale As New frmEDOKA_Import
                    FAjournale.Text = "EDOKA-Import - Journale"
                    FAjournale.MdiParent = Me.ParentForm
                    FAjournale.Show()
                Case 115 ' Banklagernd Parameter
                    Dim frmBLParameter As New frmBLParameter
                    frmBLParameter.Text = "Banklagernd Parameter"
                    frmBLParameter.MdiParent = Me.ParentForm
                    frmBLParameter.Show()
                Case 116 ' Partnermatrix
                    Dim frmpatnermatrix As New frmpartnermavip
                    frmpatnermatrix.Text = "Partner als Mitarbeiter/VIP"
                    frmpatnermatrix.MdiParent = Me.ParentForm
                    frmpatnermatrix.Show()
                Case 119 ' Fremdanwendungen Kostentr, Kontoausweis
                    Dim frmExportData As New frmExportDataFremdanwendung
                    frmExportData.ShowDialog()
                Case 122 'AVQ - Dokumente 
                    Dim frmAVQType As frmDomainAVQDoktype
                    frmAVQType = New frmDomainAVQDoktype()
                    frmAVQType.Eintragnr = CLng(SysMenu.SelectedNode.Tag)
                    frmAVQType.Eintrag = SysMenu.SelectedNode.Text
                    frmAVQType.MdiParent = Me.ParentForm
                    frmAVQType.Show()
                Case 123
                    Dim frmDokMail As New FrmDokMail
                    frmDokMail.MdiParent = Me.ParentForm
                    frmDokMail.Show()
                Case 124
                    Dim frmBlPartnerUebersicht As New frmBlPartnerUebersicht
                    frmBlPartnerUebersicht.MdiParent = Me.ParentForm
                    frmBlPartnerUebersicht.Show()
                Case 125 ' UMV Dokumente
                    Dim frmUmvDokumente As New frmUMVDokumente
                    frmUmvDokumente.MdiParent = Me.ParentForm
                    frmUmvDokumente.Show()
                    ' The form is shown and repainted before Load_Data is called, so the window is
                    ' already visible while its data loads.
                    frmUmvDokumente.Refresh()
                    frmUmvDokumente.Load_Data()
                Case 126 ' Dokumentenvorlagen Anzeigen
                    Dim dokvorlage As New clsNativ.clsNativeDok
                    ' All three properties are set before Show_Dokvorlagen runs. The parent passed
                    ' here is Me.MdiParent, not Me.ParentForm as in the earlier cases.
                    dokvorlage.Connectionstring = sConnectionString
                    dokvorlage.Mitarbeiternr = MitarbeiterNr
                    dokvorlage.Parentform = Me.MdiParent
                    dokvorlage.Show_Dokvorlagen()
                Case 128 'Office 2010 Params
                    ' Most entries from here on open the generic frmAllgDomainEditor with a name
                    ' string and the connection string. Among the cases that use it, only that
                    ' name differs, and each sets MdiParent to Me.MdiParent.
                    Dim frmallgDomainEditor As New frmAllgDomainEditor("Office_2010_Params", sConnectionString)
                    frmallgDomainEditor.MdiParent = Me.MdiParent
                    frmallgDomainEditor.Show()
                Case 129
                    Dim frmBinData As New frmBinData
                    ' frmBinData receives the connection string through its text box, not through
                    ' a constructor argument.
                    frmBinData.txtConnstring.Text = sConnectionString
                    frmBinData.MdiParent = Me.MdiParent
                    frmBinData.Show()
                Case 130 'Mail-Hinweis neuer Dokumente
                    Dim frmallgDomainEditor As New frmAllgDomainEditor("Dokumentmeldung", sConnectionString)
                    frmallgDomainEditor.MdiParent = Me.MdiParent
                    frmallgDomainEditor.Show()

                Case 131 'Bankleitzahl
                    Dim frmallgDomainEditor As New frmAllgDomainEditor("edex_bl_blanhang", sConnectionString)
                    frmallgDomainEditor.MdiParent = Me.MdiParent
                    frmallgDomainEditor.Show()
                Case 132 'Dokumentart Verantwortliche
                    Dim frmallgDomainEditor As New frmAllgDomainEditor("Mitarbeiter_DokSA_DokMD", sConnectionString)
                    frmallgDomainEditor.MdiParent = Me.MdiParent
                    frmallgDomainEditor.Show()

                Case 134
                    Dim frmallgDomainEditor As New frmAllgDomainEditor("Plugin", sConnectionString)
                    frmallgDomainEditor.MdiParent = Me.MdiParent
                    frmallgDomainEditor.Show()
                Case 135
                    ' frmVerbindungEditor gets three names plus the entry number as a literal,
                    ' 135, instead of reading it from the Tag. Cases 145 and 146 use the same form
                    ' with other names and their own numbers.
                    Dim frmVfield As New frmVerbindungEditor("Mitarbeiter", "Plugin", "PluginBerechtigung", 135)
                    frmVfield.MdiParent = Me.MdiParent
                    frmVfield.Show()
                Case 136
                    Dim frmallgDomainEditor As New frmAllgDomainEditor("PluginParameter", sConnectionString)
                    frmallgDomainEditor.MdiParent = Me.MdiParent
                    frmallgDomainEditor.Show()
                Case 137
                    Dim frmallgDomainEditor As New frmAllgDomainEditor("PDFPrint", sConnectionString)
                    frmallgDomainEditor.MdiParent = Me.MdiParent
                    frmallgDomainEditor.Show()
                Case 138
                    Dim frmallgDomainEditor As New frmAllgDomainEditor("MitarbeiterLogin", sConnectionString)
                    frmallgDomainEditor.MdiParent = Me.MdiParent
                    frmallgDomainEditor.Show()

                Case 139
                    Dim frmallgDomainEditor As New frmAllgDomainEditor("Funktion_Virtueller_Ordner", sConnectionString)
                    frmallgDomainEditor.MdiParent = Me.MdiParent
                    frmallgDomainEditor.Show()

                Case 140
                    Dim frmallgDomainEditor As New frmAllgDomainEditor("Funktion_Elektronisches_Dossier", sConnectionString)
                    frmallgDomainEditor.MdiParent = Me.MdiParent
                    frmallgDomainEditor.Show()
                Case 141
                    Dim frmallgDomainEditor As New frmAllgDomainEditor("MA_Virtueller_Ordner", sConnectionString)
                    frmallgDomainEditor.MdiParent = Me.MdiParent
                    frmallgDomainEditor.Show()
                Case 142
                    Dim frmallgDomainEditor As New frmAllgDomainEditor("MA_Elektronisches_Dossier", sConnectionString)
                    frmallgDomainEditor.MdiParent = Me.MdiParent
                    frmallgDomainEditor.Show()
                Case 143
                    Dim frmallgDomainEditor As New frmAllgDomainEditor("RegistryDelete_Mitarbeiter", sConnectionString)
                    frmallgDomainEditor.MdiParent = Me.MdiParent
                    frmallgDomainEditor.Show()
                Case 144
                    Dim frmallgDomainEditor As New frmAllgDomainEditor("RegistryDelete_Keys", sConnectionString)
                    frmallgDomainEditor.MdiParent = Me.MdiParent
                    frmallgDomainEditor.Show()
                Case 145
                    Dim frmVdokaufhebung As New frmVerbindungEditor("Dokumenttyp", "funktionsgruppe", "Dokumentaufhebung", 145)
                    frmVdokaufhebung.MdiParent = Me.MdiParent
                    frmVdokaufhebung.Show()
                Case 146
                    Dim frmVindexaenderung As New frmVerbindungEditor("Dokumenttyp", "funktionsgruppe", "dokumentindexmutation", 146)
                    frmVindexaenderung.MdiParent = Me.MdiParent
                    frmVindexaenderung.Show()
                Case 148
                    Dim frmallgDomainEditor As New frmAllgDomainEditor("ess_field_class", sConnectionString)
                    frmallgDomainEditor.MdiParent = Me.MdiParent
                    frmallgDomainEditor.Show()



            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub MnuNeuerKnoten_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuNeuerKnoten.Click
        Dim s_Eintrag As String
        Dim nNode As New TreeNode
        Dim Node As New TreeNode

        ' The prompt is message 500 from MyMsg. An empty answer, which InputBox also returns on
        ' Cancel, adds nothing.
        s_Eintrag = InputBox(MyMsg.Get_Meldungstext(500))
        If s_Eintrag = "" Then
            Exit Sub
        End If

        ' Needs a selected node. With none, nNode is Nothing, Nodes.Add throws, and no Try in this
        ' handler catches it.
        nNode = SysMenu.SelectedNode
        Node = nNode.Nodes.Add(s_Eintrag)
        With Node
            ' Tag 0 marks the node as not yet stored, so the next save inserts it under a newly
            ' drawn key. Image 3 is the icon this form gives nodes without children.
            .Tag = 0
            .ImageIndex = 3
            .SelectedImageIndex = 3
        End With
        ' The parent now has a child, so it switches to the icon pair used for branch nodes: 1
        ' normally and 2 when selected.
        nNode.ImageIndex = 1
        nNode.SelectedImageIndex = 2
        If nNode.GetNodeCount(True) > 0 Then
            nNode.ImageIndex = 1
            nNode.SelectedImageIndex = 2
        End If

        SysMenu.Refresh()

    End Sub

    ''' <summary>
    ''' Removes the selected node from the tree only. The database row is deleted on the next menu
    ''' save through todelete. The selected node's own Tag is queued, and so are the tags of all its
    ''' child nodes, which leave the tree with it.
    ''' </summary>
    Private Sub MnuKnotenLoeschen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuKnotenLoeschen.Click
        Dim NodeToDelete As New TreeNode
        Dim ParentNode As New TreeNode

        NodeToDelete = SysMenu.SelectedNode

        If Not SysMenu.SelectedNode Is Nothing Then
            ' The parent is captured before Remove, because a removed node's Parent is Nothing
            ' afterwards. It is still needed below to fix the parent's icon.
            ParentNode = NodeToDelete.Parent
            ' Confirmation uses message 3 from MyMsg. On No, the node stays and nothing is queued.
            If MyMsg.Show_MessageYesNo(3) = MsgBoxResult.Yes Then
                QueueTags(NodeToDelete)
                NodeToDelete.Remove()
            End If

            ' When the removed node was the last child, the parent goes back to the leaf icon 3; a
            ' root-level node has no parent, so nothing changes. This check also runs after a No,
            ' when the parent still has its children and keeps its icon.
            If Not ParentNode Is Nothing AndAlso ParentNode.GetNodeCount(True) = 0 Then
                ParentNode.ImageIndex = 3
                ParentNode.SelectedImageIndex = 3
            End If
            SysMenu.Refresh()
        End If


    End Sub

    ''' <summary>
    ''' Queues the tags of tn and all its descendants for deletion on the next save.
    ''' </summary>
    Private Sub QueueTags(ByVal tn As TreeNode)
        ' The counter goes up before storing, which is why index 0 is never used. The array grows
        ' one slot at a time: the 51st tag raises itodelete to 51, which exceeds UBound 50, so the
        ' array is resized to 0..51 and keeps the earlier tags.
        itodelete = itodelete + 1
        If itodelete > UBound(todelete) Then ReDim Preserve todelete(itodelete)
        ' Tag is an Object converted to Integer on store. A new node's 0 is queued as well.
        todelete(itodelete) = tn.Tag
        Dim child As TreeNode
        ' Children are visited depth-first, parent first. For example, deleting a branch with two
        ' leaf children queues three tags.
        For Each child In tn.Nodes
            QueueTags(child)
        Next
    End Sub
#Region "Drag and Drop"
    Private Sub TreeView_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles SysMenu.DragDrop

        ' The node is read before the presence check. If the data holds no TreeNode, GetData gives
        ' Nothing and the check below skips everything else.
        Dim DraggedNode As TreeNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)

        ' Make sure that source data was actually a tree node
        If (e.Data.GetDataPresent("System.Windows.Forms.TreeNode", False)) Then

            ' The tree view contains the drop target.
            ' Determine if the drop target is on this tree view.
            ' The mouse coordinates are relative to the control.
            Dim TargetPoint As Point = CType(sender, TreeView).PointToClient(New Point(e.X, e.Y))
            ' GetNodeAt returns Nothing when the drop lands on empty space, and then nothing
            ' happens.
            Dim TargetNode As TreeNode = CType(sender, TreeView).GetNodeAt(TargetPoint)
            If TargetNode Is Nothing Then Exit Sub
            ' A move onto the dragged node itself or onto one of its descendants is refused. The
            ' clone would be added inside the subtree that the later Remove takes out of the tree,
            ' so the whole branch would vanish. With Ctrl held the original stays, so copying into
            ' its own subtree is allowed.
            If Not (e.KeyState And CtrlMask) = CtrlMask AndAlso IsInSubtree(TargetNode, DraggedNode) Then Exit Sub

            ' Clone copies the node with its whole subtree, tags included. Moved entries therefore
            ' keep their database keys and are updated, not inserted, on the next save; a copy
            ' carries the same tags as its source.
            TargetNode.Nodes.Add(CType(DraggedNode.Clone, TreeNode))

            ' Expand the children 
            TargetNode.Expand()

            ' Remove original node on move
            If Not (e.KeyState And CtrlMask) = CtrlMask Then
                ' Copy or move is decided here from KeyState at drop time, not from the effect set
                ' in DragEnter. The original is removed only after its clone is in place, so the
                ' branch never leaves the tree.
                DraggedNode.Remove()
            End If
        End If
    End Sub


    ''' <summary>
    ''' True when node is root itself or lies below root.
    ''' </summary>
    Private Function IsInSubtree(ByVal node As TreeNode, ByVal root As TreeNode) As Boolean
        ' Walks up the Parent chain from node to the top of the tree. For example, with A dragged
        ' and target A1 under A, the walk meets A and returns True; a node in another branch
        ' reaches Nothing and returns False.
        While Not node Is Nothing
            If node Is root Then Return True
            node = node.Parent
        End While
        Return False
    End Function

    Private Sub TreeView_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles SysMenu.DragEnter

        ' Initiate copy on ctrl drag
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode") Then
            ' The effect is chosen once on entry, from the Ctrl bit. Data that is not a TreeNode
            ' gets None, so the tree refuses the drop.
            If (e.KeyState And CtrlMask) = CtrlMask Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.Move
            End If
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub TreeView_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles SysMenu.ItemDrag


        If e.Button = MouseButtons.Left Then
            ' Only left-button drags start a drag. Move and Copy are both allowed, so DragEnter
            ' can pick either by the Ctrl key. e.Item is the TreeNode, stored under its type name,
            ' which is the format string the drop handlers look for.
            DoDragDrop(e.Item, DragDropEffects.Move Or DragDropEffects.Copy)
        End If

    End Sub
#End Region

    Private Sub MnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuSave.Click
        conn.OpenConnection()           'Explizites Öffnen der Connection

        ' Only the descendants of the first root node are written. The root itself is not saved,
        ' and top-level nodes after Nodes(0) are not visited.
        Dim tn As TreeNode = SysMenu.Nodes(0)
        ' The sort counter starts at 0, and ListNodeCollectionRecursive raises it before each
        ' node, so the first saved node gets 1.
        Dim nSortNr As Integer = 0
        ListNodeCollectionRecursive(tn, nSortNr)

        conn.CloseConnection(True)      'Schliessen der Connection

    End Sub

    ''' <summary>
    ''' Saves each child of tnParent in order and descends into a child right after saving it, which
    ''' makes this a pre-order walk. iSort is passed ByRef, so the counter runs over the whole tree:
    ''' with children A (holding A1) and B, A gets 1, A1 gets 2 and B gets 3. Saving a parent before
    ''' its children matters, because a new parent gets its key in ListNodeSave before the children
    ''' read it as their ParentID.
    ''' </summary>
    Private Sub ListNodeCollectionRecursive(ByVal tnParent As System.Windows.Forms.TreeNode, ByRef iSort As Integer)
        Dim tnCurrent As TreeNode

        ' Starts with the first child, or with Nothing when there is none, so a leaf passed in
        ' ends the loop at once.
        If tnParent.GetNodeCount(False) > 0 Then
            tnCurrent = tnParent.Nodes(0)
        Else
            tnCurrent = Nothing
        End If

        ssort = 0
        While Not (tnCurrent Is Nothing)
            iSort = iSort + 1
            ListNodeSave(tnCurrent, iSort)
            If tnCurrent.GetNodeCount(False) > 0 Then
                ListNodeCollectionRecursive(tnCurrent, iSort)
            End If

            ' NextNode is the following sibling, and Nothing after the last one, which ends the
            ' loop.
            tnCurrent = tnCurrent.NextNode
        End While
    End Sub


    ''' <summary>
    ''' Writes one tree node through a new clsMySysadminfunkion, as an update when the Tag holds a
    ''' key or an insert when it is 0. It then works through the whole deletion queue.
    ''' </summary>
    Private Sub ListNodeSave(ByVal tn As System.Windows.Forms.TreeNode, ByRef isort As Integer)
        Dim KeyTab As New clsMyKey_Tabelle
        Dim dt As DataTable
        Dim key As Long
        Dim i, ileft, itop, iwidth, iheight As Integer
        Dim dbsysadmin As New clsMySysadminfunkion()

        ' Both helpers are given the shared conn that MnuSave opened before the walk started.
        KeyTab.cpMainConnectionProvider = conn
        dbsysadmin.cpMainConnectionProvider = conn

        ' Werte einlesen


        If tn.Tag <> 0 Then
            ' For a stored node, its row is read first so the four form geometry values can be
            ' written back unchanged. A new node gets 0 for all four.
            dbsysadmin.iSysadminfnktnr = CInt(tn.Tag)
            dbsysadmin.SelectOne()

            itop = dbsysadmin.iFtop.Value
            ileft = dbsysadmin.iFleft.Value
            iwidth = dbsysadmin.iFwidth.Value
            iheight = dbsysadmin.iFheight.Value
        End If  

        ' The change timestamp is set to now on every save, updates included. The creation
        ' timestamp is set only for new entries.
        dbsysadmin.daMutiert_am = Now()
        dbsysadmin.iMutierer = CInt(Globals.MitarbeiterNr)
        dbsysadmin.sBezeichnung = tn.Text
        dbsysadmin.sBeschreibung = ""
        ' ParentID is the parent node's Tag. Parents are saved before their children, so this is
        ' already a real key even for a parent inserted in this same save. Nodes directly under
        ' the first root take the root's Tag.
        dbsysadmin.iParentID = CInt(tn.Parent.Tag)

        dbsysadmin.iImageIndex = tn.ImageIndex
        dbsysadmin.iImageIndexOpen = tn.SelectedImageIndex
        ' isort is the node's position in the whole pre-order walk, not its position among its
        ' siblings.
        dbsysadmin.iSort = isort
        If tn.Tag = 0 Then dbsysadmin.daErstellt_am = Now()

        ' Every saved entry is written as active, with the session's language.
        dbsysadmin.bAktiv = True
        dbsysadmin.iSprache = CInt(Sprache)
        ' MandantNr is the session's client, read from Globals at save time.
        dbsysadmin.iMandantnr = CInt(MandantNr)
        dbsysadmin.iFtop = itop
        dbsysadmin.iFleft = ileft
        dbsysadmin.iFwidth = iwidth
        dbsysadmin.iFheight = iheight

        If tn.Tag <> 0 Then
            dbsysadmin.iSysadminfnktnr = CInt(tn.Tag)
            dbsysadmin.Update()
        Else
            ' A new node draws its key from KeyTab for sysadminfunktion, and the shared connection
            ' is opened again before Insert runs.
            key = KeyTab.get_dbkey("sysadminfunktion")
            conn.OpenConnection()
            dbsysadmin.iSysadminfnktnr = CInt(key)
            dbsysadmin.Insert()
            ' Storing the key in Tag turns the node into a stored one. Children saved next read it
            ' as their ParentID, and a later save updates this node instead of inserting it again.
            tn.Tag = key
        End If  

        'Löschen der nicht mehr benötigten Menueinträge
        For i = 1 To itodelete
            ' dbsysadmin is reused for the deletions, so its key field is overwritten only after
            ' this node's own row has been written.
            dbsysadmin.iSysadminfnktnr = todelete(i)
            dt = dbsysadmin.SelectOne()
            If dt.Rows.Count > 0 Then
                dbsysadmin.Delete()
            End If
        Next i
    End Sub

    Private Sub MnuNodeUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Dim s_Eintrag As String

        ' Renames only the tree node; the new text reaches the database as Bezeichnung on the next
        ' save. An empty answer or Cancel keeps the old name.
        s_Eintrag = InputBox("Neuer Name:")
        If s_Eintrag = "" Then
            Exit Sub
        End If

        ' Needs a selected node; with none, this line throws.
        SysMenu.SelectedNode.Text = s_Eintrag

    End Sub

    Private Sub TSBtnQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBtnQuit.Click
        Me.Close()
    End Sub

    Private Sub TSBtnSuche_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBtnSuche.Click
        menu.Init_Search()
        Try
            ' If SearchNode returns Nothing, the selection is cleared, EnsureVisible throws, and
            ' the empty Catch leaves it at that. Otherwise the found node is selected and scrolled
            ' into view.
            SysMenu.SelectedNode = menu.SearchNode(SysMenu, txtsuche.Text)
            SysMenu.SelectedNode.EnsureVisible()
        Catch
            'Continue
        End Try
    End Sub

    Private Sub TSBtnFilterAufheben_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBtnFilterAufheben.Click
        ' Clears the search text and calls Init_Search; the current selection stays where it is.
        txtsuche.Text = ""
        menu.Init_Search()
     
    End Sub

    Private Sub TSBtnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBtnNext.Click
        ' Each navigation button asks the shared menu object for the node to select, the same
        ' object SearchNode used, and the returned node replaces the current selection.
        SysMenu.SelectedNode = menu.FindNextNode(SysMenu)
        
    End Sub
    Private Sub TSBtnFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBtnFirst.Click
        SysMenu.SelectedNode = menu.FindFirst(SysMenu)

    End Sub

    Private Sub TSBtnPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBtnPrevious.Click
        SysMenu.SelectedNode = menu.FindPrevNode(SysMenu)
     
    End Sub

    Private Sub TSBtnLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBtnLast.Click
        SysMenu.SelectedNode = menu.FindLastNode(SysMenu)
      
    End Sub

    Private Sub txtsuche_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtsuche.KeyDown
        If e.KeyCode = Keys.Enter Then
            TSBtnSuche_Click(sender, e)
            ' After an Enter search, focus moves to the tree, so the arrow keys handled in
            ' SysMenu_KeyUp can navigate from the result right away.
            SysMenu.Focus()
        End If
    End Sub


    Private Sub txtsuche_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtsuche.Click

    End Sub

    Private Sub SysMenu_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SysMenu.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on a node acts like a double-click. The KeyEventArgs is accepted where
            ' EventArgs is expected, and the handler reads only the selected node.
            SysMenu_DblClick(sender, e)

        End If

    End Sub
    Private Sub SysMenu_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SysMenu.KeyUp
        ' Arrow keys are mapped on key release: Left to first, Up to previous, Down to next and
        ' Right to last. These calls come after the TreeView's own arrow-key handling, so the
        ' selection they set is the one that stays.
        If e.KeyCode = Keys.Left Then
            TSBtnFirst_Click(sender, e)
        End If
        If e.KeyCode = Keys.Up Then
            TSBtnPrevious_Click(sender, e)
        End If
        If e.KeyCode = Keys.Down Then
            TSBtnNext_Click(sender, e)
        End If
        If e.KeyCode = Keys.Right Then
            TSBtnLast_Click(sender, e)
        End If

    End Sub

    Private Sub SysMenu_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles SysMenu.AfterSelect

    End Sub
End Class
