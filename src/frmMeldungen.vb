' Shows a user's messages in a grid, lets them mark messages as read, unread or deleted, forward
' or write messages, and open the documents linked to them. All database work goes through
' Generic_Select, which picks a stored procedure by a number from 1 to 8 and takes its parameter
' values from form fields that each caller sets just before the call. Loading fills the deputy
' combo box before anything else, because the message query reads its selected value. The grid's
' MouseUp and KeyUp handlers show the chosen message and mark unread ones. For reminder subjects
' they load the document's reminder date, which Button3 saves back. A timer polls for unread
' messages and asks the user whether to show them.
Partial Public Class frmMeldungen
    Inherits System.Windows.Forms.Form

    'Das Windows Form-Designer erfordert diesen Aufruf.
    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem Aufruf von InitializeComponent() hinzu

    End Sub

    ''' <summary>
    ''' Data source of the grid; Daten_Aktualisieren replaces it with a new table on every refresh.
    ''' </summary>
    Dim meldungen As New DataTable
    Dim datentyp As Integer
    'ComboBox zur Auswahl des Stellvertreter-Mitarbeiters 
    Private WithEvents MCBSTV As MultiComboBox
    ''' <summary>
    ''' Stays True until the load handler ends, so filling and preselecting the deputy combo box
    ''' does not start extra reloads through MCBSTV_SelectedValueChanged.
    ''' </summary>
    Dim On_Load As Boolean = True

    ''' <summary>
    ''' Recipient, text, subject and document ID used by the insert types 5 and 6. They are set by
    ''' the write-only properties or by the forward handlers. dokumentid is also set by grid row
    ''' selection and used by type 7 and Button3.
    ''' </summary>
    Dim empfaenger As Integer
    Dim meldungstext As String
    Dim betreff As String
    Dim dokumentid As String
    ''' <summary>
    ''' When True, a type 5 insert sends dokumentid even while Button1 is disabled.
    ''' </summary>
    Dim bWithDokID As Boolean

    ''' <summary>
    ''' The write-only properties let a caller fill the send fields from outside; only
    ''' Generic_Select reads the values they store.
    ''' </summary>
    WriteOnly Property propDokID() As String
        Set(ByVal Value As String)
            dokumentid = Value
        End Set
    End Property
    WriteOnly Property propMeldungText() As String
        Set(ByVal Value As String)
            meldungstext = Value
        End Set
    End Property
    WriteOnly Property propEmpfaenger() As Integer
        Set(ByVal Value As Integer)
            empfaenger = Value
        End Set
    End Property
    WriteOnly Property propBetreff() As String
        Set(ByVal Value As String)
            betreff = Value
        End Set
    End Property
    WriteOnly Property propWithDokID() As Boolean
        Set(ByVal Value As Boolean)
            bWithDokID = Value
        End Set
    End Property
    Public Event NeueMeldung()

    Dim Meldungsnr As Integer
    ''' <summary>
    ''' Interval is 700000 ms, about 11.7 minutes. A System.Timers.Timer without a
    ''' SynchronizingObject raises Elapsed on a thread pool thread.
    ''' </summary>
    Dim WithEvents MyTimer As New Timers.Timer(700000)

    ''' <summary>
    ''' Runs the stored procedure chosen by typ and returns its result set as a DataTable. Types 2
    ''' to 6 change data, and their callers ignore the returned table. All parameter values come
    ''' from form fields, so those fields must be set before the call.
    ''' </summary>
    Function Generic_Select(ByVal typ As Integer) As DataTable
        Dim scom As New SqlClient.SqlCommand
        ' Types 5 and 6 call the same insert procedure; below they differ only in the document ID
        ' and in @weiterleiten (1 for type 5, 0 for type 6).
        Select Case typ
            Case 1
                scom.CommandText = "dbo.SP_message_getmessage"
            Case 2
                scom.CommandText = "dbo.SP_message_setgelesen"
            Case 3
                scom.CommandText = "dbo.SP_message_setungelesen"
            Case 4
                scom.CommandText = "dbo.SP_message_setgeloescht"
            Case 5
                scom.CommandText = "dbo.SP_message_insert"
            Case 6
                scom.CommandText = "dbo.SP_message_insert"
            Case 7
                scom.CommandText = "dbo.SP_message_getPartner_Profil"
            Case 8
                scom.CommandText = "dbo.SP_message_getstellvertreter"
        End Select

        scom.CommandType = CommandType.StoredProcedure
        Dim Tabelle As New DataTable
        Dim Adapter1 As New SqlClient.SqlDataAdapter(scom)
        ' The shared application connection is used. SqlDataAdapter.Fill opens a closed connection
        ' and closes it again, and leaves an open one open.
        scom.Connection = Globals.conn.scoDBConnection
        Try
            Select Case typ
                Case 1
                    ' When no deputy is chosen, the logged-in user's number is used instead.
                    ' OrElse keeps the Nothing comparison from running against DBNull.
                    If MCBSTV.SelectedValue Is DBNull.Value OrElse MCBSTV.SelectedValue = Nothing Then
                        scom.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MitarbeiterNr))
                    Else
                        scom.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MCBSTV.SelectedValue))
                    End If
                    scom.Parameters.Add(New SqlClient.SqlParameter("@typ", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, datentyp))
                ' Types 2 to 4 change the status of one message, identified by Meldungsnr, for the
                ' logged-in user.
                Case 2
                    scom.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MitarbeiterNr))
                    scom.Parameters.Add(New SqlClient.SqlParameter("@messagenr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Meldungsnr))
                Case 3
                    scom.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MitarbeiterNr))
                    scom.Parameters.Add(New SqlClient.SqlParameter("@messagenr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Meldungsnr))
                Case 4
                    scom.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MitarbeiterNr))
                    scom.Parameters.Add(New SqlClient.SqlParameter("@messagenr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Meldungsnr))
                Case 5
                    scom.Parameters.Add(New SqlClient.SqlParameter("@absender", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MitarbeiterNr))
                    scom.Parameters.Add(New SqlClient.SqlParameter("@empfaenger", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, empfaenger))
                    scom.Parameters.Add(New SqlClient.SqlParameter("@betreff", SqlDbType.VarChar, 1024, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, betreff))
                    scom.Parameters.Add(New SqlClient.SqlParameter("@meldung", SqlDbType.VarChar, 1024, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, meldungstext))
                    ' The document ID goes with the message only when a document row is selected
                    ' (Button1 enabled) or propWithDokID was set. Otherwise an empty string is
                    ' sent.
                    If Button1.Enabled = True Or bWithDokID = True Then
                        scom.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumentid))
                    Else
                        scom.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, ""))
                    End If
                    scom.Parameters.Add(New SqlClient.SqlParameter("@status", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 0))
                    scom.Parameters.Add(New SqlClient.SqlParameter("@weiterleiten", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 1))
                    scom.Parameters.Add(New SqlClient.SqlParameter("@typ", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 0))
                Case 6
                    scom.Parameters.Add(New SqlClient.SqlParameter("@absender", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MitarbeiterNr))
                    scom.Parameters.Add(New SqlClient.SqlParameter("@empfaenger", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, empfaenger))
                    scom.Parameters.Add(New SqlClient.SqlParameter("@betreff", SqlDbType.VarChar, 1024, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, betreff))
                    scom.Parameters.Add(New SqlClient.SqlParameter("@meldung", SqlDbType.VarChar, 1024, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, meldungstext))
                    scom.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, ""))
                    scom.Parameters.Add(New SqlClient.SqlParameter("@status", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 0))
                    scom.Parameters.Add(New SqlClient.SqlParameter("@weiterleiten", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 0))
                    scom.Parameters.Add(New SqlClient.SqlParameter("@typ", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 0))
                Case 7
                    ' Looks up partner data for the current document; Button2 reads NRPAR00 and
                    ' dokumentart from the first row.
                    scom.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumentid))
                    scom.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MitarbeiterNr))
                Case 8
                    ' Returns the people the current user can view messages for; the load handler
                    ' binds the result through the columns Mitarbeiter and mitarbeiternr.
                    scom.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MitarbeiterNr))
            End Select
            If typ = 1 Then
            End If

            ' Fill runs the procedure even when it returns no rows, so status changes and inserts
            ' also take effect here.
            Adapter1.Fill(Tabelle)
            Return Tabelle
        Catch ex As Exception
            ' The failing procedure's name is added to the message and the original exception is
            ' kept as InnerException, so the caller can tell which call failed.
            Throw New Exception("Dokumenterstellung::Generic_Select::" & scom.CommandText & "::Error occured." & ex.Message, ex)
        Finally
            scom.Dispose()
            Adapter1.Dispose()
        End Try
    End Function

    Private Sub frmMeldungen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim _MCBStellvertreter As New DataTable
        ' The order matters: MCBSTV must exist and hold a value before Daten_Aktualisieren runs,
        ' because Generic_Select(1) reads MCBSTV.SelectedValue.
        _MCBStellvertreter = Generic_Select(8)
        Me.MCBSTV = New MultiComboBox(cbstellvertreter)
        MCBSTV.CheckNullValue = True
        MCBSTV.NullValueMessage = MyTxt.gettext(18)
        MCBSTV.DisplayColumnName = "Mitarbeiter"
        MCBSTV.ValueColumnName = "mitarbeiternr"
        MCBSTV.Fill_Data(_MCBStellvertreter, False)

        ' The logged-in user is preselected, so the first list shows that user's own messages.
        Dim HMNr As Integer = MitarbeiterNr
        MCBSTV.SelectedValue = HMNr
        MCBSTV.BringToFront()
        cbstellvertreter.SelectedValue = HMNr
        ' With one row or none there is nobody to switch to, so the selector and its combo box are
        ' hidden.
        If _MCBStellvertreter.Rows.Count > 1 Then
            cbstellvertreter.Visible = True
            MCBSTV.Visible = True
        Else
            cbstellvertreter.Visible = False
            MCBSTV.Visible = False
        End If
        ' Meldungsliste aktualisieren ...
        Daten_Aktualisieren(1)
        ' Tooltip für Dropdown erzeugen
        Dim outPutToolTipp As New ToolTip
        outPutToolTipp.SetToolTip(Me.MCBSTV, MyTxt.gettext(22008))
        AddHandler MyTimer.Elapsed, AddressOf TimerFired
        ' From here on, deputy changes reload the list.
        On_Load = False

    End Sub

    ''' <summary>
    ''' Reloads the grid for filter typ and then sets up the first column to show status icons
    ''' instead of numbers.
    ''' </summary>
    Private Sub Daten_Aktualisieren(ByVal typ As Integer)
        datentyp = typ
        ' The grid is detached from its data source before the old table is cleared, so it does
        ' not redraw rows while they are being removed.
        meldunglist.DataSource = Nothing
        meldungen.Rows.Clear()
        meldungen = Generic_Select(1)
        meldunglist.DataSource = meldungen
        DivFnkt.SpaltenTitel_Aktualisieren(Me.meldunglist, meldungen, "message")

        ' Status values 1 to 4 map in order to images 1 to 4 of ImageList1.
        Dim iGelesen As New System.Drawing.Bitmap(Me.ImageList1.Images(1))
        Dim iNichtgelesen As New System.Drawing.Bitmap(Me.ImageList1.Images(2))
        Dim iGeloescht As New System.Drawing.Bitmap(Me.ImageList1.Images(3))
        Dim iGesendet As New System.Drawing.Bitmap(Me.ImageList1.Images(4))

        Dim Bild1 As New C1.Win.C1TrueDBGrid.ValueItem
        Dim Bild2 As New C1.Win.C1TrueDBGrid.ValueItem
        Dim Bild3 As New C1.Win.C1TrueDBGrid.ValueItem
        Dim Bild4 As New C1.Win.C1TrueDBGrid.ValueItem

        Bild1.DisplayValue = iGelesen
        Bild1.Value = 1

        Bild2.DisplayValue = iNichtgelesen
        Bild2.Value = 2

        Bild3.DisplayValue = iGeloescht
        Bild3.Value = 3

        Bild4.DisplayValue = iGesendet
        Bild4.Value = 4

        ' These mappings only apply while column 0 holds the status value returned by the
        ' procedure.
        Me.meldunglist.Columns.Item(0).ValueItems.Values.Add(Bild1)
        Me.meldunglist.Columns.Item(0).ValueItems.Values.Add(Bild2)
        Me.meldunglist.Columns.Item(0).ValueItems.Values.Add(Bild3)
        Me.meldunglist.Columns.Item(0).ValueItems.Values.Add(Bild4)

        ' Translate makes the grid draw the mapped image in place of the number; for example, a
        ' status of 3 shows image 3.
        meldunglist.Columns.Item(0).ValueItems.Translate = True
        meldunglist.Enabled = True
    End Sub

    ''' <summary>
    ''' Shows the current grid row in the detail controls, updates its status and enables the
    ''' document buttons. The empty Catch ignores any error, for example when the grid has no rows.
    ''' </summary>
    Private Sub meldunglist_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles meldunglist.MouseUp
        Try
            TextBox1.Text = meldunglist.Columns.Item("meldung").Text
            LabelVon.Text = meldunglist.Columns.Item("absender").Text
            LabelAn.Text = meldunglist.Columns.Item("empfaenger").Text
            LabelDatum.Text = meldunglist.Columns.Item("erstellt_am").Text
            LabelBetreff.Text = meldunglist.Columns.Item("titel").Text
            GroupBox1.Visible = False

            ' Opening an unread message (status 1) marks it read both in the grid and in the
            ' database. The right button's MouseUp, which Mono sends after its context menu closed,
            ' leaves the status the menu set.
            If e.Button <> MouseButtons.Right AndAlso meldunglist.Columns.Item("status").Value = 1 Then
                meldunglist.Columns.Item("status").Value = 2
                ' Meldungsnr must be set before Generic_Select(2), which sends it as @messagenr.
                Meldungsnr = meldunglist.Columns.Item("messagenr").Value
                Generic_Select(2)
            End If
            ' A non-empty document ID enables opening the document (Button1) and the partner
            ' lookup (Button2). It also stores the ID for later inserts and for Button3.
            If meldunglist.Columns.Item("dokumentid").Text <> "" Then
                dokumentid = meldunglist.Columns.Item("dokumentid").Text
                Button1.Enabled = True
                Button2.Enabled = True
                LblDatumDokInfo.Text = ""
                ' InStr returns 0 when the word is missing, so the reminder box opens only for
                ' subjects that contain one of these three words.
                If InStr(LabelBetreff.Text, "Terminerreichung") > 0 Or _
                    InStr(LabelBetreff.Text, "überfällig") > 0 Or _
                    InStr(LabelBetreff.Text, "Erinnerung") > 0 Then

                    Dim dok As New ElneVex.edokadb.clsDokument
                    dok.cpMainConnectionProvider = ElneVex.Globals.conn
                    dok.sDokumentid = dokumentid
                    dok.SelectOne()
                    Dim datum3TageSpaeter As DateTime
                    datum3TageSpaeter = DateAdd(DateInterval.Day, 3, Now)
                    Try
                        ' 1900-01-01 counts as "no reminder set".
                        If IsDate(dok.daErinnerungam.Value) And dok.daErinnerungam.Value <> New DateTime(1900, 1, 1) Then
                            LblDatumDokInfo.Text = dok.daErinnerungam.Value.ToShortDateString()
                            ' The comparison drops the time of day. A reminder due today or
                            ' earlier is replaced by a proposal three days from now; a reminder
                            ' due next week is kept as it is.
                            If CDate(dok.daErinnerungam.Value.ToShortDateString()) <= CDate(Now.ToShortDateString) Then
                                DateTimePicker1.Value = datum3TageSpaeter
                            Else
                                DateTimePicker1.Value = dok.daErinnerungam.Value
                            End If
                        Else
                            DateTimePicker1.Value = datum3TageSpaeter
                        End If
                    Catch ex As Exception
                        DateTimePicker1.Value = datum3TageSpaeter
                    End Try

                    GroupBox1.Visible = True

                    dok.Dispose()
                End If

            Else
                Button1.Enabled = False
                Button2.Enabled = False
            End If
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Marks every selected row as read, or only the current row when nothing is selected.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        'Mehrere Meldungen lesen 
        Dim Rows As C1.Win.C1TrueDBGrid.SelectedRowCollection = meldunglist.SelectedRows
        Dim i, j As Integer
        Dim aktuellerIndex As Integer = meldunglist.Bookmark
        If Rows.Count > 0 Then
            For i = 0 To Rows.Count - 1
                ' SelectedRows holds row indexes. The inner loop finds the row with the matching
                ' message number and moves the bookmark there, because Columns.Item().Value writes
                ' to the current row.
                Meldungsnr = meldunglist.Columns.Item("Messagenr").CellValue(Rows(i))
                For j = 0 To meldunglist.Splits(0).Rows.Count - 1
                    If meldunglist.Columns.Item("messagenr").CellValue(j) = Meldungsnr Then
                        meldunglist.Bookmark = j
                        meldunglist.Columns.Item("Status").Value = 2
                        Generic_Select(2)
                    End If
                Next
            Next
            ' Moves back to the row that was current before the loop.
            meldunglist.Bookmark = aktuellerIndex
        Else
            ' Errors, for example when there is no current row, are ignored.
            Try
                meldunglist.Columns.Item("status").Value = 2
                Meldungsnr = meldunglist.Columns.Item("messagenr").Value
                Generic_Select(2)
            Catch
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Same pattern as MenuItem2_Click, but it sets status 1 and calls type 3.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        'Mehrere Meldungen als "ungelesen" markieren
        Dim Rows As C1.Win.C1TrueDBGrid.SelectedRowCollection
        Dim i, j As Integer
        Dim aktuellerIndex As Integer = meldunglist.Bookmark

        Rows = meldunglist.SelectedRows
        If Rows.Count > 0 Then
            For i = 0 To Rows.Count - 1
                Meldungsnr = meldunglist.Columns.Item("Messagenr").CellValue(Rows(i))
                For j = 0 To meldunglist.Splits(0).Rows.Count - 1
                    If meldunglist.Columns.Item("messagenr").CellValue(j) = Meldungsnr Then
                        meldunglist.Bookmark = j
                        meldunglist.Columns.Item("Status").Value = 1
                        Generic_Select(3)
                    End If

                Next
            Next
            meldunglist.Bookmark = aktuellerIndex
        Else
            Try

                meldunglist.Columns.Item("status").Value = 1
                Meldungsnr = meldunglist.Columns.Item("messagenr").Value
                Generic_Select(3)
            Catch
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Same pattern as MenuItem2_Click, but it sets status 3 and calls type 4.
    ''' </summary>
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        'Mehrere Meldungen löschen
        Dim Rows As C1.Win.C1TrueDBGrid.SelectedRowCollection
        Dim i, j As Integer
        Dim aktuellerIndex As Integer = meldunglist.Bookmark

        Rows = meldunglist.SelectedRows
        If Rows.Count > 0 Then
            For i = 0 To Rows.Count - 1
                Meldungsnr = meldunglist.Columns.Item("Messagenr").CellValue(Rows(i))
                For j = 0 To meldunglist.Splits(0).Rows.Count - 1
                    If meldunglist.Columns.Item("messagenr").CellValue(j) = Meldungsnr Then
                        meldunglist.Bookmark = j
                        meldunglist.Columns.Item("Status").Value = 3
                        Generic_Select(4)
                    End If
                Next
            Next
            meldunglist.Bookmark = aktuellerIndex
        Else
            Try

                meldunglist.Columns.Item("status").Value = 3
                Meldungsnr = meldunglist.Columns.Item("messagenr").Value
                Generic_Select(4)
            Catch
            End Try

        End If
    End Sub
    ''' <summary>
    ''' Maps the position of the clicked toolbar button to an action. Positions not listed here,
    ''' such as 1, do nothing.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick


        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0 : 'Close
                Me.Close()
            Case 2 : 'Alle
                ' 99 is the filter sent for all messages.
                Daten_Aktualisieren(99)
            Case 3 : ' Nicht gelesene
                Daten_Aktualisieren(1)
            Case 4 : 'Gelesene
                Daten_Aktualisieren(2)
            Case 5 : 'gelöschte
                Daten_Aktualisieren(3)
            Case 6 : 'gesendete
                Daten_Aktualisieren(4)
        End Select


    End Sub

    ''' <summary>
    ''' Forwards the current message. The dialog supplies the recipient and the extra text, and the
    ''' original sender, date and body are appended below it. A recipient of 0 or less means nothing
    ''' is sent.
    ''' </summary>
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Dim Weiterleitung As New frmMessageWeiterleitung
        Weiterleitung.TextBox1.Text = ""
        Weiterleitung.TextBox2.Text = "WG:" & meldunglist.Columns.Item("titel").Text
        Weiterleitung.TextBox2.Enabled = False
        Weiterleitung.ShowDialog()
        If Weiterleitung.Empfaenger > 0 Then
            meldungstext = Weiterleitung.Meldungstext & vbCrLf & vbCrLf & vbCrLf & "---------- Ursprüngliche Nachricht ----------" & vbCrLf & _
            "Gesendet von: " & meldunglist.Columns.Item("absender").Text & vbCrLf & _
            "Gesendet am:  " & meldunglist.Columns.Item("erstellt_am").Text & vbCrLf & vbCrLf & vbCrLf & _
            meldunglist.Columns.Item("meldung").Text
            empfaenger = Weiterleitung.Empfaenger
            betreff = Weiterleitung.TextBox2.Text
            ' With Button1 enabled, type 5 also sends the row's document ID, so the forwarded
            ' message keeps its document link.
            Generic_Select(5)
        End If
        Weiterleitung.Dispose()
    End Sub

    ''' <summary>
    ''' Opens the linked document only if Berechtigte_Mitarbeiter returns at least one row for the
    ''' current user and document. An empty result shows standard message 41 instead.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'Überprüfen, ob der aktuelle MA berechtigt ist
        Dim db As DataTable = DivFnkt.Berechtigte_Mitarbeiter(0, MitarbeiterNr, 0, meldunglist.Columns.Item("dokumentid").Value, 1, 0, 0, 0, "")
        If db.Rows.Count = 0 Then
            'oft dokument kann schon gelöscht sein. im dock_anzeigen wird auch ein hinweis gegeben
            MyMsg.show_standardmessage(41, MsgBoxStyle.Critical)
        Else
            DivFnkt.ShowDoc(meldunglist.Columns.Item("dokumentid").Value, Me)
        End If

    End Sub

    ''' <summary>
    ''' Writes a new message. dokumentid is cleared first, so type 5 sends an empty document ID even
    ''' while Button1 is still enabled.
    ''' </summary>
    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim Weiterleitung_oP As New frmMessageWeiterleitung
        dokumentid = ""
        Weiterleitung_oP.TextBox1.Text = ""
        Weiterleitung_oP.TextBox2.Enabled = True
        Weiterleitung_oP.ShowDialog()
        If Weiterleitung_oP.Empfaenger > 0 Then
            meldungstext = Weiterleitung_oP.Meldungstext
            empfaenger = Weiterleitung_oP.Empfaenger
            betreff = Weiterleitung_oP.TextBox2.Text
            Generic_Select(5)
        End If
        Weiterleitung_oP.Dispose()
    End Sub
    Public Sub TimerFired(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles MyTimer.Elapsed
        ' Runs on the timer's thread, so Check_NewMessage reaches the form's controls from there.
        Check_NewMessage()
    End Sub
    ''' <summary>
    ''' Sets datentyp to 1 so that Generic_Select(1) returns the unread messages of the person
    ''' selected in the deputy combo box. The timer is stopped while the question is shown and
    ''' started again only when the answer is Yes.
    ''' </summary>
    Private Sub Check_NewMessage()
        datentyp = 1
        Dim db As DataTable = Generic_Select(1)
        If db.Rows.Count > 0 Then
            MyTimer.Stop()
            If MyMsg.Show_MessageYesNo(40) = MsgBoxResult.Yes Then
                Me.Daten_Aktualisieren(1)
                Me.WindowState = FormWindowState.Normal
                MyTimer.Start()
            End If
        End If
        db.Dispose()
    End Sub

    ''' <summary>
    ''' Looks up the partner of the current document and opens a result list positioned on that
    ''' document. Errors are ignored, and Finally always resets the cursor.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            Cursor = Cursors.WaitCursor
            'ist dokid bereits ergänzt
            Dim db As DataTable = Generic_Select(7)
            If db.Rows.Count > 0 Then
                profilnr = 0
                Dim Trefferliste As New frmTrefferliste
                Trefferliste.MdiParent = MdiParent
                Trefferliste.Show()
                Trefferliste.Partner_Eingegeben = True
                ' LTrim removes leading spaces from the partner number before it is put in the
                ' search box and the list is refreshed.
                Trefferliste.txtnrpar00.Text = LTrim(db.Rows(0).Item("NRPAR00"))
                Trefferliste.refresh_list(0)

                ' dokumentid still holds the value set by the last row selection.
                Trefferliste.PosDok(dokumentid, db.Rows(0).Item("dokumentart"))
                Cursor = Cursors.Default
            End If
        Catch
        Finally
            Cursor = Cursors.Default
        End Try


    End Sub

    Private Sub frmMeldungen_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

    End Sub

    ''' <summary>
    ''' Switching the deputy reloads the unread messages for the newly chosen person. During load
    ''' this is skipped, because the load handler loads the list itself.
    ''' </summary>
    Private Sub MCBSTV_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MCBSTV.SelectedValueChanged
        If On_Load = False Then Me.Daten_Aktualisieren(1)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Saves the picked reminder date to the linked document. The record is loaded, only its
    ''' reminder date is changed, and it is written back over a connection opened explicitly and
    ''' closed in Finally even when the update fails.
    ''' </summary>
    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        'Änderungen abspeichern


        Dim dok As New ElneVex.edokadb.clsDokument
        Try

            dok.cpMainConnectionProvider = ElneVex.Globals.conn
            dok.sDokumentid = dokumentid
            dok.SelectOne()


            dok.daErinnerungam = New SqlTypes.SqlDateTime(Me.DateTimePicker1.Value)
            ElneVex.Globals.conn.OpenConnection()
            Try
                dok.Update()
            Finally
                ElneVex.Globals.conn.CloseConnection(True)
            End Try
            ' The label shows the saved date without the time.
            Dim vDatum As DateTime = Me.DateTimePicker1.Value
            LblDatumDokInfo.Text = vDatum.ToShortDateString()

            dok.Dispose()
            ' Button3 stays disabled until the date picker changes again.
            Me.Button3.Enabled = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            dok.Dispose()
        End Try
    End Sub

    Private Sub DateTimePicker1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker1.TextChanged
        ' Any change of the date allows saving.
        Me.Button3.Enabled = True
    End Sub

    Private Sub meldunglist_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles meldunglist.Click

    End Sub

    ''' <summary>
    ''' Keeps the help button at the right edge of the toolbar when the form is resized.
    ''' </summary>
    Private Sub frmMitarbeitereinstellungen_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        'Help-Button
        BtnHelp.Left = Me.ToolBar1.Width - BtnHelp.Width
    End Sub
    Private Sub BtnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHelp.Click
        Globals.HTMLHelp.ShowHelpToc("edokameldungen")
    End Sub

    ''' <summary>
    ''' Does the same as MouseUp for keyboard navigation, so moving with the arrow keys also shows
    ''' rows and marks them. Unlike MouseUp, it has no mouse button check before the status changes.
    ''' </summary>
    Private Sub meldunglist_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles meldunglist.KeyUp
        Try
            TextBox1.Text = meldunglist.Columns.Item("meldung").Text
            LabelVon.Text = meldunglist.Columns.Item("absender").Text
            LabelAn.Text = meldunglist.Columns.Item("empfaenger").Text
            LabelDatum.Text = meldunglist.Columns.Item("erstellt_am").Text
            LabelBetreff.Text = meldunglist.Columns.Item("titel").Text
            GroupBox1.Visible = False

            If meldunglist.Columns.Item("status").Value = 1 Then
                meldunglist.Columns.Item("status").Value = 2
                Meldungsnr = meldunglist.Columns.Item("messagenr").Value
                Generic_Select(2)
            End If
            If meldunglist.Columns.Item("dokumentid").Text <> "" Then
                dokumentid = meldunglist.Columns.Item("dokumentid").Text
                Button1.Enabled = True
                Button2.Enabled = True
                LblDatumDokInfo.Text = ""
                If InStr(LabelBetreff.Text, "Terminerreichung") > 0 Or _
                    InStr(LabelBetreff.Text, "überfällig") > 0 Or _
                    InStr(LabelBetreff.Text, "Erinnerung") > 0 Then

                    Dim dok As New ElneVex.edokadb.clsDokument
                    dok.cpMainConnectionProvider = ElneVex.Globals.conn
                    dok.sDokumentid = dokumentid
                    dok.SelectOne()
                    Dim datum3TageSpaeter As DateTime
                    datum3TageSpaeter = DateAdd(DateInterval.Day, 3, Now)
                    Try
                        If IsDate(dok.daErinnerungam.Value) And dok.daErinnerungam.Value <> New DateTime(1900, 1, 1) Then
                            LblDatumDokInfo.Text = dok.daErinnerungam.Value.ToShortDateString()
                            If CDate(dok.daErinnerungam.Value.ToShortDateString()) <= CDate(Now.ToShortDateString) Then
                                DateTimePicker1.Value = datum3TageSpaeter
                            Else
                                DateTimePicker1.Value = dok.daErinnerungam.Value
                            End If
                        Else
                            DateTimePicker1.Value = datum3TageSpaeter
                        End If
                    Catch ex As Exception
                        DateTimePicker1.Value = datum3TageSpaeter
                    End Try

                    GroupBox1.Visible = True

                    dok.Dispose()
                End If

            Else
                Button1.Enabled = False
                Button2.Enabled = False
            End If
        Catch
        End Try

    End Sub
End Class
