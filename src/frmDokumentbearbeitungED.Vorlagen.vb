' Opens document templates stored in the database: each template is written into the
' temporary-documents folder named in the current Applikationsdaten row, then renamed to the
' requested document name. For text templates, placeholders are filled from a name/value table and
' the result is opened with the command returned by Get_Viewer_Param. PDF templates are opened
' unchanged. The form also loads a partner's holder and delivery addresses into text boxes, and
' warns when someone types in a read-only row of the value grid.
Imports EDOKALib.Enumerations
Imports ElneVex.edokadb
Imports ElneVex.Globals
Imports System.Diagnostics.Process
Imports Microsoft.Office.Interop
Imports office = Microsoft.Office.Core
Imports System.Data.SqlClient
Imports EDOKALib.Common
Imports System.IO

Partial Public Class frmDokumentbearbeitungED
    Inherits System.Windows.Forms.Form


    Private Sub frmDokumentbearbeitungED_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The progress window is disposed right after closing, so the same instance cannot be
        ' shown again.
        progress.Close()
        progress.Dispose()

    End Sub
#Region "öffnen und bearbeiten von Office/PDF-Vorlagen"

    Public Sub qdf_bearbeiten(ByVal officevorlagenr As Integer, ByVal dokumentname As String, ByRef xdata As DataTable)
        'Verändern des Dokuments
        Dim ds As New DataSet
        Dim ww As New FrmDomainOfficeVorlageDatei

        ' Get_From_DB is passed the full temporary path. Its returned path is what Rename moves to
        ' dokumentname.
        Dim ovorl As String = ww.Get_From_DB(officevorlagenr, Applikationsdaten.Rows(ElneVex.Globals.AppldataRow).Item("pfad_temporaer_dokumente") + dokumentname, False)
        ww.Dispose()
        Rename(ovorl, dokumentname)


        Dim reader As New System.IO.StreamReader(dokumentname)
        Dim strAll As String = reader.ReadToEnd()


        ' Replacements run in row order over the whole text. For example, a row with feldname
        ' "<<Name>>" and xvalue "Muster" changes every "<<Name>>". A later row can also match text
        ' that an earlier row inserted.
        For Each zeile As DataRow In xdata.Rows
            Try
                ' A row whose feldname is empty or DBNull makes Replace throw. That row is then
                ' skipped silently and the other rows are still applied.
                strAll = strAll.Replace(zeile("feldname"), zeile("xvalue"))
            Catch ex As Exception

            End Try
        Next

        ' The reader must be closed before the StreamWriter opens the same file. While the reader
        ' holds the file open, the writer would fail because the file is in use.
        reader.Close()
        Dim SW As New System.IO.StreamWriter(dokumentname)
        SW.Write(strAll)
        SW.Flush()
        SW.Close()

        ' The command is the viewer parameter, then a space, then the path in quotes. If the parameter
        ' failed to load, only the path is left.
        Shell(Get_Viewer_Param() + " """ + Applikationsdaten.Rows(ElneVex.Globals.AppldataRow).Item("pfad_temporaer_dokumente") + dokumentname + """", AppWinStyle.NormalFocus)


    End Sub


    ''' <summary>
    ''' Follows the same fetch-and-rename steps as qdf_bearbeiten but performs no placeholder
    ''' substitution.
    ''' </summary>
    Public Sub pdf_bearbeiten(ByVal officevorlagenr As Integer, ByVal dokumentname As String, ByRef xdata As DataTable)
        Dim ds As New DataSet
        Dim ww As New FrmDomainOfficeVorlageDatei
        Dim ovorl As String = ww.Get_From_DB(officevorlagenr, Applikationsdaten.Rows(ElneVex.Globals.AppldataRow).Item("pfad_temporaer_dokumente") + dokumentname, False)
        ww.Dispose()
        Rename(ovorl, dokumentname)

        ' Process.Start opens the file with the program Windows associates with its extension.
        Start(Applikationsdaten.Rows(ElneVex.Globals.AppldataRow).Item("pfad_temporaer_dokumente") + dokumentname)

    End Sub


#End Region
    ''' <summary>
    ''' Reads the viewer command prefix from the first column of the snp_parameter row where
    ''' nreintrag=1. The adapter opens and closes the connection itself during Fill.
    ''' </summary>
    Public Function Get_Viewer_Param() As String

        Dim da As New SqlDataAdapter("Select inhalt from snp_parameter where nreintrag=1", ElneVex.Globals.sConnectionString)
        Dim ds As New DataSet()

        Dim ret As String

        Try
            da.Fill(ds, "Params")
            ' If the query fails, returns no rows or holds a value that can't convert to String,
            ' the user sees an error box and an empty string is returned.
            ret = ds.Tables(0).Rows(0).Item(0)
        Catch ex As Exception
            MsgBox("Snapform-Viewer-Parameter konnte nicht geladen werden", MsgBoxStyle.Critical)
            ret = ""
        Finally
            ds.Dispose()
            ds.Dispose()
        End Try
        Return (ret)

    End Function

    ''' <summary>
    ''' Returns False on every path. The useful work is the side effects: it shows or hides the
    ''' address message panel, then fills the holder and delivery text boxes.
    ''' </summary>
    Private Function check_other_adresses(ByVal nrpar00 As String) As Boolean
        If nrpar00 = "" Then
            Return False
        End If
        Dim cmd As New SqlCommand
        Dim dt As New DataTable
        Dim da As New SqlDataAdapter(cmd)

        Try
            cmd.CommandText = "dbo.SP_Check_Other_Addr"
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Connection = conn.scoDBConnection

            ' nrpar00 is a String but is bound to an Int parameter, so a non-numeric value fails
            ' at execution and ends up in the Catch below.
            cmd.Parameters.Add(New SqlParameter("@nrpar00", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, nrpar00))
            cmd.Parameters.Add(New SqlParameter("@showmessage", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, 0))
            cmd.Parameters.Add(New SqlParameter("@messagenr", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, 0))

            conn.OpenConnection()

            cmd.ExecuteNonQuery()

            ' Output parameter values remain readable after the connection is closed, so closing
            ' before the check below is fine.
            conn.CloseConnection(True)

            If cmd.Parameters("@showmessage").Value = 1 Then
                pnlAddrMessage.Visible = True
                lblAddrmessage.Text = MyMsg.Get_Meldungstext(CInt(cmd.Parameters("@messagenr").Value))
            Else
                pnlAddrMessage.Visible = False
            End If
        Catch ex As Exception
            conn.CloseConnection(True)
            ' The exception is rethrown, so the partner address block below does not run after a
            ' database error.
            Throw New Exception("SP_Check_Other_Addr" + "::" + cmd.CommandText + "::" + "Error occured." + ex.Message, ex)
        Finally
            cmd.Dispose()
            da.Dispose()
        End Try

        Try


            Dim mypart As New clsMyPartner
            Dim dt1 As New DataTable
            ' Loads details for the form's Partnernr, not for nrpar00.
            dt1 = mypart.Partner_Detail(Partnernr)


            Me.txtInhaber.Text = ""
            ' The holder box is cleared first and then gets seven lines (d1 to d7), each ending in
            ' CR LF. If dt1 has no rows, the error is swallowed and the box is left empty.
            Me.txtInhaber.Text = txtInhaber.Text + dt1.Rows(0).Item("d1").ToString + Chr(13) + Chr(10)
            Me.txtInhaber.Text = txtInhaber.Text + dt1.Rows(0).Item("d2").ToString + Chr(13) + Chr(10)
            Me.txtInhaber.Text = txtInhaber.Text + dt1.Rows(0).Item("d3").ToString + Chr(13) + Chr(10)
            Me.txtInhaber.Text = txtInhaber.Text + dt1.Rows(0).Item("d4").ToString + Chr(13) + Chr(10)
            Me.txtInhaber.Text = txtInhaber.Text + dt1.Rows(0).Item("d5").ToString + Chr(13) + Chr(10)
            Me.txtInhaber.Text = txtInhaber.Text + dt1.Rows(0).Item("d6").ToString + Chr(13) + Chr(10)
            Me.txtInhaber.Text = txtInhaber.Text + dt1.Rows(0).Item("d7").ToString + Chr(13) + Chr(10)

            ' Only h1 to h4 decide whether a separate delivery address exists. Values present only
            ' in h5 to h7 count as no address.
            Dim hpan As String = dt1.Rows(0).Item("h1").ToString + dt1.Rows(0).Item("h2").ToString + dt1.Rows(0).Item("h3").ToString + dt1.Rows(0).Item("h4").ToString
            If hpan = "" Then
                ' A delivery address the user already entered is kept; only an empty box is filled
                ' with the holder address.
                If Me.txtZusteller.Text = "" Then
                    Me.txtZusteller.Text = Me.txtInhaber.Text
                End If
            Else

                Me.txtZusteller.Text = ""
                Me.txtZusteller.Text = txtZusteller.Text + dt1.Rows(0).Item("h1").ToString + Chr(13) + Chr(10)
                Me.txtZusteller.Text = txtZusteller.Text + dt1.Rows(0).Item("h2").ToString + Chr(13) + Chr(10)
                Me.txtZusteller.Text = txtZusteller.Text + dt1.Rows(0).Item("h3").ToString + Chr(13) + Chr(10)
                Me.txtZusteller.Text = txtZusteller.Text + dt1.Rows(0).Item("h4").ToString + Chr(13) + Chr(10)
                Me.txtZusteller.Text = txtZusteller.Text + dt1.Rows(0).Item("h5").ToString + Chr(13) + Chr(10)
                Me.txtZusteller.Text = txtZusteller.Text + dt1.Rows(0).Item("h6").ToString + Chr(13) + Chr(10)
                Me.txtZusteller.Text = txtZusteller.Text + dt1.Rows(0).Item("h7").ToString + Chr(13) + Chr(10)


            End If



        Catch ex As Exception

        End Try

    End Function


    Private Sub DokWertList_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DokWertList.KeyDown
        ' The Readonly cell is compared as the text "True". Every key press in such a row shows
        ' the warning and clears Feldwert.
        If Me.DokWertList.Columns("Readonly").Value = "True" Then
            MsgBox("Manuelle Eingaben sind in dieser Zeile nicht erlaubt.", MsgBoxStyle.Exclamation)
            Me.DokWertList.Columns("Feldwert").Value = ""
        End If
    End Sub


End Class
