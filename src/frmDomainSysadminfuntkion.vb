' Lets the user edit the sysadminfunktion rows of the current Mandant in a grid-bound DataSet and
' write the changes back through a single data adapter. Loading fills DataSet1 and binds
' DomainList to it. The toolbar, the menu item and the closing prompt all go through Save_Data,
' whose True or False result decides whether the form may close.
Imports System.Windows.Forms
Imports System.ComponentModel
Imports EDOKALib.Common.Applicationerror

Partial Public Class frmDomainSysadminfuntkion
    Inherits _frmDomainEditor


    Private Sub frmDomainMandant_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Dim MyConnection As EDOKA.DB_Connection = New EDOKA.DB_Connection
        Dim Tabellenname As String = "sysadminfunktion"

        ' TableName must be set before binding, because DomainList.DataMember reads it below.
        TableName = Tabellenname

        SqlConnection1.ConnectionString = sConnectionString
        ' Clearing first stops a second @mandantnr parameter from being added if the adapter's
        ' command already holds one.
        SqlDataAdapter1.SelectCommand.Parameters.Clear()
        SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@mandantnr", MandantNr)
        ' ------------------------------------------------
        ' 1. Domain in der Editor(Domain) - Box einlesen
        ' ------------------------------------------------
        SqlDataAdapter1.Fill(DataSet1)
        DomainList.DataSource = DataSet1
        DomainList.DataMember = TableName


        SpaltenTitel_Aktualisieren(DataSet1)

    End Sub

    '-----------------------------------------------------------------
    ' Allgemeine Funktionen
    '-----------------------------------------------------------------
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Button 0 closes the form and button 1 saves; any other index does nothing.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0
                Me.Close()
            Case 1
                Save_Data()
        End Select

    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Save_Data()
    End Sub

    Private Sub frmClose(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing


        ' Without pending changes, e.Cancel is left as it is and the form closes with no prompt.
        If DataSet1.HasChanges() Then
            Dim result As MsgBoxResult = MyMsg.Show_MessageYesNoCancel(2)
            If result = MsgBoxResult.No Then
                e.Cancel = False
            End If

            If result = MsgBoxResult.Yes Then
                ' A failed save cancels the close, so the unsaved edits stay in the form.
                If Save_Data() = True Then
                    e.Cancel = False
                Else
                    e.Cancel = True
                End If
            End If
            If result = MsgBoxResult.Cancel Then
                e.Cancel = True
            End If
        End If


    End Sub

    Private Function Save_Data() As Boolean
        '' ------------------------------------------------
        '' Daten zur DB übermitteln
        '' ------------------------------------------------
        Dim Logging As Boolean

        Logging = True
        Try
            ' The adapter writes every pending insert, update and delete; any exception shows
            ' message 902 and makes the function return False.
            SqlDataAdapter1.Update(DataSet1)
        Catch ex As Exception
            MsgBox(MyMsg.Get_Meldungstext(902))
            Logging = False
        End Try

        Save_Data = Logging
    End Function


End Class
