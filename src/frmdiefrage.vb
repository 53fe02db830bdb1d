''' <summary>
''' Die Frage stellen, was nach der MBL-Manuellen Behandlung mit den Dokumenten zu tun ist.
''' </summary>
Public Class frmDieFrage
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region " Windows Form Designer generated code "

    Dim m_delete As Boolean
    Public Property Deletefrage() As Boolean
        Get
            Return (m_delete)
        End Get
        Set(ByVal value As Boolean)
            m_delete = value
        End Set
    End Property
    Dim m_dokumentstatus As Integer
    Public Property DokumentStatus() As Integer
        Get
            Return (m_dokumentstatus)
        End Get
        Set(ByVal value As Integer)
            m_dokumentstatus = value
        End Set
    End Property
    Dim m_neueversion As Boolean
    Public Property NeueVersion() As Boolean
        Get
            Return (m_neueversion)
        End Get
        Set(ByVal value As Boolean)
            m_neueversion = value
        End Set
    End Property
    Dim m_bestehendeversion As Boolean
    Public Property BestehendeVersion() As Boolean
        Get
            Return (m_bestehendeversion)
        End Get
        Set(ByVal value As Boolean)
            m_bestehendeversion = value
        End Set
    End Property
    ''' <summary>
    ''' The backing field is an Integer, so assigning True stores -1 and the getter returns True for
    ''' any nonzero value.
    ''' </summary>
    Dim m_loeschung As Integer
    Public Property Loeschung() As Boolean
        Get
            Return (m_loeschung)
        End Get
        Set(ByVal value As Boolean)
            m_loeschung = value
        End Set
    End Property
    Dim m_inkl_bedingte_retournierung As Boolean = False
    Public Property Inkl_Bedingte_Retournierung() As Boolean
        Get
            Return (m_inkl_bedingte_retournierung)
        End Get
        Set(ByVal value As Boolean)
            m_inkl_bedingte_retournierung = value
        End Set
    End Property

    ''' <summary>
    ''' Abbruch leaves the three choice flags untouched, so they keep whatever values they held
    ''' before.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.DialogResult = Windows.Forms.DialogResult.Abort
        Me.Close()
    End Sub

#End Region

    ''' <summary>
    ''' Deletefrage, DokumentStatus and Inkl_Bedingte_Retournierung are read only here, so the
    ''' caller must set them before the form is shown. Later changes do not alter the layout.
    ''' </summary>
    Private Sub frmDieFrage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' wenn wir nicht aus der dokumentbearbeitung aufgerufen werden, dann sind wir aus der versendungsvorbereitung aufgerufen
        ' der text wir durch ein globales objekt gesetzt

        PictureBox3.Visible = False

        ' die abfrage nach neue version/status ändern
        If (Me.Deletefrage) Then
            ' versandvorbereitung
            ' 1.1 bei Dokumenten mit Status=169 (versendungsbereit):
            ' das Frage-Fenster wird angezeigt mit Meldung 
            ' Dokument unter diesem Pfad schon vorhanden. [Ja, alt kopieren | [Nein] ] 
            ' Fall Ja  ->  Das manuell behandelte Dokument wird unter dem gleichen Pfad gespeichert, 
            ' welches das COLD-Dokument hat.  Das alte Dokument wird grundsätzlich NICHT auf alt gemacht. 
            ' Dies ist zu unterscheiden von dem Fall in der Dokumentenbearbeitung, 
            ' wo die Frage ebenfalls im Fall statuts=169 geklärt werden müssen.
            ' Fall Nein -> neuer Pfad entsteht 
            If (Me.DokumentStatus = 1) Then
                ' also versendungsbereit
                btndel.Visible = False
                ' btndel, btnNeueVersion and BtnInfo share the same location, so each branch must
                ' leave at most one of them visible.
                btnBestehendeVersion.Visible = True
                btnNeueVersion.Visible = True
                ' The designer captions are "Ja" on btnNeueVersion and "Nein" on
                ' btnBestehendeVersion.
                Label2.Text = MyTxt.gettext(82) 'Dokument unter diesem Pfad bereits vorhanden. [Ja, alt kopieren | [Nein] ] 
                ' This global flag is only ever set here, never cleared. Resetting it is left to
                ' other code.
                Globals.DokAnKundeVersant = True
            Else
                'Versandfehler
                'Leider ist ein Versandfehler aufgetreten. Kann das Dokument nach Löschung des Eintrages im Postausgangsbuch zum Kunden gesendet werden? [Ja] 
                'Fall Ja : mache Dokument Alt . In dieser angepassten Meldung ist der Löschbutton zu verwenden, nicht der "Nein" Button.
                btndel.Visible = True
                btnNeueVersion.Visible = False
                btnBestehendeVersion.Visible = False
                ' Like DokAnKundeVersant, this global is set but never reset by this form.
                Globals.DokAnKundeVersantPruefen = True
                Label2.Text = MyTxt.gettext(117) 'Leider ist ein Versandfehler aufgetreten. Kann das Dokument nach Löschung des Eintrages im Postausgangsbuch zum Kunden gesendet werden? [Nein]
            End If
        Else
            ' manuelle behandlung
            ' Abfrage Löschung bzw. alte Version
            ' Dokumentstatus ist ‘Registriert’ ( 8 ) 
            ' Wenn in der Dokumentenverarbeitung bei einem mit Status=168 (Registriert) 
            ' verdrängt ja sagt, so muss die bestehende Version vom COLD gelöscht werden. 
            ' Es gibt keine Abfrage, ob das alte COLD-Dokument auf alt gemacht werden soll.
            If (Me.DokumentStatus = 1) Then
                ' versandbereit
                btndel.Visible = False
                btnBestehendeVersion.Visible = True
                btnNeueVersion.Visible = True
                BtnInfo.Visible = False

                ' Der Benutzer will das Dokument generieren.
                ' der Benutzer will nicht automatisch retour oder vernichten zum Kunden senden
                If (Me.Inkl_Bedingte_Retournierung) Then
                    ' This is info-only mode: Abbruch is hidden and ControlBox is off, so BtnInfo
                    ' is the only visible button.
                    btnBestehendeVersion.Visible = False
                    btndel.Visible = False
                    btnNeueVersion.Visible = False
                    BtnInfo.Visible = True
                    Button1.Visible = False
                    PictureBox3.Visible = True
                    'Beim Generieren dieses Dokumentes wird eine neue Version erstellt. Die alten Dokumentendateien inklusive Signaturen werden vom Archiv gelöscht. Eine eventuell noch vorhandene TIFF-Datei wird auf "alt" gesetzt.
                    Label2.Text = MyTxt.gettext(120)
                Else
                    ' Status 1 in manual handling shows message 115, and status 2 shows 116.
                    Label2.Text = MyTxt.gettext(115)
                End If


            ElseIf (Me.DokumentStatus = 2) Then
                ' versandt
                btndel.Visible = False
                btnBestehendeVersion.Visible = False
                btnNeueVersion.Visible = True
                BtnInfo.Visible = False

                ' Der Benutzer will das Dokument generieren.
                ' der Benutzer will nicht automatisch retour oder vernichten zum Kunden senden
                If (Me.Inkl_Bedingte_Retournierung) Then
                    btnBestehendeVersion.Visible = False
                    btndel.Visible = False
                    btnNeueVersion.Visible = False
                    BtnInfo.Visible = True
                    Button1.Visible = False
                    PictureBox3.Visible = True
                    'Beim Generieren dieses Dokumentes wird eine neue Version erstellt. Die alten Dokumentendateien inklusive Signaturen werden vom Archiv gelöscht. Eine eventuell noch vorhandene TIFF-Datei wird auf "alt" gesetzt.
                    Label2.Text = MyTxt.gettext(120)
                Else
                    Label2.Text = MyTxt.gettext(116)
                End If

            ElseIf (Me.DokumentStatus = 0) And Me.Inkl_Bedingte_Retournierung Then
                ' Der Benutzer will das Dokument generieren.
                ' der Benutzer will nicht automatisch retour oder vernichten zum Kunden senden
                btndel.Visible = False
                btnBestehendeVersion.Visible = False
                btnNeueVersion.Visible = False

                Button1.Visible = False
                BtnInfo.Visible = True
                PictureBox3.Visible = True
                'Beim Generieren dieses Dokumentes wird eine neue Version erstellt. Die alten Dokumentendateien inklusive Signaturen werden vom Archiv gelöscht. Eine eventuell noch vorhandene TIFF-Datei wird auf "alt" gesetzt.
                Label2.Text = MyTxt.gettext(120)

            End If

        End If
    End Sub

    ''' <summary>
    ''' Each choice handler sets all three flags, so exactly one of Loeschung, NeueVersion and
    ''' BestehendeVersion is True after a choice.
    ''' </summary>
    Private Sub btndel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndel.Click
        Me.Loeschung = True
        Me.NeueVersion = False
        Me.BestehendeVersion = False
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub btnNeueVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNeueVersion.Click

        Me.Loeschung = False
        ' OK together with NeueVersion is the only result that reports the "Ja" choice.
        Me.NeueVersion = True
        Me.BestehendeVersion = False
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub btnBestehendeVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBestehendeVersion.Click

        Me.Loeschung = False
        Me.NeueVersion = False
        Me.BestehendeVersion = True

        ' With status 2 the caller gets Abort, the same result as cancelling, even though
        ' BestehendeVersion is now True. Callers must check DialogResult before the flags.
        If DokumentStatus = 2 Then
            Me.DialogResult = Windows.Forms.DialogResult.Abort
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
        Me.Close()

    End Sub

    ''' <summary>
    ''' The info acknowledgement returns Abort like Abbruch, so the caller cannot distinguish the
    ''' two.
    ''' </summary>
    Private Sub BtnInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnInfo.Click

        Me.DialogResult = Windows.Forms.DialogResult.Abort
        Me.Close()

    End Sub
End Class
