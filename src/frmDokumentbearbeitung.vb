' Declares the instance state of a Windows Forms form class. The state includes a custom event, a
' Word helper reference, several DataTable fields, seven MultiComboBox controls bound with
' WithEvents, six tab page references, and document and document-type objects. A second group of
' fields ending in br parallels the first group's IDs, tables, replace flag, type number, status
' and document objects.
Imports ElneVex.EDOKALib.BusinessFacade
Imports ElneVex.EDOKALib.Common
Imports ElneVex.xLib.Admin
Imports ElneVex.ResourceNames
Imports ElneVex.EDOKALib.BusinessLogic
Imports ElneVex.edokadb
Imports ElneVex.edokadb.Helper
Imports System.Windows

Imports System.Runtime.Serialization.Formatters.Binary
Imports ElneVex.EDOKALib.DataTyp
Imports ALLGEMEIN.UI
Imports ElneVex.EDOKALib
Imports ALLGEMEIN
Imports ElneVex.exLib.Reporting
Imports ElneVex.xLib.ClientViews
Imports ElneVex.exLib.Validation
Imports Microsoft.Office.Interop
Imports ElneVex.EDOKALib.PDFTools

Partial Public Class frmDokumentbearbeitung
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Handlers must match the show_partnerEventHandler delegate signature, and RaiseEvent does
    ''' nothing when no handler is attached.
    ''' </summary>
    Event show_partner As show_partnerEventHandler
    Private components As System.ComponentModel.IContainer
    Private txtBemerkungVerantwortlicher As String
    ''' <summary>
    ''' Public, so code outside the form can read or replace the Word helper; it stays Nothing until
    ''' something assigns it.
    ''' </summary>
    Public w As WordLib
    Private On_Load As Boolean
    Private NewDokumentID As String
    Private CurrentProfil As Long
    Private m_dokumenttypnr As Long
    Private m_createdocument As Boolean
    ''' <summary>
    ''' Public and mutable, unlike NewDokumentID, so callers outside the form can set or read the
    ''' document ID directly.
    ''' </summary>
    Public DokumentID As String
    Private i As Integer
    Private ii As Integer
    ''' <summary>
    ''' These DataTable fields start as Nothing, so each must be assigned before its rows or columns
    ''' are used.
    ''' </summary>
    Private Notizen As System.Data.DataTable
    Private Dokumentersetzen As System.Data.DataTable
    Private Dokumentzuorndungen As System.Data.DataTable
    Private DokumentInfoMeldungen As System.Data.DataTable
    Private DokumentFunktionen As System.Data.DataTable
    Private m_barcodeid As String
    Private zu_retournieren As Boolean
    Private teamzustaendig As Integer
    Private VIBeachten As Boolean
    Private m_KopyErsetzDokBez As String
    Private m_KopyErsetzDokDatum As String
    Private m_KopyDokErsetzten As Boolean
    Private m_dokument_ist_abgeschlossen As Boolean
    Private m_dokumentinfobearbeiten As Boolean
    Private m_profilnr As Long
    Private m_profile As System.Data.DataTable
    Private m_Partnernr As String
    Private m_KopyDokID As String
    Private m_IsPDF As Boolean
    Private savestatus As Integer
    Private firststatus As Integer
    Private saveverantwortlicher As Integer
    ''' <summary>
    ''' Typed As Object, so member access on it is late-bound when Option Strict is off and fails
    ''' only at run time.
    ''' </summary>
    Private SaveBM As Object
    Private validationerror As Boolean
    Private Check_Existing_Adresse As Boolean
    Private Use_BL_Status As Boolean
    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these combo boxes; assigning a new instance moves
    ''' the handlers to it and unhooks the old one.
    ''' </summary>
    Friend WithEvents mcbverantwortlich As MultiComboBox
    Friend WithEvents mcbunterschriftlinks As MultiComboBox
    Friend WithEvents mcbunterschriftrechts As MultiComboBox
    Friend WithEvents mcbpostzustellung As MultiComboBox
    Friend WithEvents mcbkube As MultiComboBox
    Friend WithEvents mcbzust As MultiComboBox
    Friend WithEvents mcbteam As MultiComboBox
    Private moeglichestati As System.Data.DataTable
    Private funktionsliste As String
    Private selectedstatus As Integer
    Private ErsetzenMoeglich As Boolean
    Private tbp0 As System.Windows.Forms.TabPage
    Private tbp1 As System.Windows.Forms.TabPage
    Private tbp2 As System.Windows.Forms.TabPage
    Private tbp3 As System.Windows.Forms.TabPage
    Private tbp4 As System.Windows.Forms.TabPage
    Private tbp5 As System.Windows.Forms.TabPage
    Private Doktyp As ElneVex.edokadb.clsDokumenttyp
    Private doc As ElneVex.edokadb.clsDokument
    Private BedingteRetournierung As Boolean
    ''' <summary>
    ''' The br fields repeat the document ID, tables, replace flag, type number, status and document
    ''' objects for a second document.
    ''' </summary>
    Private NewDokumentIDBR As String
    Private DokumentIDBR As String
    Private Notizenbr As System.Data.DataTable
    Private Dokumentersetzenbr As System.Data.DataTable
    Private Dokumentzuorndungenbr As System.Data.DataTable
    Private DokumentInfoMeldungenbr As System.Data.DataTable
    Private DokumentFunktionenbr As System.Data.DataTable
    Private ErsetzenMoeglichbr As Boolean
    Private DokumenttypNrBr As Integer
    Private SaveStatusBR As Integer
    Private progress As frmProgress
    Private m_edex_folgestatus As Integer
    Private BaseTrefferliste As frmTrefferliste
    Private DokTypBR As ElneVex.edokadb.clsDokumenttyp
    Private docbr As ElneVex.edokadb.clsDokument
    Private changeteam As Integer
    Private m_zustaendiger As Integer
    Private m_verantwortlicher As Integer
    Private m_unterschriftlinks As Integer
    Private m_unterschriftrechts As Integer
    Private m_fanummer1 As String
    Private m_fanummer2 As String
    Private m_fanummer3 As String
    Private m_neuedokumentid As String
    ''' <summary>
    ''' These change flags default to False, so every change must set them explicitly.
    ''' </summary>
    Private M_Partnerwechsel As Boolean
    Private m_Statuswechsel As Boolean
    Private m_verantwortlicherwechsel As Boolean
    Private m_avqwerte As AvaloqDokumentWerte
    ''' <summary>
    ''' Both reference strings start as Nothing, not as an empty string, until something assigns
    ''' them.
    ''' </summary>
    Private m_Avq_auth_extl_ref1 As String
    Private m_Avq_auth_extl_ref2 As String
End Class
