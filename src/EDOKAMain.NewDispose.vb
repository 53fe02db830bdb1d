Imports System.Data.SqlClient
Imports System.Runtime.CompilerServices
Imports C1.Win.C1Command
Imports PdfPrintingNet
Imports XLSLib
Imports System.Environment
Imports EDOKALib.Common.FileExtensions
Imports EDOKALib.Common
Imports EDOKALib.BusinessFacade
Imports EDOKALib.BusinessFacade.Utils
Imports System.Timers
Partial Public Class EDOKAMain
    Inherits System.Windows.Forms.Form
    Implements mMain.SingleInstance.ISingleInstanceForm


#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Start state and helper forms are set up before InitializeComponent builds the controls.
    ''' Creating the helper forms does not show them.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        fcheckdoc = New frmDefekteDokumente
        ShowDefekteDokumente = False
        ShowGeburtstag = False
        ' 900000 ms is 15 minutes. The timer is created stopped. Elapsed fires only after it is
        ' enabled, then repeats because AutoReset defaults to True.
        MyTimer = New System.Timers.Timer(900000)
        forceexit = False
        ' VB array bounds are upper bounds, so each of these arrays holds 11 entries, indices 0 to
        ' 10.
        pnr = New Integer(10) {}
        spnr = New Integer(10) {}
        Edoka_Gestartet = False
        on_Create = False
        frmPartnerzusammenlegungForm = New frmPartnerzusammenlegung
        ' A VB Collection is 1-based, so the first item is mnucollection(1), not mnucollection(0).
        mnucollection = New Collection

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is False when called from the finalizer. Managed components may be released
        ' only when it is True.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Always call the base so the form and its child controls are released in both cases.
        MyBase.Dispose(disposing)
    End Sub

#End Region

End Class
