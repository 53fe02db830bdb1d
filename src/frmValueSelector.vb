' Loads a list of values through a stored procedure, shows them in a grid and returns the first
' column of the row the user picks through SelWert. Callers set Partnernr and Datenherkunft before
' calling LoadData, because Generic_Select reads both as procedure parameters. After the form
' closes they read SelWert and Datenvorhanden. Rows whose sarec00 value is not 2 are drawn struck
' through, using one cached font that the Disposed handler releases.
Imports System.Data.SqlClient
Imports System.Data
Public Class frmValueSelector

    Inherits System.Windows.Forms.Form


#Region " Windows Form Designer generated code "


#End Region

    Dim m_datenherkunft As String
    Dim m_value As String
    Dim m_partnernr As String
    Dim m_datenvorhanden As Boolean
    ''' <summary>
    ''' m_strikeBase is the cell font that m_strikeFont was last built from, so the strikeout font
    ''' is rebuilt only when the base font changes.
    ''' </summary>
    Dim m_strikeBase As Font
    Dim m_strikeFont As Font

    Property Datenherkunft() As String
        Get
            Return m_datenherkunft
        End Get
        Set(ByVal Value As String)
            m_datenherkunft = Value
        End Set
    End Property

    Property SelWert() As String
        Get
            Return m_value
        End Get
        Set(ByVal Value As String)
            m_value = Value
        End Set
    End Property

    Property Partnernr() As String
        Get
            Return m_partnernr
        End Get
        Set(ByVal Value As String)
            m_partnernr = Value
        End Set
    End Property
    Property Datenvorhanden() As Boolean
        Get
            Return m_datenvorhanden
        End Get
        Set(ByVal Value As Boolean)
            m_datenvorhanden = Value
        End Set
    End Property

    ''' <summary>
    ''' Datenvorhanden starts True and turns False, after an information message, only when the grid
    ''' shows no rows.
    ''' </summary>
    Public Sub LoadData()
        m_datenvorhanden = True
        Dim myDatatable As DataTable
        myDatatable = Generic_Select(1)

        Me.C1TrueDBGrid1.DataSource = myDatatable
        If C1TrueDBGrid1.Splits(0).Rows.Count = 0 Then
            MyMsg.show_standardmessage(19, MsgBoxStyle.Information)
            m_datenvorhanden = False
        End If


        Dim i As Integer
        For i = 0 To C1TrueDBGrid1.Columns.Count - 1
            If C1TrueDBGrid1.Columns.Item(i).Caption = "SAREC00" Then
                C1TrueDBGrid1.Splits(0).DisplayColumns(i).Visible = False
            End If
        Next
        ' The form widens to the sum of the auto-sized column widths but never shrinks. For
        ' example, a 600 wide form with columns of 250 and 400 becomes 650, while columns summing
        ' to 500 leave it at 600.
        Dim widthOfDetailGridMax As Integer = 0
        Dim widthOfDetailGridMin As Integer = 0
        widthOfDetailGridMin = Me.Width
        For i = 0 To C1TrueDBGrid1.Splits(0).DisplayColumns.Count - 1
            C1TrueDBGrid1.Splits(0).DisplayColumns.Item(i).AutoSize()
            widthOfDetailGridMax = widthOfDetailGridMax + C1TrueDBGrid1.Splits(0).DisplayColumns.Item(i).Width
        Next

        If widthOfDetailGridMax > widthOfDetailGridMin Then
            Me.Width = widthOfDetailGridMax
        End If

    End Sub
    ''' <summary>
    ''' Any failure is rethrown with the command text and the original message, keeping the original
    ''' as the inner exception. The command and adapter are disposed in Finally whether or not the
    ''' fill succeeds.
    ''' </summary>
    Private Function Generic_Select(ByVal typ As Integer) As DataTable

        Dim myCmd As New SqlClient.SqlCommand
        Dim my_Datatable As DataTable
        Dim my_Dataadapter As SqlClient.SqlDataAdapter

        Select Case typ
            Case 1
                myCmd.CommandText = "dbo.SP_Dokumentbearbeitung_DokWertList"

        End Select

        myCmd.CommandType = CommandType.StoredProcedure

        my_Datatable = New DataTable
        my_Dataadapter = New SqlDataAdapter(myCmd)
        myCmd.Connection = conn.scoDBConnection
        Try
            Select Case typ
                Case 1
                    ' Parameter values are taken from Partnernr and Datenherkunft at this moment,
                    ' so both must be set before LoadData runs.
                    myCmd.Parameters.Add(New SqlClient.SqlParameter("@nrpar00", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Partnernr))
                    myCmd.Parameters.Add(New SqlClient.SqlParameter("@regel", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Datenherkunft))

            End Select

            If typ = 1 Then
            End If

            my_Dataadapter.Fill(my_Datatable)
            Return my_Datatable
        Catch ex As Exception
            Throw New Exception("Dokumenterstellung::Generic_Select::" + myCmd.CommandText + "::Error occured." + ex.Message, ex)
        Finally
            myCmd.Dispose()
            my_Dataadapter.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Reading the value is wrapped so that an error still closes the form, leaving SelWert at its
    ''' previous value. Unlike the double-click handler, this does not set DialogResult.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            SelWert = C1TrueDBGrid1.Columns(0).Value
        Catch
        End Try

        Me.Close()
    End Sub

    Private Sub C1TrueDBGrid1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1TrueDBGrid1.DoubleClick

        SelWert = C1TrueDBGrid1.Columns(0).Value
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' This has no Try, so an error reading the value stops the form from closing.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        SelWert = C1TrueDBGrid1.Columns(0).Value
        Me.Close()
    End Sub

    Private Sub frmValueSelector_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub C1TrueDBGrid1_FetchRowStyle(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FetchRowStyleEventArgs) Handles C1TrueDBGrid1.FetchRowStyle
        Try
            ' The strikeout font is rebuilt only when the row's cell font differs from the last
            ' base, and the previous font is disposed first. This avoids creating a new Font for
            ' every row fetched. Errors are swallowed, so the row is then drawn in its normal
            ' style.
            If C1TrueDBGrid1.Columns("sarec00").CellValue(e.Row) <> 2 Then
                Dim f As Font
                f = e.CellStyle.Font
                If m_strikeFont Is Nothing OrElse Not f.Equals(m_strikeBase) Then
                    If Not m_strikeFont Is Nothing Then m_strikeFont.Dispose()
                    m_strikeFont = New Font(f, FontStyle.Strikeout)
                    m_strikeBase = f
                End If
                e.CellStyle.Font = m_strikeFont
            End If
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Releases the cached strikeout font, which the grid does not own.
    ''' </summary>
    Private Sub frmValueSelector_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        If Not m_strikeFont Is Nothing Then
            m_strikeFont.Dispose()
            m_strikeFont = Nothing
        End If
    End Sub
End Class
