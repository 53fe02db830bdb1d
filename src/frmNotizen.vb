''' <summary>
''' Dialog that shows one note with its subject, the employee who last changed it and the change
''' date, and optionally lets the user edit the subject and text. The caller fills Betreff, Notiz,
''' Mutierer (an employee number as text), MutiertAm and FrmReadOnly before showing it. On load, the
''' employee number is looked up through clsMitarbeiter on the shared conn and replaced by a
''' readable name. Only OK writes the edited text back into Betreff and Notiz, where the caller
''' reads it after the dialog closes.
''' </summary>
Public Class frmNotizen
    Inherits System.Windows.Forms.Form

    Private m_betreff As String
    Private m_notiz As String
    ''' <summary>
    ''' Holds the employee number on input; Load overwrites it with the name text when the lookup
    ''' succeeds.
    ''' </summary>
    Private m_Mutierer As String
    Private m_MutiertAm As String
    Private m_readonly As Boolean = False

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Public Property Betreff() As String
        Get
            Betreff = m_betreff
        End Get
        Set(ByVal Value As String)
            m_betreff = Value
        End Set
    End Property

    Public Property Notiz() As String
        Get
            Notiz = m_notiz
        End Get
        Set(ByVal Value As String)
            m_notiz = Value
        End Set
    End Property

    Public Property Mutierer() As String
        Get
            Mutierer = m_Mutierer
        End Get
        Set(ByVal Value As String)
            m_Mutierer = Value
        End Set
    End Property

    Public Property MutiertAm() As String
        Get
            MutiertAm = m_MutiertAm
        End Get
        Set(ByVal Value As String)
            m_MutiertAm = Value
        End Set
    End Property

    Public Property FrmReadOnly() As Boolean
        Get
            FrmReadOnly = m_readonly
        End Get
        Set(ByVal Value As Boolean)
            m_readonly = Value
        End Set
    End Property

    Private Sub frmNotizen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starts as Nothing so Finally disposes only an object that was actually created.
        Dim ma As edokadb.clsMitarbeiter = Nothing
        Try
            ma = New edokadb.clsMitarbeiter
            ma.cpMainConnectionProvider = conn
            ' CInt throws on non-numeric text; the empty Catch then leaves Mutierer as the raw
            ' input and the form still loads.
            ma.iMitarbeiternr = CInt(Mutierer)
            ma.SelectOne()
            ' Builds text in the form "Name Vorname , Tgnummer" from the fetched record.
            Mutierer = ma.sName.ToString & " " & ma.sVorname.ToString & " , " & ma.sTgnummer.ToString
        Catch

        Finally
            If ma IsNot Nothing Then ma.Dispose()
        End Try

        TextBox1.Text = Betreff
        TextBox2.Text = Notiz
        txtMutierer.Text = Mutierer
        txtMutiertAm.Text = MutiertAm

        ' Read-only mode locks both text boxes and swaps OK/Cancel for a single close button.
        If FrmReadOnly Then
            BtnAbbruch.Visible = False
            BtnOK.Visible = False
            TextBox1.ReadOnly = True
            TextBox2.ReadOnly = True
            btnClose.Visible = True
        Else
            BtnAbbruch.Visible = True
            BtnOK.Visible = True
            btnClose.Visible = False
        End If
    End Sub

    Private Sub BtnAbbruch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAbbruch.Click
        Close()
    End Sub

    ''' <summary>
    ''' Cancel and Close skip this copy, so Betreff and Notiz keep the values the caller passed in.
    ''' </summary>
    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Betreff = TextBox1.Text
        Notiz = TextBox2.Text
        Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblMutierer.Click

    End Sub
End Class
