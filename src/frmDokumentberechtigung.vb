''' <summary>
''' A dialog for choosing a function group from a grid of permissions for one document type, showing
''' that group's rights as four checkboxes. On load the checklist is filled with active permission
''' kinds from a stored procedure, and the grid with the groups returned by
''' DivFnkt.Berechtigte_Funktionen. Set_Berechtigungen copies the current row's flags in grid
''' columns 2, 4, 5 and 6 into checklist items 0 to 3 and into Anzeigen, Bearbeiten, Loeschen and
''' Abschliessen. It runs after load and after each mouse release on the grid. Dokumenttyp and
''' Vertraulich must be set before the form loads, and Funktionsgruppenr and
''' Funktionsgruppebezeichnung hold the chosen row after Save or a double-click.
''' </summary>
Public Class frmDokumentberechtigung

    Private m_vertraulich As Boolean
    Private m_dokumenttyp As Integer
    Private m_partnernr As Integer
    Private m_anzeigen As Boolean
    Private m_erstellen As Boolean
    Private m_bearbeiten As Boolean
    Private m_loeschen As Boolean
    Private m_abschliessen As Boolean
    Private m_funktionsgruppenr As Integer
    Private m_funktionsgruppebezeichnung As String


#Region "Properties"
    ''' <summary>
    ''' Eigenschaft Vertraulich.
    ''' </summary>
    Public Property Vertraulich() As Boolean
        Get
            Return (m_vertraulich)
        End Get
        Set(ByVal Value As Boolean)
            m_vertraulich = Value
        End Set
    End Property

    ''' <summary>
    ''' Eigenschaft Dokumenttyp.
    ''' </summary>
    Public Property Dokumenttyp() As Integer
        Get
            Return (m_dokumenttyp)
        End Get
        Set(ByVal Value As Integer)
            m_dokumenttyp = Value
        End Set
    End Property

    ''' <summary>
    ''' Eigenschaft Partnernr.
    ''' </summary>
    Public Property Partnernr() As Integer
        Get
            Return (m_partnernr)
        End Get
        Set(ByVal Value As Integer)
            m_partnernr = Value
        End Set
    End Property

    ''' <summary>
    ''' Eigenschaft Anzeigen.
    ''' </summary>
    Public Property Anzeigen() As Boolean
        Get
            Return (m_anzeigen)
        End Get
        Set(ByVal Value As Boolean)
            m_anzeigen = Value
        End Set
    End Property

    ''' <summary>
    ''' Eigenschaft Bearbeiten.
    ''' </summary>
    Public Property Bearbeiten() As Boolean
        Get
            Return (m_bearbeiten)
        End Get
        Set(ByVal Value As Boolean)
            m_bearbeiten = Value
        End Set
    End Property

    ''' <summary>
    ''' Eigenschaft Löschen.
    ''' </summary>
    Public Property Loeschen() As Boolean
        Get
            Return (m_loeschen)
        End Get
        Set(ByVal Value As Boolean)
            m_loeschen = Value
        End Set
    End Property

    ''' <summary>
    ''' Eigenschaft Abschliessen.
    ''' </summary>
    Public Property Abschliessen() As Boolean
        Get
            Return (m_abschliessen)
        End Get
        Set(ByVal Value As Boolean)
            m_abschliessen = Value
        End Set
    End Property

    ''' <summary>
    ''' Eigenschaft Funktionsgruppennr.
    ''' </summary>
    Public Property Funktionsgruppenr() As Integer
        Get
            Return (m_funktionsgruppenr)
        End Get
        Set(ByVal Value As Integer)
            m_funktionsgruppenr = Value
        End Set
    End Property

    ''' <summary>
    ''' Eigenschaft Funktionsgruppenbezeichnung.
    ''' </summary>
    Public Property Funktionsgruppebezeichnung() As String
        Get
            Return (m_funktionsgruppebezeichnung)
        End Get
        Set(ByVal Value As String)
            m_funktionsgruppebezeichnung = Value
        End Set
    End Property
#End Region


    Private Sub frmDokumentberechtigung_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Generic_Select(1) marks permission number 2 as deleted, and the default view hides
        ' deleted rows, so it never appears. Set_Berechtigungen addresses items by index 0 to 3,
        ' so at least four rows must remain.
        CheckedListBox1.DataSource = Generic_Select(1)

        'Nun noch die Werte für die Berechtigungsgruppe abholen
        CheckedListBox1.ValueMember = "berechtigungnr"
        ' The ItemCheck handler reads berechtigungnr back from each item's DataRowView, so the
        ' list must stay bound to this table.
        CheckedListBox1.DisplayMember = "bezeichnung"

        Dim dt As New DataTable()
        If Me.Vertraulich Then
            ' Only the last argument differs: 1 for confidential documents, 0 otherwise; all other
            ' filters are passed as zero.
            dt = DivFnkt.Berechtigte_Funktionen(Dokumenttyp, 0, 0, CStr(0), 0, 0, 0, 1)
        Else
            dt = DivFnkt.Berechtigte_Funktionen(Dokumenttyp, 0, 0, CStr(0), 0, 0, 0, 0)
        End If

        Me.berechtigunglist.DataSource = dt
        Me.berechtigunglist.DataMember = dt.TableName
        Call DivFnkt.SpaltenTitel_Aktualisieren(Me.berechtigunglist, dt, "berechtigungsliste")

        ' Grid column 1 holds the group number that Save and double-click read; it stays in the
        ' data but is hidden from view, while column 0 shows the name.
        Me.berechtigunglist.Splits(0).DisplayColumns(1).Visible = False

        'den Berechtigungsstatus aktualisieren
        Call Set_Berechtigungen()

        berechtigunglist.ScrollTips = True

    End Sub

    Private Sub Berechtigunglist_FetchScrollTips(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FetchScrollTipsEventArgs) Handles berechtigunglist.FetchScrollTips

        Select Case e.ScrollBar
            Case C1.Win.C1TrueDBGrid.ScrollBarEnum.Vertical
                ' e.Row is zero-based, so the first of 25 rows shows "1 / 25".
                e.ScrollTip = (e.Row + 1) & " / " & Me.berechtigunglist.Splits(0).Rows.Count
        End Select
        e.TipStyle.ForeColor = Color.Blue

    End Sub

    ''' <summary>
    ''' Only typ 1 sets a procedure name and a parameter. The returned table keeps the removed rows
    ''' in a Deleted state, so callers should go through a view rather than Rows.
    ''' </summary>
    Private Function Generic_Select(ByVal typ As Integer) As DataTable

        Dim cmd As New SqlClient.SqlCommand
        Dim temptable As DataTable
        Dim sqlAdapter As SqlClient.SqlDataAdapter

        Select Case typ
            Case 1
                cmd.CommandText = "dbo.pv_berechtigung_aktiv_select"
        End Select

        cmd.CommandType = CommandType.StoredProcedure

        temptable = New DataTable()
        sqlAdapter = New SqlClient.SqlDataAdapter(cmd)
        cmd.Connection = conn.scoDBConnection

        Try
            Select Case typ
                Case 1
                    ' Restricts the result to the current client number taken from MandantNr.
                    cmd.Parameters.Add(New SqlClient.SqlParameter("@mandantnr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, MandantNr))
            End Select

            ' Fill opens and closes the shared connection itself if it is closed.
            sqlAdapter.Fill(temptable)

            Select Case typ
                Case 1
                    Dim v2 As Integer
                    For v2 = 0 To temptable.Rows.Count - 1
                        ' After Fill the rows are Unchanged, so Delete only marks them and
                        ' Rows.Count stays the same, which keeps the loop's upper bound valid
                        ' while it runs.
                        If temptable.Rows(v2)("berechtigungnr") = 2 Then
                            temptable.Rows(v2).Delete()
                        End If
                    Next
            End Select

            Return temptable

        Catch ex As Exception
            ' Wraps any failure with the procedure name so the caller can tell which query failed;
            ' the Finally block still disposes command and adapter.
            Throw New Exception("Dokumenterstellung::Generic_Select::" & cmd.CommandText & "::Error occured." & ex.Message, ex)
        Finally
            'destroy command object
            cmd.Dispose()
            sqlAdapter.Dispose()
        End Try

    End Function

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        Try

            ' Columns(n).Value reads the grid's current row, so the group chosen is the one under
            ' the cursor.
            Funktionsgruppenr = berechtigunglist.Columns(1).Value
            Funktionsgruppebezeichnung = berechtigunglist.Columns(0).Value
            Me.Close()
        Catch
            ' If reading the row fails, DialogResult is reset to None so the form does not report
            ' a result for this click.
            Me.DialogResult = Windows.Forms.DialogResult.None
        End Try

    End Sub

    ''' <summary>
    ''' ItemCheck fires before the check changes, so assigning e.NewValue overrides the user's
    ''' click. Permission numbers 1, 3, 4 and 5 map to grid columns 2, 4, 5 and 6. Checking is
    ''' refused with message 32 when the row does not grant that right; unchecking is always
    ''' allowed. SetItemChecked in Set_Berechtigungen also raises this event, but it only checks
    ''' items whose column is 1, so no message appears there.
    ''' </summary>
    Private Sub CheckedListBox1_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles CheckedListBox1.ItemCheck

        'Ablegen in der Gruppe
        Select Case DirectCast(CheckedListBox1.Items(e.Index), DataRowView)("berechtigungnr")
            Case 1
                'Nur aktivieren, wenn die Berechtigung im Grid aktiviert
                If e.NewValue = CheckState.Checked And berechtigunglist.Columns(2).Value <> 1 Then
                    Globals.MyMsg.show_standardmessage(32, MsgBoxStyle.Critical)
                    e.NewValue = CheckState.Unchecked
                    Exit Sub
                Else
                    ' CheckState converts to Boolean here: Checked (1) gives True and Unchecked
                    ' (0) gives False.
                    Anzeigen = e.NewValue
                End If
            Case 3
                'Nur aktivieren, wenn die Berechtigung im Grid aktiviert
                If e.NewValue = CheckState.Checked And berechtigunglist.Columns(4).Value <> 1 Then
                    Globals.MyMsg.show_standardmessage(32, MsgBoxStyle.Critical)
                    e.NewValue = CheckState.Unchecked
                    Exit Sub
                Else
                    Bearbeiten = e.NewValue
                End If
            Case 4
                'Nur aktivieren, wenn die Berechtigung im Grid aktiviert
                If e.NewValue = CheckState.Checked And berechtigunglist.Columns(5).Value <> 1 Then
                    Globals.MyMsg.show_standardmessage(32, MsgBoxStyle.Critical)
                    e.NewValue = CheckState.Unchecked
                    Exit Sub
                Else
                    Loeschen = e.NewValue
                End If
            Case 5
                'Nur aktivieren, wenn die Berechtigung im Grid aktiviert
                If e.NewValue = CheckState.Checked And berechtigunglist.Columns(6).Value <> 1 Then
                    Globals.MyMsg.show_standardmessage(32, MsgBoxStyle.Critical)
                    e.NewValue = CheckState.Unchecked
                    Exit Sub
                Else
                    Abschliessen = e.NewValue
                End If
        End Select

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closes without touching Funktionsgruppenr, so the caller keeps whatever value it held
        ' before.
        Me.Close()

    End Sub

    Private Sub berechtigunglist_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles berechtigunglist.MouseUp
        ' Re-syncs checkboxes and properties after the user clicks another grid row.
        Call Set_Berechtigungen()

    End Sub

    Private Sub Set_Berechtigungen()
        ' All four items are cleared first so rights from the previously selected row do not
        ' remain checked.
        CheckedListBox1.SetItemChecked(0, False)
        CheckedListBox1.SetItemChecked(1, False)
        CheckedListBox1.SetItemChecked(2, False)
        CheckedListBox1.SetItemChecked(3, False)
        If berechtigunglist.Columns(2).Value = 1 Then
            CheckedListBox1.SetItemChecked(0, True)
        End If
        If berechtigunglist.Columns(4).Value = 1 Then
            CheckedListBox1.SetItemChecked(1, True)
        End If
        If berechtigunglist.Columns(5).Value = 1 Then
            CheckedListBox1.SetItemChecked(2, True)
        End If
        If berechtigunglist.Columns(6).Value = 1 Then
            CheckedListBox1.SetItemChecked(3, True)
        End If

        ' The properties are set from the grid after the checkbox updates, overriding whatever
        ' ItemCheck wrote during them. For example, a row with column 2 = 1 and column 4 = 0 gives
        ' Anzeigen True and Bearbeiten False.
        Anzeigen = berechtigunglist.Columns(2).Value = 1
        Bearbeiten = berechtigunglist.Columns(4).Value = 1
        Loeschen = berechtigunglist.Columns(5).Value = 1
        Abschliessen = berechtigunglist.Columns(6).Value = 1

    End Sub

    ''' <summary>
    ''' Double-click both picks the row and returns OK; any failure while reading is ignored and the
    ''' form stays open.
    ''' </summary>
    Private Sub berechtigunglist_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles berechtigunglist.DoubleClick

        Try

            Funktionsgruppenr = berechtigunglist.Columns(1).Value
            Funktionsgruppebezeichnung = berechtigunglist.Columns(0).Value
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch
        End Try

    End Sub
End Class
