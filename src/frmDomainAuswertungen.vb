' Shows a grid of report rows for the current mandant and lets the user attach a .rpt file to the
' selected row or fetch it back. On load, the adapter fills the dataset with the mandant number as
' parameter, then the grid is bound to the "report" table and given column defaults. Import writes
' the chosen file name into the grid and pushes grid changes through the adapter before the
' reporting helper stores the file itself; export has the helper write the stored file into the
' temporary documents folder. Closing with unsaved changes asks the user and may call Save_Data.
Option Strict Off
Option Explicit On
Imports ElneVex.EDOKA

Public Class frmDomainAuswertungen

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub frmDomainAuswertungen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim db As DB_Connection
        Dim i As Integer

        DomainList.ContextMenu = cmReport
        TableName = "report"
        db = New DB_Connection

        SqlConnection1.ConnectionString = sConnectionString
        ' Fill and Update open the connection and close it again.

        SqlDataAdapter1.SelectCommand.Parameters.Clear()
        SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@mandantnr", MandantNr)
        SqlDataAdapter1.Fill(DataSet1)

        DomainList.DataSource = DataSet1
        DomainList.DataMember = TableName

        SpaltenTitel_Aktualisieren(DataSet1)

        ' New grid rows default to oledb True and to odbc and sqlclient False.
        For i = 0 To CInt((DomainList.Columns.Count - 1))
            If DomainList.Columns(i).DataField = "odbc" Then
                DomainList.Columns(i).DefaultValue = False
            End If
            If DomainList.Columns(i).DataField = "oledb" Then
                DomainList.Columns(i).DefaultValue = True
            End If
            If DomainList.Columns(i).DataField = "sqlclient" Then
                DomainList.Columns(i).DefaultValue = False
            End If
        Next i

    End Sub

    Private Sub frmClose(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim ret As MsgBoxResult

        If DataSet1.HasChanges Then
            ret = MyMsg.Show_MessageYesNoCancel(2)

            ' No closes without saving, Yes closes only when Save_Data returns True, and Cancel
            ' keeps the form open.
            If ret = MsgBoxResult.No Then e.Cancel = False
            If ret = MsgBoxResult.Yes Then If Save_Data() Then e.Cancel = False Else e.Cancel = True
            If ret = MsgBoxResult.Cancel Then e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' Returns False when the adapter update throws, after showing the exception text and message
    ''' 902; otherwise True.
    ''' </summary>
    Overrides Function Save_Data() As Boolean
        Dim ret As Boolean = True
        Try
            SqlDataAdapter1.Update(DataSet1)
        Catch myerror As Exception
            MsgBox(myerror.Message)
            MsgBox(MyMsg.Get_Meldungstext(902)) 'Fehler beim Aktualisieren des dataset
            ret = False
        End Try
        Return ret

    End Function

    Private Sub miIport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miIport.Click

        Dim fNr As Integer
        Dim sFileName As String
        Dim ofiledialog As New Windows.Forms.OpenFileDialog
        Dim ReportDokumenttyp As New edokadb.clsReporting_Dokumenttyp

        Try

            Dim sPath As String = Applikationsdaten.Rows(AppldataRow).Item("pfad_reportdateien")
            ' Ensures a trailing separator, e.g. "C:\Reports" becomes "C:\Reports\".
            If Microsoft.VisualBasic.Right(sPath, 1) <> ("\") Then
                sPath = sPath & ("\")
            End If

            ofiledialog.InitialDirectory = sPath
            ofiledialog.Filter = "REPORT files (*.rpt)|*.rpt|All files (*.*)|*.*"
            ofiledialog.FilterIndex = 1
            ofiledialog.RestoreDirectory = True

            If ofiledialog.ShowDialog() = DialogResult.OK Then
                ' fNr is the position of the last backslash; for "C:\R\a.rpt" (length 10) it is 5,
                ' so Right takes 5 characters and sFileName is "a.rpt".
                fNr = InStrRev(ofiledialog.FileName, "\")
                If fNr = 0 Then
                    sFileName = ofiledialog.FileName
                Else
                    sFileName = Microsoft.VisualBasic.Right(ofiledialog.FileName, Microsoft.VisualBasic.Len(ofiledialog.FileName) - fNr)
                End If

                ' The check looks for ".rpt" anywhere in the name, not only at its end.
                If InStr(sFileName, ".rpt") < 1 Then
                    MessageBox.Show("Es sind nur Reportfile erlaubt!", "Reportfile", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, _
                    MessageBoxDefaultButton.Button1)
                    Exit Sub
                End If


                ' Column 3 holds the file name; the change is sent through the adapter before the
                ' file contents are stored under the row's reportNr and the grid's current
                ' bookmark.
                DomainList.Columns(3).Text = sFileName
                SqlDataAdapter1.Update(DataSet1)
                ReportDokumenttyp.Save_To_DB(DomainList.Columns("reportNr").Text, ofiledialog.FileName, "reportfile", DomainList.Bookmark)

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, _
         MessageBoxDefaultButton.Button1)
        End Try

        ReportDokumenttyp = Nothing

    End Sub

    Private Sub miExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miExport.Click
        Dim ReportDokumenttyp As New edokadb.clsReporting_Dokumenttyp
        ' The stored file is written to the temporary documents path under the name held in column
        ' 3.
        Dim sPath As String = CType(Applikationsdaten.Rows(AppldataRow).Item("pfad_temporaer_dokumente"), String)
        ReportDokumenttyp.Get_DocumentFrom_DB("reportNr", DomainList.Columns("reportNr").Text, _
            "report", "reportfile", sPath, DomainList.Columns(3).Value)
        ReportDokumenttyp = Nothing

    End Sub


End Class
