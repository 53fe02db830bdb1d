' Shows the fa_appl rows of the current mandant in an editable grid and writes the user's edits
' back to the database. On load the form fills DataSet1 through SqlDataAdapter1, binds the grid
' and turns four columns into drop-down lists: three get their texts from stored-procedure lookups
' and one from a fixed list of output formats. The toolbar, the menu and the close prompt all save
' through Save_Data, which pushes DataSet1's changes through the same adapter. Closing with
' unsaved changes asks yes/no/cancel, and the form stays open on cancel or when saving fails.
Imports System.ComponentModel
Imports System.Data.SqlClient

Public Class frmDomainFAAppl

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub frmDomainFAAppl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "EDOKA-Import - Fremdanwendungen"
        ' The grid finds its rows only if the table that DataSet1 holds after Fill carries this
        ' name.
        Me.TableName = "fa_appl"

        Dim conn As ElneVex.EDOKA.DB_Connection = New ElneVex.EDOKA.DB_Connection
        ' This replaces the designer's connection string. Fill and the later Update open the
        ' connection and close it again.
        Me.SqlConnection1.ConnectionString = Globals.sConnectionString

        ' Clearing first leaves @mandantnr as the only parameter, so any parameter the designer
        ' declared cannot sit beside it.
        Me.SqlDataAdapter1.SelectCommand.Parameters.Clear()

        Me.SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@mandantnr", Globals.MandantNr)

        ' Fill adds to whatever DataSet1 already holds, so this load is the single place that
        ' fills it.
        Me.SqlDataAdapter1.Fill(Me.DataSet1)
        Me.DomainList.DataSource = Me.DataSet1
        Me.DomainList.DataMember = Me.TableName

        Dim dt As DataTable = New DataTable
        ' The lookups run on Globals.conn.scoDBConnection, not on SqlConnection1.
        dt = get_journalerstellung()

        Dim i As Integer

        ' Each row becomes a value item that stores FA_Journalerstellungnr in the cell and shows
        ' bezeichnung. With Translate on, a stored number appears as its text. If the lookup
        ' returns no rows, Presentation is never set and the column shows the raw numbers.
        For i = 0 To dt.Rows.Count - 1
            Dim vi As C1.Win.C1TrueDBGrid.ValueItem = New C1.Win.C1TrueDBGrid.ValueItem
            vi.DisplayValue = dt.Rows(i)("bezeichnung")
            vi.Value = dt.Rows(i)("FA_Journalerstellungnr")
            Me.DomainList.Columns("log_erstellung").ValueItems.Values.Add(vi)
            Me.DomainList.Columns("log_erstellung").ValueItems.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox
            Me.DomainList.Columns("log_erstellung").ValueItems.Translate = True
        Next

        Dim dt2 As DataTable = New DataTable
        dt2 = get_verarbeitungsart()

        For i = 0 To dt2.Rows.Count - 1
            Dim vi As C1.Win.C1TrueDBGrid.ValueItem = New C1.Win.C1TrueDBGrid.ValueItem
            vi.DisplayValue = dt2.Rows(i)("bezeichnung")
            vi.Value = dt2.Rows(i)("FA_Verarbeitungsartnr")
            Me.DomainList.Columns("verarbeitungsart").ValueItems.Values.Add(vi)
            Me.DomainList.Columns("verarbeitungsart").ValueItems.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox
            Me.DomainList.Columns("verarbeitungsart").ValueItems.Translate = True
        Next

        Dim dt3 As DataTable = New DataTable
        dt3 = get_mailperiode()

        For i = 0 To dt3.Rows.Count - 1
            Dim vi As C1.Win.C1TrueDBGrid.ValueItem = New C1.Win.C1TrueDBGrid.ValueItem
            vi.DisplayValue = dt3.Rows(i)("bezeichnung")
            vi.Value = dt3.Rows(i)("FA_mailperiodenr")
            Me.DomainList.Columns("Mail_Periodizitaet").ValueItems.Values.Add(vi)
            Me.DomainList.Columns("Mail_Periodizitaet").ValueItems.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox
            Me.DomainList.Columns("Mail_Periodizitaet").ValueItems.Translate = True
        Next

        Dim z As Integer
        Dim strbez As String

        ' Value and DisplayValue are the same text, so the cell stores the format name itself. For
        ' example, z=3 stores and shows "CSV".
        For z = 1 To 5

            Dim vi4 As C1.Win.C1TrueDBGrid.ValueItem = New C1.Win.C1TrueDBGrid.ValueItem
            Select Case (z)
                Case 1 : strbez = "PDF"
                Case 2 : strbez = "TXT"
                Case 3 : strbez = "CSV"
                Case 4 : strbez = "DOC"
                Case 5 : strbez = "XLS"
            End Select
            vi4.DisplayValue = strbez
            vi4.Value = strbez

            Me.DomainList.Columns("OutputFormat").ValueItems.Values.Add(vi4)
            Me.DomainList.Columns("OutputFormat").ValueItems.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox
            Me.DomainList.Columns("OutputFormat").ValueItems.Translate = True
        Next

        Me.SpaltenTitel_Aktualisieren(Me.DataSet1)

        ' The lookup tables are only read above, and the value items keep the values taken from
        ' their rows.
        dt2.Dispose()
        dt.Dispose()
        dt3.Dispose()

    End Sub

    ''' <summary>
    ''' Fill opens the shared connection if it is closed and leaves it as it found it. Any failure
    ''' is rethrown with the procedure name in the message and the original exception as inner. The
    ''' finally block frees the command and adapter even after Return, but the caller owns the
    ''' returned table.
    ''' </summary>
    Public Function get_journalerstellung() As DataTable

        Dim cmd As New SqlCommand
        Dim dt As New DataTable
        Dim da As New SqlDataAdapter(cmd)

        cmd.CommandText = "dbo.sp_edoka_import_get_journalerstellung"
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Connection = Globals.conn.scoDBConnection

        Try
            da.Fill(dt)
            Return dt
        Catch ex As System.Exception
            Throw New System.Exception("Dokument_Information_Wert::" & cmd.CommandText & "::Error occured." & ex.Message, ex)
        Finally
            cmd.Dispose()
            da.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Same pattern as get_journalerstellung, with the processing-type procedure.
    ''' </summary>
    Public Function get_verarbeitungsart() As DataTable

        Dim cmd As New SqlCommand
        Dim dt As New DataTable
        Dim da As New SqlDataAdapter(cmd)

        cmd.CommandText = "dbo.sp_edoka_import_get_verarbeitungsart"
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Connection = Globals.conn.scoDBConnection

        Try
            da.Fill(dt)
            Return dt
        Catch ex As System.Exception
            Throw New System.Exception("Dokument_Information_Wert::" & cmd.CommandText & "::Error occured." & ex.Message, ex)
        Finally
            cmd.Dispose()
            da.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Same pattern as get_journalerstellung, with the mail-period procedure.
    ''' </summary>
    Public Function get_mailperiode() As DataTable

        Dim cmd As New SqlCommand
        Dim dt As New DataTable
        Dim da As New SqlDataAdapter(cmd)

        cmd.CommandText = "dbo.sp_edoka_import_get_mailperiode"
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Connection = Globals.conn.scoDBConnection

        Try
            da.Fill(dt)
            Return dt
        Catch ex As System.Exception
            Throw New System.Exception("Dokument_Information_Wert::" & cmd.CommandText & "::Error occured." & ex.Message, ex)
        Finally
            cmd.Dispose()
            da.Dispose()
        End Try

    End Function

#Region " EVENTHANDLING "

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

        ' Button position decides the action. Index 0 closes the form, which still passes through
        ' the unsaved-changes prompt in frmClose, and any index other than 0 or 1 does nothing.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0
                Me.Close()

            Case 1
                Me.Save_Data()

        End Select
    End Sub
    ''' <summary>
    ''' The result of Save_Data is ignored here, because Save_Data already shows its own error
    ''' message.
    ''' </summary>
    Private Sub MenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Me.Save_Data()
    End Sub

    Private Sub frmClose(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing
        'Errorhandling falls Daten geändert, aber nicht gespeichert wurden
        'sonst Hinweis auf noch nicht gespeicherte Daten anzeigen

        If Me.DataSet1.HasChanges = True Then
            ' The prompt text comes from message number 2, and the answer alone decides e.Cancel.
            Dim mResult As MsgBoxResult = Globals.MyMsg.Show_MessageYesNoCancel(2)

            If mResult = MsgBoxResult.No Then
                e.Cancel = False    ' nein....
            End If

            If mResult = MsgBoxResult.Yes Then ' Ja....
                ' A failed save keeps the form open, so the unsaved edits are not lost.
                If Me.Save_Data = True Then
                    e.Cancel = False ' daten gespeichert
                Else
                    e.Cancel = True

                End If
            End If

            If mResult = MsgBoxResult.Cancel Then
                e.Cancel = True  'Abbruch
            End If

        Else

            'keine Änderungen an Daten
            ' Formular schliessen
        End If
    End Sub

    ''' <summary>
    ''' Update sends each added, changed and deleted row through the adapter's commands, and success
    ''' leaves DataSet1 without pending changes. On the first failing row it stops, rows sent before
    ''' it stay written, message 902 is shown and False is returned.
    ''' </summary>
    Private Function Save_Data() As Boolean

        Dim blnResult As Boolean = True
        Try
            Me.SqlDataAdapter1.Update(Me.DataSet1)

        Catch eX As System.Exception
            MsgBox(Globals.MyMsg.Get_Meldungstext(902))
            blnResult = False
        End Try

        Return blnResult
    End Function
#End Region
End Class
