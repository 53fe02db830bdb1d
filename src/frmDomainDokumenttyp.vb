' Shows the current mandant's document types in a read-only grid, which the adapter fills by
' mandantnr, and offers actions on the selected row through the toolbar and context menu. Each
' action reads the selected key from column 0. Creating, editing and copying all change data
' outside the grid and then call load_data to rebind. Editing and copying are limited by
' Is_SysadminBerechtigt, which looks up the owner of the selected row. Closing with pending
' DataSet changes first asks whether to save them.
Imports ElneVex.Globals
Imports Reporting20.FormEngine
Imports ElneVex.EDOKA
Imports C1.Win.C1TrueDBGrid
Imports EDOKALib.Common.SharedKeys
Imports System.Data.SqlClient
Imports EDOKALib.Common
Imports EDOKALib.Common.Enumerations
Imports EDOKALib.BusinessFacade.General
Imports ElneVex.edokadb
Imports System.ComponentModel
Public Class frmDomainDokumenttyp
    Inherits _frmDomainEditor

    Private Sub frmDomainMandant_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Cursor.Current = Cursors.WaitCursor

        ' TableName is used as the grid's DataMember in load_data, so it has to be set before the
        ' first load.
        Me.TableName = "dokumenttyp"

        Dim neuerEintrag As New ToolBarButton
        neuerEintrag.ImageIndex = 3
        Me.ToolBar1.Buttons.Add(neuerEintrag)
        Me.DomainList.ContextMenu = Me.ContextMenu1

        ' The grid cannot add or edit rows. Changes go through frmDomainDokumenttypDetail and show
        ' up after the reload that follows.
        Me.DomainList.AllowAddNew = False
        Me.DomainList.AllowUpdate = False

        Me.load_data()

        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Clears DataSet1 first, so a reload replaces the rows instead of adding to them. Any error is
    ''' shown in a message box, and Finally closes the connection either way.
    ''' </summary>
    Sub load_data()
        Try
            Me.DataSet1.Clear()
            Cursor.Current = Cursors.WaitCursor
            Dim dbc As DB_Connection = New DB_Connection

            SqlConnection1.ConnectionString = Globals.sConnectionString
            SqlConnection1.Open()

            ' The parameters are cleared before @mandantnr is added, because load_data runs again
            ' after every dialog and the parameter would otherwise be added once per call.
            SqlDataAdapter1.SelectCommand.Parameters.Clear()
            SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@mandantnr", Globals.MandantNr)
            SqlDataAdapter1.Fill(DataSet1)
            ' The DataMember must match the table name that Fill produces in DataSet1, otherwise
            ' the grid shows nothing.
            Me.DomainList.DataSource = DataSet1
            Me.DomainList.DataMember = Me.TableName

            Me.SpaltenTitel_Aktualisieren(DataSet1)

            Cursor.Current = Cursors.Default


            Return
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            SqlConnection1.Close()
        End Try
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' The result depends on the button's position. Position 0 closes, 1 saves, and 2 behaves
        ' like a double-click on the grid. Other positions do nothing.
        Select Case Me.ToolBar1.Buttons.IndexOf(e.Button)
            Case 0
                Me.Close()
            Case 1
                Me.Save_Data()
            Case 2
                Me.Domainlist_dblclick(sender, e)
        End Select
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Me.Save_Data()
    End Sub

    Private Sub frmClose(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' The prompt appears only when there are pending changes. Yes saves and keeps the form
        ' open if saving fails, No closes without saving, and Cancel keeps the form open.
        If Me.DataSet1.HasChanges Then
            Select Case MyMsg.Show_MessageYesNoCancel(2)
                Case MsgBoxResult.No
                    e.Cancel = False
                Case MsgBoxResult.Yes
                    If Me.Save_Data() Then
                        e.Cancel = False
                    Else
                        e.Cancel = True
                    End If
                Case MsgBoxResult.Cancel
                    e.Cancel = True
            End Select
        End If
    End Sub

    Private Function Save_Data() As Boolean
        ' The result starts as True by assigning to the function name, and only the Catch path
        ' returns False. frmClose relies on that False to cancel closing.
        Save_Data = True
        Try
            Me.SqlDataAdapter1.Update(Me.DataSet1)
        Catch ex As Exception
            MsgBox(MyMsg.Get_Meldungstext(902))
            Return False
        End Try
    End Function

    Private Sub MnuNeuerDokumenttyp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuNeuerDokumenttyp.Click

        ' A new entry needs no permission check. The list is reloaded whatever the dialog returns.
        Dim dialog As frmDomainDokumenttypDetail = New frmDomainDokumenttypDetail
        dialog.NeuerEintrag = True
        dialog.ShowDialog()
        dialog.Dispose()
        Me.load_data()

    End Sub

    Private Sub MenuDokumenttypAendern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuDokumenttypAendern.Click

        If Not Is_SysadminBerechtigt() Then
            MyMsg.show_standardmessage(245, MsgBoxStyle.Information)
            Exit Sub
        End If

        ' The Bookmark holds a row position, not a key. If the reload changes the row order, the
        ' restored selection may be a different record.
        Dim lastRecord As Microsoft.VisualBasic.VariantType
        lastRecord = Nothing
        Dim dialog As frmDomainDokumenttypDetail = New frmDomainDokumenttypDetail
        Try
            dialog.NeuerEintrag = False
            dialog.DokumentTypkey = Me.DomainList.Columns.Item(0).Value
            lastRecord = Me.DomainList.Bookmark
            dialog.ShowDialog()
            Me.load_data()
            Me.DomainList.Bookmark = lastRecord
        Catch
        Finally
            dialog.Dispose()
        End Try

    End Sub

    Private Sub Domainlist_dblclick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DomainList.DoubleClick

        ' In selection mode the key is passed back through TransferKey and the form closes.
        ' Otherwise a double-click opens the permission-checked edit.
        If Me.ToSelect Then
            Me.TransferKey = CLng(Me.DomainList.Columns.Item(0).Value)
            Me.Close()
        Else
            Me.MenuDokumenttypAendern_Click(sender, e)

        End If

    End Sub

    Private Sub mnuKopie_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuKopie.Click

        If MyMsg.Show_MessageYesNo(11) = MsgBoxResult.Yes Then

            Dim dt As edokadb.clsDokumenttyp = New edokadb.clsDokumenttyp
            'neuen key für eintrag holen
            Dim myKey As ElneVex.edokadb.clsMyKey_Tabelle = New ElneVex.edokadb.clsMyKey_Tabelle
            myKey.cpMainConnectionProvider = Globals.conn
            ' The new number comes from the key table before anything is inserted.
            Dim key As Long = myKey.get_dbkey("dokumenttyp")
            myKey.Dispose()

            dt.cpMainConnectionProvider = Globals.conn
            ' The selected record is loaded, then given the new number and a " (Kopie)" suffix, so
            ' Insert writes a new row. CInt throws an OverflowException if the key exceeds the
            ' Integer range.
            dt.iDokumenttypnr = CType(Me.DomainList.Columns(0).Text, Integer)
            dt.SelectOne()
            dt.iDokumenttypnr = CInt(key)
            dt.sBezeichnung = dt.sBezeichnung.Value & " (Kopie)"
            Globals.conn.OpenConnection()
            Try
                dt.Insert()
            Finally
                dt.Dispose()
                Globals.conn.CloseConnection(True)
            End Try

            Dim comm As SqlCommand = New SqlCommand()
            comm.Connection = Globals.conn.scoDBConnection
            comm.Connection.Open()
            comm.CommandType = CommandType.StoredProcedure
            ' Runs after the copied base row has been inserted. It passes the source number
            ' (@dokumenttypnr) and the new number (@dokumenttypnr1).
            comm.CommandText = "dbo.[sp_dokumenttyp_insert_copy]"

            comm.Parameters.Add(New SqlParameter("@dokumenttypnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.DomainList.Columns(0).Value))
            comm.Parameters.Add(New SqlParameter("@dokumenttypnr1", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, key))
            comm.Parameters.Add(New SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Globals.MitarbeiterNr))
            comm.Parameters.Add(New SqlParameter("@mandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Globals.MandantNr))
            ' @key and @iErrorCode are declared as outputs, and their starting values are only
            ' placeholders.
            comm.Parameters.Add(New SqlParameter("@key", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, key))
            '@@error auf integer, damit ora mit int klar kommt
            Dim error_int As Integer
            comm.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, error_int))

            Try
                comm.ExecuteNonQuery()
            Catch myException As Exception
                ' The original exception is kept as the inner exception. The connection is closed
                ' and the command disposed before it propagates.
                Throw New Exception("sp_vorlagenfeld_standard_insert:" & "Error occured." + myException.Message, myException)
            Finally
                comm.Connection.Close()
                comm.Dispose()
            End Try

            Me.load_data()

            ' After the reload, each row's column-0 value is compared with the new key, and the
            ' bookmark moves to the match. If no row matches, the selection stays where it was.
            For i As Integer = 0 To Me.DomainList.Splits(0).Rows.Count - 1
                If key = Me.DomainList.Columns(0).CellValue(i) Then
                    Me.DomainList.Bookmark = i
                End If
            Next

        End If

    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click

    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim objWordLib As WordLib = New WordLib
        ' Creates a Word document for the selected document type through WordLib.
        objWordLib.Create_Dokument(Me.DomainList.Columns.Item(0).Value, True)


    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        ' Mode 1 is only available when the mode-3 check in ContextMenu1_Popup returned False.
        DivFnkt.leererstellung(1, Me.DomainList.Columns(0).Text)
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        ' Mode 2 is only available when the mode-3 check returned True.
        DivFnkt.leererstellung(2, Me.DomainList.Columns(0).Text)
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        Dim dialog As frmDokumenttypbeschreibung = New frmDokumenttypbeschreibung
        ' The description dialog is keyed by the column-0 text of the selected row.
        dialog.key = Me.DomainList.Columns(0).Text
        dialog.ShowDialog()
        dialog.Dispose()
    End Sub

    Private Sub ContextMenu1_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu1.Popup

        'Prüfen ob Leerdokument erstellt werden kann
        If DivFnkt.leererstellung(3, Me.DomainList.Columns(0).Text) Then
            Me.MenuItem9.Enabled = False
            Me.MenuItem10.Enabled = True
        Else
            Me.MenuItem9.Enabled = True
            Me.MenuItem10.Enabled = False
        End If

        'Nur Sysadmin ist berechtigt Dokumenttyp zu ändern
        If Not Is_SysadminBerechtigt() Then
            Me.mnuKopie.Enabled = False
            Me.MenuDokumenttypAendern.Enabled = False
        Else
            Me.mnuKopie.Enabled = True
            Me.MenuDokumenttypAendern.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Loads the selected type by its dokumenttypnr column and returns True when the current
    ''' employee owns it or is sysadmin. Otherwise the result comes from the stellvertreter check
    ''' for the owner: for owner 17 and a non-sysadmin employee 5, it is
    ''' Check_Sysadmin_Stellvertreter(17). Every branch disposes the table and the object before
    ''' returning.
    ''' </summary>
    Private Function Is_SysadminBerechtigt() As Boolean

        Dim o As clsDokumenttyp = New clsDokumenttyp()
        o.cpMainConnectionProvider = Globals.conn
        o.iDokumenttypnr = CType(Me.DomainList.Columns("dokumenttypnr").Value, Integer)
        Dim dt As DataTable
        dt = o.SelectOne

        If o.iOwner.Value <> Globals.MitarbeiterNr And Not DivFnkt.MA_Is_Sysadmin(Globals.MitarbeiterNr) Then
            If DivFnkt.Check_Sysadmin_Stellvertreter(o.iOwner.Value) Then
                dt.Dispose()
                o.Dispose()
                Return True
            Else
                dt.Dispose()
                o.Dispose()
                Return False
            End If
        Else
            dt.Dispose()
            o.Dispose()
            Return True
        End If

    End Function


End Class
