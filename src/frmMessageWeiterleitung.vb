' Provides a dialog for forwarding a message to one employee. On load it fills the employee combo
' box from a stored procedure and shows the document details that the caller passed in through the
' write-only properties. Those properties must be set before the form loads, because they are read
' only in the Load handler and on send. On send it asks a second stored procedure to check the
' chosen employee. If the check passes, it stores the text and closes. The caller then reads
' Empfaenger and Meldungstext, where an Empfaenger of 0 means cancelled or rejected.
Imports EDOKA.Win.Logic
Imports DevComponents.DotNetBar

Public Class frmMessageWeiterleitung
    Dim m_meldungstext As String
    Dim m_empfaenger As Integer
    Dim m_Bezeichnung As String
    Dim m_INFO As String
    Dim m_PartnerNR As String

    Public Property Meldungstext() As String
        Get
            Return Me.m_meldungstext
        End Get
        Set(ByVal Value As String)
            Me.m_meldungstext = Value
        End Set
    End Property

    Public Property Empfaenger() As Integer
        Get
            Return Me.m_empfaenger
        End Get
        Set(ByVal Value As Integer)
            Me.m_empfaenger = Value
        End Set
    End Property
    Public WriteOnly Property propBezeichnung() As String
        Set(ByVal Value As String)
            Me.m_Bezeichnung = Value
        End Set
    End Property
    Public WriteOnly Property propINFO() As String
        Set(ByVal Value As String)
            Me.m_INFO = Value
        End Set
    End Property
    Public WriteOnly Property propPartnerNR() As String
        Set(ByVal Value As String)
            Me.m_PartnerNR = Value
        End Set
    End Property

    'Mitarbeiter-Datacomboboxen
    Private WithEvents mcbmitarbeiter As New MultiComboBox

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Replaces the instance created by the field initializer with one bound to cbMitarbeiter.
        mcbmitarbeiter = New MultiComboBox(Me.cbMitarbeiter)
        mcbmitarbeiter.CheckNullValue = True
        mcbmitarbeiter.NullValueMessage = Globals.MyTxt.gettext(18)
        mcbmitarbeiter.DisplayColumnName = "mitarbeiter"
        mcbmitarbeiter.ValueColumnName = "mitarbeiternr"
        ' Sets the start value before the fill, so no employee is preselected.
        mcbmitarbeiter.SelectedValue = 0
        ' Generic_Select(1) must return the mitarbeiter and mitarbeiternr columns named above.
        mcbmitarbeiter.Fill_Data(Me.Generic_Select(1), False)
        mcbmitarbeiter.Focus()
        mcbmitarbeiter.SelectAll()
        mcbmitarbeiter.Focus()

        ' The detail labels appear only when all three values are non-empty; if any one is empty,
        ' every label is cleared.
        If m_Bezeichnung = "" Or m_PartnerNR = "" Or m_INFO = "" Then
            Me.txtBez.Text = ""
            Me.txtBezText.Text = ""
            Me.txtDokID.Text = ""
            Me.txtdokIDText.Text = ""
            Me.txtPartnerID.Text = ""
            Me.txtPartnerIDText.Text = ""

        Else
            Me.txtBez.Text = "Bezeichnung"
            Me.txtBezText.Text = Me.m_Bezeichnung
            Me.txtDokID.Text = "Erstellungsdatum"
            Me.txtdokIDText.Text = Me.m_INFO
            Me.txtPartnerID.Text = "Partner-Nr."
            Me.txtPartnerIDText.Text = Me.m_PartnerNR
        End If


    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Cancel leaves Empfaenger at 0, which tells the caller that nothing was sent.
        Me.m_empfaenger = 0
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Me.m_empfaenger = CInt(mcbmitarbeiter.SelectedValue)
        Me.m_meldungstext = TextBox1.Text

        ' A result of 0 from the procedure shows standard message 259, resets the recipient to 0
        ' and keeps the dialog open.
        If (ChechMeldungEmpfang(m_empfaenger)) = 0 Then
            Globals.MyMsg.show_standardmessage(259, MsgBoxStyle.Information)
            Me.m_empfaenger = 0
        Else
            ' Details are appended when at least one value is non-empty, which is looser than the
            ' all-three rule used for display on load.
            If (m_Bezeichnung <> "" Or m_PartnerNR <> "" Or m_INFO <> "") Then

                Dim modtext As String
                ' For example, the text "Hi" becomes "Hi", a blank line, and then the lines
                ' "Bezeichnung: …", "Partner-Nr.: …" and "Erstellungsdatum: …".
                modtext = Meldungstext + vbNewLine + vbNewLine + "Bezeichnung: " + m_Bezeichnung
                modtext = modtext + vbNewLine + "Partner-Nr.: " + m_PartnerNR
                modtext = modtext + vbNewLine + "Erstellungsdatum: " + m_INFO

                Meldungstext = modtext
                TextBox1.Text = modtext

            End If

            Me.Close()
        End If

    End Sub
    Private Function ChechMeldungEmpfang(ByVal MitarbeiterID As Integer) As Integer

        Dim objCmd As New SqlClient.SqlCommand
        objCmd.CommandText = "dbo.sp_check_MeldungVersand"
        objCmd.CommandType = CommandType.StoredProcedure
        objCmd.Connection = Globals.conn.scoDBConnection
        Globals.conn.OpenConnection()
        Dim re As Integer = 1
        Try
            objCmd.Parameters.Add(New SqlClient.SqlParameter("@iMANR", SqlDbType.Int, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MitarbeiterID))
            objCmd.Parameters.Add(New SqlClient.SqlParameter("@iResult", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, re))

            objCmd.ExecuteNonQuery()
            ' Converts the output value to Integer and wraps it in SqlInt32 before it is returned.
            re = New SqlTypes.SqlInt32(CInt(objCmd.Parameters("@iResult").Value)).Value
            Return re
        Catch ex As Exception
            Throw New Exception("Dokument_Information_Wert::" & objCmd.CommandText & "::Error occured." & ex.Message, ex)
        Finally
            objCmd.Dispose()
            Globals.conn.CloseConnection(True)
        End Try

    End Function
    ''' <summary>
    ''' Only typ 1 sets a command text; any other typ runs the command with none.
    ''' SqlDataAdapter.Fill opens and closes the shared connection itself when it is closed.
    ''' </summary>
    Private Function Generic_Select(ByVal typ As Integer) As DataTable

        Dim objCmd As New SqlClient.SqlCommand

        Select Case typ

            Case 1
                objCmd.CommandText = "dbo.SP_message_getmitarbeiter"
        End Select
        objCmd.CommandType = CommandType.StoredProcedure

        Dim dt As New DataTable

        Dim da As New SqlClient.SqlDataAdapter(objCmd)

        objCmd.Connection = Globals.conn.scoDBConnection
        Try
            Select Case typ
                Case 1
            End Select
            da.Fill(dt)
            Return dt
        Catch ex As Exception
            Throw New Exception("Dokumenterstellung::Generic_Select::" & objCmd.CommandText & "::Error occured." & ex.Message, ex)
        Finally
            objCmd.Dispose()
            da.Dispose()
        End Try

    End Function


End Class
