' Collects a deletion reason in a dialog. On load, a combo box is filled from the stored procedure
' dbo.sp_get_grund, filtered by Grundttyp. Choosing an entry copies its text into the reason box
' and locks the box. An entry starting with "(" instead clears and unlocks the box for typed text.
' Button1 returns DialogResult.OK only for reasons of at least 20 characters. Set Grundttyp before
' showing the form, because the query reads it during Load.
Partial Public Class frmLoeschgrund
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem Aufruf von InitializeComponent() hinzu.

    End Sub

    Private WithEvents mcbloeschgrund As New MultiComboBox()
    ''' <summary>
    ''' Stays True while the combo box is filled, so selection changes raised during filling leave
    ''' the text box alone.
    ''' </summary>
    Private On_Load As Boolean = True

    Private m_grunddtyp As Integer = 2
    Public Property Grundttyp() As Integer
        Get
            Return m_grunddtyp
        End Get
        Set(ByVal Value As Integer)
            m_grunddtyp = Value
        End Set
    End Property

    Private Sub frmLoeschgrund_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mcbloeschgrund = New MultiComboBox(ComboBox1)
        mcbloeschgrund.CheckNullValue = False
        mcbloeschgrund.DisplayColumnName = "Grund"
        mcbloeschgrund.ValueColumnName = "grundnr"
        mcbloeschgrund.Fill_Data(Generic_Select, False)
        On_Load = False
        txtLoeschgrund.Focus()
        txtLoeschgrund.Text = ""

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '
        If Len(txtLoeschgrund.Text) < 20 Then
            ' A reason of 19 characters is rejected here and the dialog stays open; 20 or more
            ' accepts.
            MyMsg.show_standardmessage(65, MsgBoxStyle.Critical)
            Exit Sub
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Function Generic_Select() As DataTable
        Dim sqlCmd As New SqlClient.SqlCommand
        Dim RecordsAffected As Integer
        Dim dtData As New DataTable
        Dim sdaData As New SqlClient.SqlDataAdapter(sqlCmd)
        '
        sqlCmd.CommandText = "dbo.sp_get_grund"
        sqlCmd.CommandType = CommandType.StoredProcedure
        sqlCmd.Connection = conn.scoDBConnection
        Try
            sqlCmd.Parameters.Add(New SqlClient.SqlParameter("@grundtyp", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CObj(Grundttyp)))
            sdaData.Fill(dtData)
            Return dtData
        Catch ex As Exception
            ' Keeps the original exception as InnerException and adds the procedure name to the
            ' message.
            Throw New Exception("Dokument_Information_Wert::" & sqlCmd.CommandText & "::Error occured." & ex.Message, ex)
        Finally
            sqlCmd.Dispose()
            sdaData.Dispose()
        End Try
    End Function

    Private Sub mcbloeschgrund_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcbloeschgrund.SelectedIndexChanged
        If On_Load = True Then Exit Sub
        ' A leading "(" marks the entry that asks for free text instead of a fixed reason.
        If Strings.Left(mcbloeschgrund.Text, 1) = "(" Then
            txtLoeschgrund.Focus()
            txtLoeschgrund.SelectAll()
            txtLoeschgrund.Text = ""
            txtLoeschgrund.Enabled = True
        Else
            txtLoeschgrund.Text = mcbloeschgrund.Text
            txtLoeschgrund.Enabled = False
        End If

    End Sub

End Class
