' Opens one database table, named by the caller, in an editable grid and writes the user's edits
' back to that table. The constructor stores the table name and connection string, and the form's
' Load event then calls Load_Table. Load_Table fills the shared DataSet table "ExtTable" and binds
' the grid to it. Saving happens either from the save button or from the prompt shown when the
' form closes. Both paths call the same adapter Update, whose SQL commands the command builder
' generates. Grid events stamp audit columns on inserted and edited rows.
Imports System
Imports System.Data
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Text.RegularExpressions

Imports System.Data.SqlClient

Public Class frmAllgDomainEditor

#Region "Declarations"

    ''' <summary>
    ''' Holds the single "ExtTable" table that the grid edits. HasChanges on it decides whether the
    ''' close prompt appears.
    ''' </summary>
    Private ds As New DataSet
    Private da As SqlDataAdapter
    Private co As New SqlClient.SqlConnection

    ''' <summary>
    ''' Derives the INSERT, UPDATE and DELETE commands from the adapter's SELECT. Updates and
    ''' deletes need a primary key or unique column in the selected table.
    ''' </summary>
    Private cb As SqlCommandBuilder
    Private tablename As String


#End Region

    Sub New(ByVal tblname As String, ByVal Connectionstring As String)
        InitializeComponent()
        tablename = tblname
        co.ConnectionString = Connectionstring
    End Sub

    Private Sub frmDomainEditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Load_Table()
        Catch exp As Exception
            MsgBox(exp.Message)
        End Try
    End Sub

    Private Sub Load_Table()
        Try
            da = Nothing
            cb = Nothing
            c1Daten.DataSource = Nothing
        Catch exp As Exception

        End Try
        Me.Text = tablename

        ' The name is pasted straight into SQL text, so only letters, digits, underscore, dot and
        ' brackets pass. For example, "dbo.[Kunden]" passes, while "x y" or "x;y" throws.
        If tablename Is Nothing OrElse Not Regex.IsMatch(tablename, "^[A-Za-z0-9_\.\[\]]+$") Then
            Throw New ArgumentException("Ungültiger Tabellenname: " & tablename)
        End If

        da = New SqlDataAdapter("Select * from " & tablename, co)
        cb = New SqlCommandBuilder(da)

        ' The adapter opens and closes the connection itself if it is closed, so no explicit Open
        ' is needed.
        da.Fill(ds, "ExtTable")

        c1Daten.DataSource = ds.Tables(0)
        c1Daten.DataMember = ds.Tables(0).TableName

    End Sub

    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub TSBtnQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBtnQuit.Click
        BeendenToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub frmDomainEditor_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Cancel keeps the form open, Yes saves first, and No drops the edits and closes.
        If ds.HasChanges Then
            Dim box As MsgBoxResult = MsgBox("Daten wurnde verändert. Wollen Sie diese sichern?", MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel)
            If box = MsgBoxResult.Cancel Then
                e.Cancel = True
                Exit Sub
            ElseIf box = MsgBoxResult.Yes Then
                Try
                    ' A failed save is reported and the form stays open.
                    da.Update(ds, "ExtTable")
                Catch exp As Exception
                    MsgBox(exp.Message)
                    e.Cancel = True
                    Exit Sub
                End Try

            End If

        End If

        ' Cleanup runs only when the close goes ahead, because every path that cancels exits
        ' before reaching it.
        Try
            co.Close()
            da.Dispose()
            co.Dispose()
            cb.Dispose()
            ds.Dispose()
        Catch exp As Exception
            MsgBox(exp.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Sends every pending insert, update and delete in "ExtTable". On an error the message is
    ''' shown and the unsaved changes stay in the DataSet.
    ''' </summary>
    Private Sub TSBtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBtnSave.Click
        Try
            da.Update(ds, "ExtTable")
        Catch exp As Exception
            MsgBox(exp.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills audit columns only if the table has columns with these exact DataField names. Any
    ''' error while setting them is ignored.
    ''' </summary>
    Private Sub DomainList_AfterInsert(ByVal sender As Object, ByVal e As System.EventArgs) Handles c1Daten.AfterInsert
        Try
            Dim i As Integer
            For i = 0 To c1Daten.Columns.Count - 1
                If c1Daten.Columns(i).DataField = "aktiv" Then c1Daten.Columns(i).Value = 1
                If c1Daten.Columns(i).DataField = "erstellt_am" Then c1Daten.Columns(i).Value = Now
                If c1Daten.Columns(i).DataField = "mutiert_am" Then c1Daten.Columns(i).Value = Now
                If c1Daten.Columns(i).DataField = "mutierer" Then c1Daten.Columns(i).Value = MitarbeiterNr
            Next
        Catch

        End Try
    End Sub

    Private Sub c1daten_aftercellupdate(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs) Handles c1Daten.AfterColUpdate
        Try
            Dim i As Integer
            For i = 0 To c1Daten.Columns.Count - 1

                If c1Daten.Columns(i).DataField = "mutiert_am" Then c1Daten.Columns(i).Value = Now
                If c1Daten.Columns(i).DataField = "mutierer" Then c1Daten.Columns(i).Value = MitarbeiterNr
                ' Any cell edit clears the correction timestamp, so the row appears uncorrected
                ' again.
                If c1Daten.Columns(i).DataField = "korrigiert_am" Then c1Daten.Columns(i).Value = DBNull.Value

            Next
        Catch
        End Try

    End Sub


End Class
