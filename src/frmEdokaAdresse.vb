' Edits the seven address lines stored for one partner number. The caller sets Partnernr before
' the form loads, because both Load and Save look up the address row by that key through the
' shared conn provider. Load copies an existing row into the text boxes. Save writes the text
' boxes back, inserting or updating, and Cancel closes without writing.
Imports System.Data.SqlClient
Public Class frmEdokaAdresse
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim edokaAdresse As New ElneVex.edokadb.clsEdoka_adressen
        edokaAdresse.cpMainConnectionProvider = conn

        ' The connection is opened before the lookup and closed in the Finally block, so it is
        ' released even if SelectOne, Insert or Update throws.
        conn.OpenConnection()
        Dim returnTable As DataTable = Nothing
        Try

        'Eintrag für den Partner vorhanden
        edokaAdresse.iNrpar00 = Partnernr
        returnTable = edokaAdresse.SelectOne
        ' The lookup decides the write. If the partner has no row, Insert creates one. If a row
        ' exists, Update overwrites all seven lines with the current box text, empty boxes
        ' included.
        If returnTable.Rows.Count = 0 Then
            edokaAdresse.iNrpar00 = Partnernr
            edokaAdresse.sAdresszeile1 = txtAdresse1.Text
            edokaAdresse.sAdresszeile2 = txtAdresse2.Text
            edokaAdresse.sAdresszeile3 = txtAdresse3.Text
            edokaAdresse.sAdresszeile4 = txtAdresse4.Text
            edokaAdresse.sAdresszeile5 = txtAdresse5.Text
            edokaAdresse.sAdresszeile6 = txtAdresse6.Text
            edokaAdresse.sAdresszeile7 = txtAdresse7.Text
            edokaAdresse.Insert()
        Else
            edokaAdresse.iNrpar00 = Partnernr
            edokaAdresse.sAdresszeile1 = txtAdresse1.Text
            edokaAdresse.sAdresszeile2 = txtAdresse2.Text
            edokaAdresse.sAdresszeile3 = txtAdresse3.Text
            edokaAdresse.sAdresszeile4 = txtAdresse4.Text
            edokaAdresse.sAdresszeile5 = txtAdresse5.Text
            edokaAdresse.sAdresszeile6 = txtAdresse6.Text
            edokaAdresse.sAdresszeile7 = txtAdresse7.Text
            edokaAdresse.Update()
        End If
        Finally
            conn.CloseConnection(True)
        End Try
        ' Only reached when saving succeeded; on an exception the handler exits here and the form
        ' stays open.
        returnTable.Dispose()
        edokaAdresse.Dispose()
        Me.Close()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Key for every lookup and write; stays 0 unless the caller sets it.
    ''' </summary>
    Private m_partnernr As Long
    Public Property Partnernr() As Long
        Get
            Return m_partnernr
        End Get
        Set(ByVal Value As Long)
            m_partnernr = Value
        End Set
    End Property

    Private Sub frmEdokaAdresse_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim edokaAdresse As New ElneVex.edokadb.clsEdoka_adressen
        edokaAdresse.cpMainConnectionProvider = conn

        edokaAdresse.iNrpar00 = Partnernr
        Dim returnTable As DataTable = edokaAdresse.SelectOne

        ' Only the first returned row is read. With no row, the boxes keep their initial text and
        ' Save will insert.
        If returnTable.Rows.Count > 0 Then
            Me.txtAdresse1.Text = returnTable.Rows(0).Item("Adresszeile1")
            Me.txtAdresse2.Text = returnTable.Rows(0).Item("Adresszeile2")
            Me.txtAdresse3.Text = returnTable.Rows(0).Item("Adresszeile3")
            Me.txtAdresse4.Text = returnTable.Rows(0).Item("Adresszeile4")
            Me.txtAdresse5.Text = returnTable.Rows(0).Item("Adresszeile5")
            Me.txtAdresse6.Text = returnTable.Rows(0).Item("Adresszeile6")
            Me.txtAdresse7.Text = returnTable.Rows(0).Item("Adresszeile7")
        End If
        edokaAdresse.Dispose()
        returnTable.Dispose()

    End Sub

End Class
