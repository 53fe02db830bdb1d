' Reads plug-in settings from the SQL Server database named by sConnectionString. get_path returns
' the folder of the plug-in host, and get_pluginrechte loads the active plug-ins granted to the
' current MitarbeiterNr into PluginRechte. Check_Berechtigungen loads that table on demand and
' answers by matching a plug-in name against it, so callers only need to call
' Check_Berechtigungen.
Imports System.Data
Imports System.Data.sqlclient
Imports ElneVex.Globals
Imports EDOKALib.DataAccess
Imports System.Printing
Imports System.Drawing.Printing
Public Class clsPlugin
    ''' <summary>
    ''' Holds Beschreibung and Bezeichnung for each granted plug-in and stays Nothing until a load
    ''' succeeds.
    ''' </summary>
    Public PluginRechte As DataTable
    Private rechte_gelesen As Boolean = False
    Public Function get_path() As String
        Dim conn1 As SqlConnection = New SqlConnection
        Dim adp_params As New SqlDataAdapter("Select  beschreibung from pluginparameter where pluginparamnr=1", conn1)
        Dim cmdParams As New SqlCommandBuilder(adp_params)
        Dim ds_params As New DataSet
        Try
            conn1.ConnectionString = sConnectionString
            conn1.Open()
            adp_params.Fill(ds_params, "params")
            ' Takes the first column of the first row. An empty result throws here and so yields
            ' an empty string, to which callers still append the executable name.
            get_path = CStr(ds_params.Tables(0).Rows(0).Item(0))
        Catch ex As Exception
            get_path = ""
        Finally
            conn1.Close()
        End Try
    End Function
    Public Function Check_Berechtigungen(ByVal pluginname As String) As Boolean
        If Not rechte_gelesen Then
            get_pluginrechte()
        End If
        If PluginRechte Is Nothing Then
            Return False
        End If
        For Each dr As DataRow In PluginRechte.Rows
            ' Column 0 is Plugin.Beschreibung, so the argument must equal that text exactly, not
            ' Bezeichnung.
            If dr(0) = pluginname Then
                Return True
            End If
        Next
        'Default: keine Berechtigung haben:
        Return False
    End Function
    Public Function get_pluginrechte() As String
        'jetzt die berechtigten eintragen:
        Dim conn1 As SqlConnection = New SqlConnection
        Dim adp_rechte As New SqlDataAdapter("SELECT dbo.Plugin.Beschreibung, dbo.plugin.Bezeichnung FROM dbo.Plugin INNER JOIN dbo.PluginBerechtigung ON dbo.Plugin.PluginNr = dbo.PluginBerechtigung.PluginNr WHERE (dbo.Plugin.aktiv = 1) AND (dbo.PluginBerechtigung.aktiv = 1) AND (dbo.PluginBerechtigung.Mitarbeiternr = @Mitarbeiternr)", conn1)
        adp_rechte.SelectCommand.Parameters.AddWithValue("@Mitarbeiternr", MitarbeiterNr)
        Dim cmdrechte As New SqlCommandBuilder(adp_rechte)
        Dim ds_rechte As New DataSet
        Try
            conn1.ConnectionString = sConnectionString
            conn1.Open()
            adp_rechte.Fill(ds_rechte, "rechte")
            ' Copies the table out of the local DataSet. On failure PluginRechte keeps its
            ' previous value.
            PluginRechte = ds_rechte.Tables(0).Copy
            get_pluginrechte = "Rechte vorhanden"
        Catch ex As Exception
            get_pluginrechte = ""
        Finally
            conn1.Close()
        End Try
    End Function
End Class
