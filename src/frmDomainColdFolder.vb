' Edits the cold_folder rows of one mandant in a grid. On load the adapter fills DataSet1 with
' MandantNr passed as @mandantnr and binds it to DomainList. On closing, unsaved changes prompt
' the user. Save_Data writes them back through the same adapter and returns False on failure, so
' closing can be cancelled.
Imports ElneVex.EDOKA

Public Class frmDomainColdFolder
    Inherits _frmDomainEditor

#Region "Funktionen zum Initialisieren der Klasse"
    Private Sub cldDomainBerechtigung_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '**********************************************************************
        ' DB-Klasse instanzieren
        '*************************************************************************
        Me.TableName = "cold_folder"
        Dim dbcon As New DB_Connection

        'COnnection setzen 
        Me.SqlConnection1.ConnectionString = sConnectionString

        ' Verbindung öffnen

        Me.SqlDataAdapter1.SelectCommand.Parameters.Clear()
        ' Clearing first means the select command never holds @mandantnr twice.
        Me.SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@mandantnr", MandantNr)

        ' Datenbanktabelle in Dataset eintragen
        Me.SqlDataAdapter1.Fill(Me.DataSet1)

        ' Dataset Daten an Grid übergeben
        Me.DomainList.DataSource = Me.DataSet1
        ' DataMember picks the table of DataSet1 named by TableName, set at the start of this
        ' method.
        Me.DomainList.DataMember = Me.TableName

        '**************************************************************
        ' Spaltentitel dynamisch anpassen
        '************************************************************
        Me.SpaltenTitel_Aktualisieren(Me.DataSet1)
    End Sub

    Private Sub frmClose(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' The user is only asked when there are unsaved edits; otherwise the form closes without a
        ' prompt.
        If Me.DataSet1.HasChanges Then

            Select Case MyMsg.Show_MessageYesNoCancel(2)
                Case MsgBoxResult.No
                    ' Daten verwerfen
                    e.Cancel = False
                Case MsgBoxResult.Yes
                    ' If saving fails, the form stays open so the edits are kept.
                    If Me.Save_Data Then
                        e.Cancel = False
                    Else
                        e.Cancel = True     ' schliessen verhindern 
                    End If
                Case MsgBoxResult.Cancel
                    e.Cancel = True         ' schliessen verhindern 
            End Select

        End If
    End Sub


    Public Overrides Function Save_Data() As Boolean
        Dim b_save As Boolean = True

        Try
            ' Update writes the inserted, changed and deleted rows; any exception shows message
            ' 902 and makes the result False.
            Me.SqlDataAdapter1.Update(Me.DataSet1)              ' Änderungen in die Datenbank schreiben
        Catch ex As Exception
            MsgBox(MyMsg.Get_Meldungstext(902))
            b_save = False
        End Try

        Return b_save

    End Function

#End Region

End Class
