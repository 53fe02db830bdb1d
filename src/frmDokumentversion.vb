' A dialog that loads and saves a version label for one office template, whose number comes from
' the constructor. On load it fills the year list and then calls Get_Set_Version with function 1,
' which runs the stored procedure and splits the returned "text MM/YYYY" string into the version,
' month and year controls. The first button rebuilds that string and saves it with function 2.
Imports C1.Win.C1TrueDBGrid
Imports EDOKALib.BusinessFacade.Generated
Imports EDOKALib.Common
Imports System.Data.SqlClient

Public Class frmDokumentversion

    Dim yy As String
    Dim mm As String
    Dim version As String
    Dim ovnr As Integer
    Dim m_Versionsstring As String = ""
    Dim month As String
    Dim year As String

    Sub New(ByVal officevorlagenr As Integer)
        InitializeComponent()
        ovnr = officevorlagenr
    End Sub

    Private Sub frmDokumentversion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call FillJahr()
        Call Fillversion()
        Call Get_Set_Version(1, CStr(ovnr))
    End Sub


    Public Sub FillJahr()
        cbboxJahr.Items.Clear()
        ' Adding a String to an Integer in VB converts the string to a number, so this lists
        ' eleven years, from two before the current year to eight after it.
        Dim j As Integer = Now.Year - 2

        For i As Integer = 0 To 10
            cbboxJahr.Items.Add(j + i.ToString)
        Next i
    End Sub
    ''' <summary>
    ''' This only refills the year list; FillJahr clears the list first, so calling it twice from
    ''' Load adds no duplicates.
    ''' </summary>
    Public Sub Fillversion()
        FillJahr()

    End Sub

    Public Function Get_Set_Version(ByVal fnkt As Integer, ByVal versionstring As String)
        '------Beschreibung----------------------------------------------------
        'in diese Funktion werden alle dokumentenversions_Funktionen exportiert
        'Funktionsnummerübergabe
        '1...get version string
        '2...set version string

        Dim cmdSP As New SqlCommand
        cmdSP.CommandText = _
            "dbo.sp_get_set_officevorlage_version"
        cmdSP.CommandType = CommandType.StoredProcedure
        cmdSP.Connection = conn.scoDBConnection

        Try
            cmdSP.Parameters.Add(New SqlParameter("@fnkt", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, fnkt))
            cmdSP.Parameters.Add(New SqlParameter("@manr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MitarbeiterNr))
            cmdSP.Parameters.Add(New SqlParameter("@ovnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, ovnr))
            cmdSP.Parameters.Add(New SqlParameter("@versionstring", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, versionstring))
            ' The procedure returns the stored label in @vstring, which is read only for function
            ' 1.
            cmdSP.Parameters.Add(New SqlParameter("@vstring", SqlDbType.VarChar, 255, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, ""))

            conn.OpenConnection()
            cmdSP.ExecuteNonQuery()
            If fnkt = 1 Then
                m_Versionsstring = cmdSP.Parameters("@vstring").Value.ToString
                If m_Versionsstring <> "" Then
                    Dim pos As Integer
                    ' The parse expects a space, a two-digit month, a slash and four year digits:
                    ' for "ab 05/xxxx" the slash is at 5, the month starts at 3, and the version
                    ' text is the first 2 characters.
                    pos = m_Versionsstring.IndexOf("/")
                    year = m_Versionsstring.Substring(pos + 1, 4)
                    month = m_Versionsstring.Substring(pos - 2, 2)
                    cbboxJahr.Text = year
                    cbboxMonat.Text = month
                    txtVersion.Text = m_Versionsstring.Substring(0, pos - 3)
                End If

            End If

            conn.CloseConnection(True)
        Catch ex As Exception
            ' The connection is closed on failure too, and the error is thrown again with the
            ' procedure name added.
            conn.CloseConnection(True)
            Throw New Exception("Dokument_Version::" & cmdSP.CommandText & "::Error occured." _
                                    & ex.Message, ex)
        Finally
            cmdSP.Dispose()
        End Try

    End Function


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The label is built in the same layout that function 1 parses.
        Call Get_Set_Version(2, txtVersion.Text & " " & cbboxMonat.Text & "/" & cbboxJahr.Text)
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

End Class
