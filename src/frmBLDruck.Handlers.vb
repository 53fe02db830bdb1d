' Code-behind for a receipt-printing form: it persists the form's document field values and COLD
' index values through stored procedures, reads document values, the document type number and the
' last delivery date, and writes status history rows. It also keeps the handover, delivery and
' enclosure controls consistent, manages a notes grid with soft deletion, and creates attachments
' for a chosen document type. The database methods all use the shared conn.scoDBConnection and
' rely on form state such as Dokumentid, tbldokumentwerte, CreateDocument, SaveStatus and
' SaveVerantwortlicher. Dokumentwerte_Sichern and Cold_Index_Bearbeiten split the rows of
' tbldokumentwerte between them by the cold_indexfeld column: zero goes to information values,
' positive goes to COLD index updates.
Imports EDOKA.Common
Imports C1.Win.C1TrueDBGrid
Imports EDOKALib.BusinessFacade.Postein.Briefe
Imports UtilityLibrary.Common.FileManagment
Imports office = Microsoft.Office.Core

Imports EDOKA.Common.ComplexTypes

Partial Public Class frmBLDruck
    Inherits System.Windows.Forms.Form

#Region "Properties"

#Region "Userprofile"

    ''' <summary>
    ''' Holds the profile table in m_profile; Anhang_Erstellen fills it from Get_Profile and then
    ''' reads its rows to choose a profile number.
    ''' </summary>
    Public Property UserProfile() As DataTable
        Get
            Return (m_profile)
        End Get
        Set(ByVal Value As DataTable)
            m_profile = Value
        End Set
    End Property
#End Region

#End Region

#Region "Private Functions"

    ''' <summary>
    ''' Saves every value row of tbldokumentwerte that is not a COLD index field as a document
    ''' information value, one stored procedure call per row.
    ''' </summary>
    Public Sub Dokumentwerte_Sichern()

        Dim dtbdokumentwerte As DataTable
        '*** function level  Declarations ***'
        dtbdokumentwerte = tbldokumentwerte
        ' Wert einfügen 
        For i = 0 To dtbdokumentwerte.Rows.Count - 1

            ' Null cold_indexfeld cells are written back as 0 in the shared table, so these rows
            ' are saved here, and a later Cold_Index_Bearbeiten sees 0 rather than null and skips
            ' them.
            If dtbdokumentwerte.Rows(i)("cold_indexfeld") Is DBNull.Value Then
                dtbdokumentwerte.Rows(i)("cold_indexfeld") = 0
            End If

            If dtbdokumentwerte.Rows(i)("cold_indexfeld") = 0 Then
                Dim sqlcmd As New SqlClient.SqlCommand
                sqlcmd.CommandText = "dbo.SP_Dokument_Information_Wert"
                sqlcmd.CommandType = System.Data.CommandType.StoredProcedure
                sqlcmd.Connection = conn.scoDBConnection
                ' The connection is opened and closed for each row, so it must be closed when this
                ' method starts; SqlConnection.Open throws on a connection that is already open.
                sqlcmd.Connection.Open()
                Try
                    sqlcmd.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, System.Data.ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, Dokumentid))
                    sqlcmd.Parameters.Add(New SqlClient.SqlParameter("@vorlagenfeldnr", SqlDbType.Int, 4, System.Data.ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, dtbdokumentwerte.Rows(i)("vorlagenfeldnr")))
                    sqlcmd.Parameters.Add(New SqlClient.SqlParameter("@value", SqlDbType.VarChar, 255, System.Data.ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, dtbdokumentwerte.Rows(i)("feldwert")))
                    sqlcmd.ExecuteNonQuery()
                Catch ex As Exception
                    ' Wraps the failure with the procedure name and keeps the original exception
                    ' as InnerException; rows written before the failing one stay saved.
                    Dim MyException As New Exception("Dokument_Information_Wert::" & sqlcmd.CommandText & "::" & "Error occured." + ex.Message, ex)
                    Throw MyException
                Finally
                    ' Runs on success and on failure, so the shared connection is closed again
                    ' before the next row or before the exception leaves the method.
                    sqlcmd.Connection.Close()
                    sqlcmd.Dispose()
                End Try
            End If
        Next i
        dtbdokumentwerte.Dispose()

    End Sub
    ''' <summary>
    ''' Returns the value rows of one document as a new DataTable; the adapter opens and closes the
    ''' connection itself when it finds it closed.
    ''' </summary>
    Private Function Dokumentwerte(ByVal dokumentid As String) As DataTable

        Dim MyCmd1 As New SqlClient.SqlCommand

        '*** function level  Declarations ***'
        ' Define table object.
        MyCmd1.CommandText = "dbo.SP_Dokumentwerte"
        MyCmd1.CommandType = System.Data.CommandType.StoredProcedure
        Dim MyDaSet1 As New DataTable
        Dim MyDa1 As New SqlClient.SqlDataAdapter(MyCmd1)

        MyCmd1.Connection = conn.scoDBConnection

        MyCmd1.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, System.Data.ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, dokumentid))
        ' The error code goes in as an input parameter fixed at 0 and is never read back.
        MyCmd1.Parameters.Add(New SqlClient.SqlParameter("@ierrorcode", SqlDbType.Int, 4, System.Data.ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, 0))
        Try
            MyDa1.Fill(MyDaSet1)
            Return MyDaSet1

        Catch ex As Exception
            Dim MyException As New Exception("Dokumenterstellung::Generic_Select::" & MyCmd1.CommandText & "::" & "Error occured." + ex.Message, ex)
            Throw MyException
        Finally
            MyCmd1.Dispose()
            MyDa1.Dispose()


        End Try
    End Function

    ''' <summary>
    ''' Runs a parameterless procedure only for its output parameter and returns it as an Integer.
    ''' </summary>
    Private Function get_bldokumenttyp() As Integer

        Dim MyCmd1 As New SqlClient.SqlCommand

        '*** function level  Declarations ***'
        ' Define table object.
        MyCmd1.CommandText = "dbo.SP_edex_bl_get_dokumenttypnr"
        MyCmd1.CommandType = System.Data.CommandType.StoredProcedure
        Dim MyDaSet1 As New DataTable
        Dim MyDa1 As New SqlClient.SqlDataAdapter(MyCmd1)

        MyCmd1.Connection = conn.scoDBConnection
        MyCmd1.Parameters.Add(New SqlClient.SqlParameter("@dokumenttypnr", SqlDbType.Int, 4, System.Data.ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, 0))
        Try
            MyDa1.Fill(MyDaSet1)
            ' The output value is only available after Fill has executed the procedure; if it
            ' comes back as DBNull, CInt throws and the error is wrapped below like any other
            ' failure.
            Return CInt(MyCmd1.Parameters("@dokumenttypnr").Value)
        Catch ex As Exception
            Dim MyException As New Exception("Dokumenterstellung::Generic_Select::" & MyCmd1.CommandText & "::" & "Error occured." + ex.Message, ex)
            Throw MyException
        Finally
            MyCmd1.Dispose()
            MyDa1.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Asks whether partner NRPAR00 had a previous delivery: a return code of -1 gives False, and
    ''' any other code stores the returned date in dokumenteab and gives True.
    ''' </summary>
    Private Function letzte_auslieferung() As Boolean

        Dim MyCmd1 As New SqlClient.SqlCommand

        '*** function level  Declarations ***'
        ' Define table object.
        MyCmd1.CommandText = "dbo.SP_edex_bl_get_letzte_auslieferung"
        MyCmd1.CommandType = System.Data.CommandType.StoredProcedure
        Dim MyDaSet1 As New DataTable
        Dim MyDa1 As New SqlClient.SqlDataAdapter(MyCmd1)

        MyCmd1.Connection = conn.scoDBConnection
        MyCmd1.Parameters.Add(New SqlClient.SqlParameter("@nrpar00", SqlDbType.Int, 4, System.Data.ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, NRPAR00))
        MyCmd1.Parameters.Add(New SqlClient.SqlParameter("@returncd", SqlDbType.Int, 4, System.Data.ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, 0))
        MyCmd1.Parameters.Add(New SqlClient.SqlParameter("@datum", SqlDbType.DateTime, 8, System.Data.ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, Now))
        Try
            MyDa1.Fill(MyDaSet1)
            If MyCmd1.Parameters("@returncd").Value = -1 Then
                Return False
            End If
            ' dokumenteab is only assigned on the True path, so callers must not read it after a
            ' False result.
            dokumenteab = CDate(MyCmd1.Parameters("@datum").Value)
            Return True
        Catch ex As Exception
            Dim MyException As New Exception("Dokumenterstellung::Generic_Select::" & MyCmd1.CommandText & "::" & "Error occured." + ex.Message, ex)
            Throw MyException
        Finally
            MyCmd1.Dispose()
            MyDa1.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Writes status history rows for dokumentid, comparing the status and responsible combos with
    ''' the saved values SaveStatus and SaveVerantwortlicher.
    ''' </summary>
    Private Function Status_History(ByVal statusnr As Long, ByVal dokumentid As String)
        ' Status aktualisierung.. (History_Status)
        Dim StatusHandling As New Statushandling
        ' Skips writing anything when an existing document kept its responsible person and status,
        ' the first status entry is selected, and there is no pending COLD index status.
        If SaveVerantwortlicher = mcbverantwortlich.SelectedValue And SaveStatus = mcbstatus.SelectedValue And _
                    CreateDocument = False And mcbstatus.SelectedIndex = 0 Then
            If dokumentcoldindex_status = "" Then
                StatusHandling.Dispose()
                Exit Function
            End If
        End If
        Dim i As Integer

        ' When a document is being created, the current status is first recorded for the current
        ' employee, then a second row is written if the user chose a later status or another
        ' responsible person.
        If CreateDocument Then
            i = mcbstatus.SelectedValue
            ' Temporarily selects the first status entry and restores the user's choice
            ' afterwards; the user's selection is kept in i during the swap.
            mcbstatus.SelectedIndex = 0
            StatusHandling.insert_history_status(get_current_Status(dokumentid), dokumentid, MitarbeiterNr)
            ' Makes the second history row's timestamp at least one second later than the first.
            Threading.Thread.Sleep(1000)
            mcbstatus.SelectedValue = i 'Keine Kontrolle risiegte lücken
            If mcbstatus.SelectedIndex <> 0 Or mcbverantwortlich.SelectedValue <> SaveVerantwortlicher Then
                StatusHandling.insert_history_status(get_current_Status(dokumentid), dokumentid, mcbverantwortlich.SelectedValue)
            End If
            send_statusmessage = True
        Else
            ' Example: SaveStatus is 5, index 0 has value 1 and the user picked value 3 at index
            ' 2; this block records 1 for the current employee, sets SaveStatus to 1 and restores
            ' 3, so the check below sees 3 <> 1 and records 3 for the selected responsible person.
            If mcbstatus.SelectedValue <> SaveStatus Or mcbstatus.SelectedIndex <> 0 Or dokumentcoldindex_status <> "" Then
                i = mcbstatus.SelectedValue
                mcbstatus.SelectedIndex = 0

                SaveStatus = mcbstatus.SelectedValue
                StatusHandling.insert_history_status(mcbstatus.SelectedValue, dokumentid, MitarbeiterNr)
                send_statusmessage = True
                mcbstatus.SelectedValue = i 'Keine Kontrolle risiegte lücken
                Threading.Thread.Sleep(1000)
            End If

            ' Compares against SaveStatus as possibly updated just above, so a second row is added
            ' only if the restored selection or the responsible person differs.
            If mcbstatus.SelectedValue <> SaveStatus Or mcbverantwortlich.SelectedValue <> SaveVerantwortlicher Then
                StatusHandling.insert_history_status(mcbstatus.SelectedValue, dokumentid, mcbverantwortlich.SelectedValue)
            End If



        End If
        ' Both exit paths dispose the status handler; the early exit above does this itself before
        ' leaving.
        StatusHandling.Dispose()
    End Function

#Region "Control Event"

    ''' <summary>
    ''' One handler serves four checkboxes and dispatches on the control's Name, so the strings must
    ''' match the designer names exactly or the date picker is not toggled.
    ''' </summary>
    Private Sub cbgrundlage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbgrundlage1.CheckedChanged, cbgrundlage2.CheckedChanged, cbgrundlage3.CheckedChanged, cbgrundlage4.CheckedChanged
        Dim cb As CheckBox
        cb = CType(sender, CheckBox)
        Select Case cb.Name
            Case "cbgrundlage1"
                If cb.Checked Then
                    dtgrundlage1.Enabled = True
                Else
                    dtgrundlage1.Enabled = False
                End If
            Case "cbgrundlage2"
                If cb.Checked Then
                    dtgrundlage2.Enabled = True
                Else
                    dtgrundlage2.Enabled = False
                End If
            Case "cbgrundlage3"
                If cb.Checked Then
                    dtgrundlage3.Enabled = False
                Else
                    dtgrundlage3.Enabled = False
                End If
            Case "cbgrundlage4"
                If cb.Checked Then
                    dtgrundlage4.Enabled = True
                Else
                    dtgrundlage4.Enabled = False
                End If
        End Select
    End Sub


#Region "Aushändigungsart UI"



    ''' <summary>
    ''' Choosing BLV enables the BLV list, disables the Kube list and resets the defaults to
    ''' personal handover, unsealed.
    ''' </summary>
    Private Sub rbAushaendigungBLV_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbAushaendigungBLV.CheckedChanged  ' BLV gewählt
        If rbAushaendigungBLV.Checked Then
            mcbblv.Enabled = True
            mcbkube.Enabled = False
            rbpersoenlich.Enabled = True
            rbzustellungpost.Enabled = True
            ' Checking rbpersoenlich here raises rbpersoenlich_CheckedChanged if its state
            ' changes, which fills in the partner address.
            rbpersoenlich.Checked = True
            rbnichtverschlossen.Enabled = True
            rbverschlossen.Enabled = True
            rbnichtverschlossen.Checked = True
            rbverschlossen.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Choosing Kube allows only personal handover in a sealed envelope, so postal delivery and the
    ''' unsealed option are switched off.
    ''' </summary>
    Private Sub rbAushaendigungKube_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbAushaendigungKube.CheckedChanged ' Kube gewählt
        If rbAushaendigungKube.Checked Then
            mcbblv.Enabled = False
            mcbkube.Enabled = True
            ' rbpersoenlich is set first because its own handler checks and enables
            ' rbnichtverschlossen; the lines after it undo that for Kube.
            rbpersoenlich.Checked = True
            rbzustellungpost.Checked = False
            rbzustellungpost.Enabled = False
            rbnichtverschlossen.Enabled = False
            rbnichtverschlossen.Checked = False
            rbverschlossen.Enabled = True
            rbverschlossen.Checked = True
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Postal delivery requires a sealed envelope and the second page, and it cannot be combined
    ''' with Kube; unchecking restores those choices.
    ''' </summary>
    Private Sub rbzustellungpost_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbzustellungpost.CheckedChanged
        If rbzustellungpost.Checked Then
            rbnichtverschlossen.Enabled = False
            rbverschlossen.Enabled = True
            rbverschlossen.Checked = True
            ' Setting Checked before disabling the box raises cbDel2Page_CheckedChanged if the
            ' value changes, which clears and unlocks the delivery address fields.
            cbDel2Page.Checked = True
            cbDel2Page.Enabled = False
            cbkube.Enabled = False
            rbAushaendigungKube.Enabled = False


        Else
            cbDel2Page.Enabled = True
            ' The second page is checked again in both branches, so leaving postal delivery never
            ' leaves it unchecked.
            cbDel2Page.Checked = True
            cbkube.Enabled = True
            rbAushaendigungKube.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Clears the free-text enclosure when its checkbox is unchecked, so no stale text stays behind
    ''' in the disabled box.
    ''' </summary>
    Private Sub cbbeilage3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbbeilage3.CheckedChanged
        If cbbeilage3.Checked Then
            txtBeilage.Enabled = True
        Else
            txtBeilage.Text = ""
            txtBeilage.Enabled = False
        End If

    End Sub


    ''' <summary>
    ''' Runs on both check and uncheck of the radio button: checked fills and locks the address with
    ''' the partner's name and a fixed handover note, unchecked clears it and reopens manual entry
    ''' or partner search.
    ''' </summary>
    Private Sub rbpersoenlich_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbpersoenlich.CheckedChanged
        rbnichtverschlossen.Enabled = True
        rbnichtverschlossen.Checked = True
        rbverschlossen.Enabled = True
        If rbpersoenlich.Checked Then
            txtZustelladresse.Text = Globals.DivFnkt.get_parnter_namevorname(NRPAR00) & vbNewLine & "persönlich ausgehändigt"
            txtZustelladresse.Enabled = False
            Button2.Enabled = False
        Else
            txtZustelladresse.Text = ""
            Button2.Enabled = True
            txtZustelladresse.Enabled = True
        End If
    End Sub
#End Region

#End Region

#Region "Notitzen"

    ''' <summary>
    ''' Opens an empty note dialog and, on OK, appends a new row to the Notizen table with the
    ''' subject, text, the active flag, timestamps and the current employee.
    ''' </summary>
    Private Sub MnuNeueNotiz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuNeueNotiz.Click
        Dim notizfrm As New frmNotizen
        notizfrm.Mutierer = MitarbeiterNr.ToString
        notizfrm.Notiz = ""
        notizfrm.Betreff = ""
        notizfrm.ShowDialog()
        If notizfrm.DialogResult = DialogResult.OK Then
            Dim nrow As DataRow
            ' The array is sized to the table's column count and filled by column position, so the
            ' Notizen column order must match these indices; slots not assigned stay Nothing.
            Dim werte(Notizen.Columns.Count - 1) As Object
            werte(0) = DBNull.Value
            werte(2) = notizfrm.Betreff
            werte(3) = notizfrm.Notiz
            ' Column 5 is the active flag that MnuDeleteNotiz_Click sets to False.
            werte(5) = True
            werte(6) = Now
            werte(7) = Now
            werte(8) = MitarbeiterNr

            nrow = Notizen.Rows.Add(werte)
            ' Rebinding through Nothing makes the grid show the new row; the employee drop-down
            ' and column titles are then applied to the rebound grid again.
            Notizlist.DataSource = Nothing
            Notizlist.DataSource = Notizen
            load_Mitarbeiter()
            Globals.DivFnkt.SpaltenTitel_Aktualisieren(Notizlist, Notizen, "notizen")

            Try
                ' Moves the grid to the row whose subject equals the new note's; with duplicate
                ' subjects the last match wins, and any grid error here is ignored.
                For i = 0 To Notizlist.Splits(0).Rows.Count - 1
                    If Notizlist.Columns("betreff").CellText(i) = notizfrm.Betreff Then
                        Notizlist.Bookmark = i
                    End If
                Next
            Catch
            End Try
        End If
        notizfrm.Dispose()
    End Sub

    ''' <summary>
    ''' Edits the grid's current row in place, taking its subject, text, last editor and edit date
    ''' into the dialog and writing the changes back on OK.
    ''' </summary>
    Private Sub MnuEditNotiz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuEditNotiz.Click
        Dim notizfrm As New frmNotizen
        notizfrm.Betreff = Notizlist.Columns("betreff").Value
        notizfrm.Notiz = Notizlist.Columns("Notiz").Value
        notizfrm.Mutierer = Notizlist.Columns("Mutierer").Text
        notizfrm.MutiertAm = Notizlist.Columns("Mutiert_Am").Text
        notizfrm.ShowDialog()
        If notizfrm.DialogResult = DialogResult.OK Then
            Notizlist.Columns("betreff").Value = notizfrm.Betreff
            Notizlist.Columns("notiz").Value = notizfrm.Notiz
            ' On save, the last editor becomes the current employee and the edit time becomes now,
            ' whatever the dialog showed.
            Notizlist.Columns("Mutierer").Value = MitarbeiterNr
            Notizlist.Columns("Mutiert_Am").Text = Now

        End If
        notizfrm.Dispose()
    End Sub

    Private Sub Notizlist_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Notizlist.DoubleClick
        MnuEditNotiz_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Deletes softly by clearing the active flag in column 5; the row stays in the table.
    ''' </summary>
    Private Sub MnuDeleteNotiz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDeleteNotiz.Click
        Try
            Notizlist.Columns(5).Value = False
            Notizlist.Refresh()
            Notizlist.Select()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the notes of the current document and binds them; Save_Notizen refers to the same
    ''' DataTable object as Notizen, so later edits show through both.
    ''' </summary>
    Private Sub Load_Notizen()
        Notizen = Notizen_Laden(Dokumentid)
        Save_Notizen = Notizen
        Notizlist.DataSource = Notizen
        Globals.DivFnkt.SpaltenTitel_Aktualisieren(Notizlist, Notizen, "notizen")
    End Sub
    ''' <summary>
    ''' Binds the employee list to the mutierer column's drop-down so the grid shows FullName
    ''' instead of the stored mitarbeiternr.
    ''' </summary>
    Private Sub load_Mitarbeiter()
        conn.OpenConnection()
        Dim miatarbeiterdatatable As DataTable
        miatarbeiterdatatable = Generic_Select(17)
        drpMiatarbeiter.DataSource = miatarbeiterdatatable
        drpMiatarbeiter.ListField = "FullName"
        drpMiatarbeiter.DataField = "mitarbeiternr"
        drpMiatarbeiter.ValueTranslate = True
        Notizlist.Columns("mutierer").DropDown = drpMiatarbeiter
        conn.CloseConnection(1)
    End Sub
    ''' <summary>
    ''' Returns the notes table for a document; while a document is being created, the procedure
    ''' receives an empty id in place of the given one.
    ''' </summary>
    Private Function Notizen_Laden(ByVal dokumentid As String) As DataTable

        Dim MyCmd1 As New SqlClient.SqlCommand
        Dim MyDaSet1 As New DataTable
        Dim MyDa1 As New SqlClient.SqlDataAdapter(MyCmd1)


        '*** function level  Declarations ***'
        ' Define table object.
        MyCmd1.CommandText = "dbo.SP_Dokument_Notizen_select"
        MyCmd1.CommandType = System.Data.CommandType.StoredProcedure
        MyCmd1.Connection = conn.scoDBConnection
        Try


            If CreateDocument Then
                MyCmd1.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, System.Data.ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, ""))
            Else
                MyCmd1.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, System.Data.ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, dokumentid))

            End If

            MyDa1.Fill(MyDaSet1)
            Return MyDaSet1

        Catch ex As Exception
            Dim MyException As New Exception("Dokument_Information_Wert::" & MyCmd1.CommandText & "::" & "Error occured." + ex.Message, ex)
            Throw MyException
        Finally
            MyCmd1.Dispose()
            MyDa1.Dispose()
        End Try

    End Function
#End Region

#Region "Bearbeiter"

    ''' <summary>
    ''' Unchecking the second page locks and clears the delivery address, salutation and right-hand
    ''' signature. Checking unlocks and clears them, then re-applies the personal-handover address
    ''' if that option is selected.
    ''' </summary>
    Private Sub cbDel2Page_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbDel2Page.CheckedChanged
        If cbDel2Page.Checked = False Then
            txtZustelladresse.Enabled = False
            Button2.Enabled = False
            txtAnredeZusteller.Enabled = False
            txtZustelladresse.Text = ""
            mcbunterschriftrechts.Enabled = False
            txtZustelladresse.Enabled = False
            txtZustelladresse.Text = ""
            txtAnredeZusteller.Enabled = False
            Button2.Enabled = False
        Else
            txtZustelladresse.Enabled = True
            Button2.Enabled = True
            txtZustelladresse.Text = ""
            txtAnredeZusteller.Enabled = True
            mcbunterschriftrechts.Enabled = True

            txtZustelladresse.Enabled = True
            Button2.Enabled = True
            txtZustelladresse.Text = ""
            txtAnredeZusteller.Enabled = True
            Button2.Enabled = True
            If rbpersoenlich.Checked = True Then
                ' Calls the handler directly because rbpersoenlich's state does not change here,
                ' so its CheckedChanged event would not fire.
                rbpersoenlich_CheckedChanged(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the chosen Kube number into the right-hand signature combo; it does nothing while the
    ''' form is loading (m_onload).
    ''' </summary>
    Private Sub cbkube_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim KubenNr As Integer
        If m_onload Then
            Exit Sub
        End If
        ' With an empty Kube text, KubenNr stays 0 and the signature combo is set to 0.
        If mcbkube.Text <> "" Then KubenNr = mcbkube.SelectedValue

        mcbunterschriftrechts.SelectedValue = KubenNr

    End Sub

#End Region

    ''' <summary>
    ''' Writes each value row of tbldokumentwerte that has a positive cold_indexfeld as a COLD index
    ''' value for dokumentid, one procedure call per row.
    ''' </summary>
    Public Sub Cold_Index_Bearbeiten(ByVal indextyp As Integer, ByVal dokumentid As String)
        Dim coldindex As DataTable
        ' The COLD index procedure runs first; the table it returns is only disposed at the end.
        coldindex = COLD_Index_Sichern(indextyp, dokumentid)
        Dim dtbdokumentwerte As DataTable
        dtbdokumentwerte = tbldokumentwerte
        ' Wert einfügen 
        For i = 0 To dtbdokumentwerte.Rows.Count - 1
            ' Rows with a null index field are skipped; after Dokumentwerte_Sichern has run they
            ' hold 0 instead and are skipped by the check below.
            If dtbdokumentwerte.Rows(i)("cold_indexfeld") Is DBNull.Value Then
                Continue For
            End If
            If dtbdokumentwerte.Rows(i)("cold_indexfeld") > 0 Then
                Dim sqlcmd As New SqlClient.SqlCommand
                sqlcmd.CommandText = "dbo.SP_Dokument_Cold_Index_Update"
                sqlcmd.CommandType = System.Data.CommandType.StoredProcedure
                sqlcmd.Connection = conn.scoDBConnection
                ' Opened per row like in Dokumentwerte_Sichern, so the connection must be closed
                ' on entry.
                sqlcmd.Connection.Open()
                Try
                    sqlcmd.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, System.Data.ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, dokumentid))
                    sqlcmd.Parameters.Add(New SqlClient.SqlParameter("@coldfeldnr", SqlDbType.Int, 4, System.Data.ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, dtbdokumentwerte.Rows(i)("cold_indexfeld")))
                    sqlcmd.Parameters.Add(New SqlClient.SqlParameter("@value", SqlDbType.VarChar, 255, System.Data.ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, dtbdokumentwerte.Rows(i)("feldwert")))
                    sqlcmd.ExecuteNonQuery()
                Catch ex As Exception
                    Dim MyException As New Exception("Dokument_Cold_Index_Update::" & sqlcmd.CommandText & "::" & "Error occured." + ex.Message, ex)
                    Throw MyException
                Finally
                    sqlcmd.Connection.Close()
                    sqlcmd.Dispose()
                End Try
            End If
        Next i
        coldindex.Dispose()
        dtbdokumentwerte.Dispose()
    End Sub
    ''' <summary>
    ''' Runs the COLD index procedure for a document and index type and returns its result rows.
    ''' </summary>
    Public Function COLD_Index_Sichern(ByVal indextyp As Integer, ByVal dokumentid As String) As DataTable

        Dim MyCmd1 As New SqlClient.SqlCommand
        '*** function level  Declarations ***'
        ' Define table object.
        MyCmd1.CommandText = "dbo.SP_Dokument_Cold_Index"
        MyCmd1.CommandType = System.Data.CommandType.StoredProcedure
        Dim MyDaSet1 As New DataTable
        Dim MyDa1 As New SqlClient.SqlDataAdapter(MyCmd1)

        MyCmd1.Connection = conn.scoDBConnection
        Try
            MyCmd1.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, System.Data.ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, dokumentid))
            MyCmd1.Parameters.Add(New SqlClient.SqlParameter("@indextyp", SqlDbType.Int, 4, System.Data.ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, indextyp))
            MyDa1.Fill(MyDaSet1)
            Return MyDaSet1
        Catch ex As Exception
            Dim MyException As New Exception("Dokumenterstellung::Generic_Select::" & MyCmd1.CommandText & "::" & "Error occured." + ex.Message, ex)
            Throw MyException
        Finally
            MyCmd1.Dispose()
            MyDa1.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Opens the help table of contents at this form's topic.
    ''' </summary>
    Private Sub BtnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHelp.Click
        HTMLHelp.ShowHelpToc("definierenderaushndigungsquittung")
    End Sub


    ''' <summary>
    ''' Lets the user pick a delivery partner for the current document type; a PartnerNr of 0 means
    ''' nothing was chosen, and the address and salutation are then left unchanged.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim partnersuchefrm As New FrmPartnersuche
        partnersuchefrm.Dokumenttypnrnr = Dokumenttypnr
        partnersuchefrm.ShowDialog()
        If partnersuchefrm.PartnerNr <> 0 Then
            txtZustelladresse.Text = partnersuchefrm.zustelladresse
            txtAnredeZusteller.Text = partnersuchefrm.Anrede
            txtZustelladresse.Focus()
        End If
    End Sub

#Region "Anhänge"

    ''' <summary>
    ''' Creates an attachment of the given document type: it picks a profile, loads the type,
    ''' decides between a barcode (native) document and a generated one, and runs the matching
    ''' creation routine.
    ''' </summary>
    Public Sub Anhang_Erstellen(ByVal dokumenttypnr As Integer)
        anhangdoktype = dokumenttypnr
        Profilnr = Profilnr
        UserProfile = Get_Profile()
        ' With no profile number set, takes the row flagged as standard; if several rows are
        ' flagged, the last one wins.
        If Profilnr = 0 Then
            For Each Row As DataRow In UserProfile.Rows
                If Row("standard") = True Then
                    Profilnr = CInt(Row("Profilnr"))
                End If
            Next
        End If
        If Profilnr = 0 Then
            ' Falls back to the first profile row; an empty profile table makes this access throw.
            Profilnr = UserProfile.Rows(0)("Profilnr")
        End If

        Dim doktype As New ElneVex.edokadb.clsDokumenttyp
        Dim text As String = ""
        Dim nativ As Boolean = False
        Dim barcode As String = ""
        doktype.cpMainConnectionProvider = Globals.conn
        bckdokument = False
        doktype.iDokumenttypnr = anhangdoktype
        doktype.cpMainConnectionProvider = Globals.conn
        doktype.SelectOne()
        text = doktype.sBeschreibung.ToString

        ' An inactive document type only shows a message naming its description.
        If doktype.bAktiv.Value Then
            ' A type that is returned but not generated is always treated as native.
            If (doktype.bDokument_wird_retourniert.Value = True) And (doktype.bDokument_wird_erstellt.Value = False) Then
                nativ = True
            End If

            ' A type that is both returned and generated asks the user, unless BC_Uebersteuerung
            ' applies to it, which forces native. Abort chooses native and OK chooses generated.
            If (doktype.bDokument_wird_retourniert.Value = True) And (doktype.bDokument_wird_erstellt.Value = True) Then
                If Not DivFnkt.BC_Uebersteuerung(doktype.iDokumenttypnr.Value) Then
                    Dim fragefrm As New frmbcquestion
                    fragefrm.ShowDialog()
                    If fragefrm.DialogResult = Windows.Forms.DialogResult.Abort Then nativ = True
                    If fragefrm.DialogResult = Windows.Forms.DialogResult.OK Then nativ = False
                    fragefrm.Dispose()

                Else
                    nativ = True
                End If
            End If

            ' A native document needs a barcode from the label dialog; Abort cancels the whole
            ' attachment, and OK stores the barcode and marks a barcode document.
            If nativ Then
                Dim bc_frm As New frmBarcodeKleber
                bc_frm.TopMost = True
                bc_frm.ShowDialog()
                If bc_frm.DialogResult = Windows.Forms.DialogResult.Abort Then
                    Exit Sub
                End If
                If bc_frm.DialogResult = Windows.Forms.DialogResult.OK Then
                    barcode = bc_frm.BarcodeID
                    bckdokument = True
                End If
            End If
            doktype.Dispose()
            If bckdokument Then

                ' A successful barcode creation resets both flags and ends the method.
                If barcodedokument_erstellen(barcode) Then
                    nativ = False
                    bckdokument = False
                    Exit Sub
                End If
            Else

                ' Normales Dokument erstellen
                If doktype.bNurnative.Value Then
                    ' Types marked as native only go through single-document creation, which shows
                    ' standard message 413 when it succeeds.
                    If einzeldokument_erstellen() Then
                        MyMsg.show_standardmessage(413, MsgBoxStyle.Information)
                        Exit Sub
                    End If

                Else

                    If normaldokument_erstellen(i) Then
                    End If
                End If
            End If
        Else
            MsgBox("Der ausgewählte Dokumenttyp '" & text & "' ist nicht mehr aktiv.", MsgBoxStyle.Information)
        End If
        Try
            doktype.Dispose()
        Catch
        End Try
    End Sub

#End Region

End Class
