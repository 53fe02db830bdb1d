' Polls a stored procedure for the state of one print job and, once the job reaches a final state,
' lets the user choose how to continue. The job-number constructor stores the number and starts
' Timer1. Each Elapsed tick calls Check_Status, which copies the receipt document id and alnr from
' the procedure's output parameters into fields. On status 1 or 7 the timer stops and the form is
' shown, with cbverarbeitung either enabled or locked to index 0. Button1_Click then passes the
' stored fields to frmBLAuslieferungen and closes the form.
Imports System.Data.SqlClient
Partial Public Class frmWatchJob

    'Der Designer benötigt diesen Konstruktor.
    Public Sub New()
        MyBase.New()

        'Diese Methode ruft den Designer auf.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Job number sent to the procedure on every poll; set only by the parameterized constructor.
    ''' </summary>
    Private m_druckjobnr As Integer
    ''' <summary>
    ''' Filled by Check_Status on status 1 or 7 and passed on to the printing calls in
    ''' Button1_Click.
    ''' </summary>
    Private dokidquittung As String = ""
    Private alnr As Integer = 0
    Private part As Integer
    Public Sub New(ByVal druckjobnr As Integer)
        MyBase.New()

        'Diese Methode ruft den Designer auf.
        InitializeComponent()
        m_druckjobnr = druckjobnr
        ' Starts polling, so Check_Status runs on each tick until it returns True.
        Me.Timer1.Enabled = True
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Index 0 prints nothing, 1 calls PrintDocs, 2 calls PrintQuittung; Load preselects 1, and
        ' a failed job forces 0.
        Select Case cbverarbeitung.SelectedIndex
            Case 0
                'Nichts tun

            Case 1
                Dim oformBelieferungen As New frmBLAuslieferungen
                oformBelieferungen.PrintDocs(dokidquittung, Me, alnr, part)
                oformBelieferungen.Close()
                oformBelieferungen.Dispose()
                oformBelieferungen = Nothing

            Case 2
                Dim oformBelieferungen As New frmBLAuslieferungen
                oformBelieferungen.PrintQuittung(dokidquittung, Me, alnr)
                oformBelieferungen.Close()
                oformBelieferungen.Dispose()

        End Select
        ' The form closes for every selection, including index 0.
        Me.Close()

    End Sub

    Private Sub Timer1_Elapsed(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Timer1.Elapsed
        Dim strstatus As Integer = 0
        ' False means the job is still pending, so the timer keeps ticking; True means status 1,
        ' status 7, or an exception treated as 7.
        If Check_Status(strstatus) = True Then
            ' The timer is stopped before the form is updated, so later ticks cannot repeat the
            ' result handling.
            Timer1.Enabled = False
            If strstatus <> 7 Then
                Label1.Text = "Die COLD-Druckaufbereitung ist abgeschlossen."
                Me.Text = "Druckaufbereitung abgeschlossen"
                Label4.Visible = False
                cbverarbeitung.Enabled = True
            End If

            ' On failure the selection is locked to index 0, so Button1 only closes the form.
            If strstatus = 7 Then
                Label1.Text = "Dokumentaufbereitung seitens OnDemand ist fehlgeschlagen."
                Label4.Visible = True
                Me.Text = "Druckaufbereitung fehlgeschlagen"
                cbverarbeitung.SelectedIndex = 0
                cbverarbeitung.Enabled = False
            End If
            Me.Visible = True
            Beep()
            Application.DoEvents()
        End If
    End Sub
    ' Funktion zur Entgegennahme des aktuellen Status des Druckjobs
    ' Unterstützte Statuscodes:   1: erfolgreich auf OnDemand
    '                             7: Dokumentaufbereitung fehlgeschlagen
    Private Function Check_Status(ByRef Returnstatus As Integer) As Boolean
        Dim oCommand As New SqlCommand
        oCommand.CommandText = "dbo.sp_edex_bl_check_druckjob"
        oCommand.CommandType = CommandType.StoredProcedure
        Dim odaAdapter As New SqlDataAdapter(oCommand)
        Dim odtTable As New DataTable
        Try
            oCommand.Connection = conn.scoDBConnection
            ' This is the only input; the other four parameters are outputs, read after execution.
            oCommand.Parameters.Add(New SqlParameter("@druckjobnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_druckjobnr))
            oCommand.Parameters.Add(New SqlParameter("@status", SqlDbType.Int, 255, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))
            oCommand.Parameters.Add(New SqlParameter("@partner", SqlDbType.VarChar, 255, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, ""))
            oCommand.Parameters.Add(New SqlParameter("@dokumentid_quittung", SqlDbType.VarChar, 255, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, ""))
            oCommand.Parameters.Add(New SqlParameter("@alnr", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))

            ' Fill runs the procedure; the returned rows are not used, only the output parameter
            ' values.
            odaAdapter.Fill(odtTable)

            ' For example, @status = 1 stores the partner, receipt id and alnr, then reports 1; 0
            ' or any other unlisted value returns False and polling continues.
            Select Case oCommand.Parameters("@status").Value
                Case 1
                    Me.lblpartner.Text = oCommand.Parameters("@Partner").Value
                    dokidquittung = oCommand.Parameters("@dokumentid_quittung").Value
                    alnr = oCommand.Parameters("@alnr").Value
                    Returnstatus = 1
                    Return True
                Case 7

                    Me.lblpartner.Text = oCommand.Parameters("@Partner").Value
                    dokidquittung = oCommand.Parameters("@dokumentid_quittung").Value
                    alnr = oCommand.Parameters("@alnr").Value
                    Returnstatus = 7
                    Return True
                Case Else
                    Return False
            End Select


        Catch Connection_exception As Exception
            ' Any error is shown and mapped to status 7 with True, so polling stops instead of
            ' showing the message on every tick.
            MessageBox.Show(Connection_exception.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Returnstatus = 7
            Return True
        Finally
            oCommand.Dispose()

            odaAdapter.Dispose()

            odtTable.Dispose()

        End Try

    End Function

    Private Sub frmWatchJob_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.cbverarbeitung.SelectedIndex = 1
    End Sub
End Class
