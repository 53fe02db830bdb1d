' A partner picker dialog. On load it fills the PartnerList grid from the stored procedure
' sp_partner_search_dp, using nrpar00 and PartnerDoktyp as inputs, then sets column captions and
' widths and shows icons in the Typ column. Confirming by button, Enter, double click or MenuItem1
' writes the selected row's nrpar00 and bkpar00 back into the public properties and closes with
' OK, while BUtton3 closes with Cancel. PartnerDoktyp is set only by Check_Partner_Doktyp, so that
' call must come before the form loads, or the query receives 0.
Imports System.Data
Imports System.Data.SqlClient
Imports ElneVex.EDOKA

Public Class frmBPPerson
    Inherits System.Windows.Forms.Form
    Private m_nrpar00 As Integer
    Private m_partnernext As String
    ''' <summary>
    ''' Table bound to the grid. Loaded once in the Load handler.
    ''' </summary>
    Private data As New DataTable
    ''' <summary>
    ''' Filled only by Check_Partner_Doktyp and read only in the Load handler. It stays 0 if that
    ''' function is never called.
    ''' </summary>
    Private PartnerDoktyp As Integer

    Public Property nrpar00() As Integer
        Get
            Return m_nrpar00
        End Get
        Set(ByVal Value As Integer)
            m_nrpar00 = Value
        End Set
    End Property
    Public Property Partnertext() As String
        Get
            Return m_partnernext
        End Get
        Set(ByVal Value As String)
            m_partnernext = Value
        End Set
    End Property
    Private Sub frmBPPerson_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The data must be bound before SpaltenTitel_Aktualisieren runs, because that routine
        ' walks the grid columns created by this binding.
        data = Get_Data(nrpar00, PartnerDoktyp)
        PartnerList.DataSource = data
        PartnerList.DataMember = data.TableName
        SpaltenTitel_Aktualisieren()
        lblaktuell.Text = nrpar00.ToString + " - " + Partnertext
        ' Image 0 is mapped to value 0 and image 1 to value 1. With Translate on, a Typ cell
        ' holding 1 shows the second bitmap instead of the number. This needs at least two images
        ' in ImageList1 and a Typ column in the result.
        Dim myImageObject1 As New Bitmap(ImageList1.Images(0))
        Dim myImageObject2 As New Bitmap(ImageList1.Images(1))
        Dim NewValueItem1 As C1.Win.C1TrueDBGrid.ValueItem
        Dim NewValueItem2 As C1.Win.C1TrueDBGrid.ValueItem
        NewValueItem1 = New C1.Win.C1TrueDBGrid.ValueItem
        NewValueItem2 = New C1.Win.C1TrueDBGrid.ValueItem

        NewValueItem1.DisplayValue = myImageObject1
        NewValueItem1.Value = 0
        NewValueItem2.DisplayValue = myImageObject2
        NewValueItem2.Value = 1
        PartnerList.Columns("Typ").ValueItems.Values.Add(NewValueItem1)
        PartnerList.Columns("Typ").ValueItems.Values.Add(NewValueItem2)
        PartnerList.Columns("Typ").ValueItems.Translate = True

    End Sub
    ''' <summary>
    ''' Stores the check result in PartnerDoktyp and, for codes 1 to 4, shows the matching message
    ''' text and returns that code. Any other code returns 0 and leaves txtMeldung unchanged.
    ''' </summary>
    Public Function Check_Partner_Doktyp(ByVal Partnernr As Integer, ByVal Doktyp As Integer) As Integer
        Dim Refreturn As Integer
        PartnerDoktyp = DivFnkt.Check_Dokumentpaket_Erstellung(Partnernr, Doktyp)
        Select Case PartnerDoktyp

            Case 1
                txtMeldung.Text = MyMsg.Get_Meldungstext(91002)
                Refreturn = 1
            Case 2
                txtMeldung.Text = MyMsg.Get_Meldungstext(91003)
                Refreturn = 2
            Case 3  'extremer Notfall
                txtMeldung.Text = MyMsg.Get_Meldungstext(91000)
                Refreturn = 3
            Case 4
                txtMeldung.Text = MyMsg.Get_Meldungstext(91001)
                Refreturn = 4
        End Select
        Return Refreturn
    End Function
    Private Sub BUtton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BUtton3.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reads the current grid row. Any exception is swallowed and the form stays open. nrpar00 may
    ''' already be overwritten if reading bkpar00 then fails.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            nrpar00 = PartnerList.Columns("nrpar00").Value
            Me.Partnertext = PartnerList.Columns("bkpar00").Value
            Me.DialogResult = DialogResult.OK
            Me.Close()

        Catch
        End Try
    End Sub

    Private Sub PartnerList_FetchRowStyle(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FetchRowStyleEventArgs) Handles PartnerList.FetchRowStyle

        ' Rows whose first column starts with "9" are shaded. For example, "912345" is coloured
        ' and "812345" is not.
        If Strings.Left(PartnerList.Columns(0).CellValue(e.Row), 1) = "9" Then

            e.CellStyle.BackColor = Color.CadetBlue
        End If
    End Sub

    Private Sub PartnerList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PartnerList.KeyDown
        If e.KeyCode = Keys.Enter Then

            ' Confirm on Enter only when the grid has rows, so an empty result does not try to
            ' read a selection.
            If PartnerList.Splits(0).Rows.Count > 0 Then
                Try
                    Button2_Click(sender, e)
                Catch
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' The result is a DataTable typed as Object. Errors are rethrown with the procedure name and
    ''' the inner exception attached. The command and adapter are disposed here, but the shared
    ''' connection from conn is not.
    ''' </summary>
    Public Function Get_Data(ByVal nr As Integer, ByVal Partnerdoktyp As Integer) As Object
        Dim MyOperation As New SqlCommand
        MyOperation.CommandText = "sp_partner_search_dp"
        MyOperation.CommandType = CommandType.StoredProcedure
        Dim DoTable As New DataTable
        Dim MyAdapter As New SqlDataAdapter(MyOperation)
        MyOperation.Parameters.Add(New SqlParameter("@nr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, nr))
        MyOperation.Parameters.Add(New SqlParameter("@PartnerDokTyp", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Partnerdoktyp))

        MyOperation.Connection = conn.scoDBConnection
        Try
            MyAdapter.Fill(DoTable)
            Return DoTable
        Catch oExcept As Exception
            Throw New Exception("BPPerson::Generic_Select::" + MyOperation.CommandText + "::Error occured." + oExcept.Message, oExcept)
        Finally
            MyOperation.Dispose()

            MyAdapter.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' For each grid column, the column's data field is looked up as a field of table "Partner" to
    ''' get its caption, width, lock and checkbox flags.
    ''' </summary>
    Public Sub SpaltenTitel_Aktualisieren()
        Dim myspalte As New MySpaltenTitel
        Dim MyColumn As New Tabellenspalte

        Dim i As Integer
        Dim mytabindex As New DataTable
        Dim colcaption As String
        mytabindex = data
        MyColumn.Tabelle = "Partner"
        For i = 0 To PartnerList.Columns.Count - 1
            colcaption = PartnerList.Columns(i).DataField
            MyColumn.Feld = colcaption
            MyColumn.getspalte()
            PartnerList.Columns(i).Caption = MyColumn.spaltenname
            ' A column with no configured caption is hidden by giving it zero width, not by
            ' removing it.
            If PartnerList.Columns(i).Caption = "" Then
                PartnerList.Splits(0).DisplayColumns(i).Width = 0
            Else
                PartnerList.Splits(0).DisplayColumns(i).Width = MyColumn.ColWith
            End If

            If MyColumn.locked = True Then
                PartnerList.Splits(0).DisplayColumns(i).Locked = True
            End If
            If MyColumn.AlsHacken = True Then
                PartnerList.Columns(i).ValueItems.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.CheckBox
            End If
            ' The column "aktiv" is always shown as a checkbox with default True, regardless of
            ' the looked-up flags.
            If PartnerList.Columns(i).DataField = "aktiv" Then
                PartnerList.Columns(i).ValueItems.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.CheckBox
                PartnerList.Columns(i).ValueItems.DefaultItem = -1
                PartnerList.Columns(i).DefaultValue = True
                PartnerList.Columns(i).FilterText = True
            End If
            If PartnerList.Columns(i).DataField = "erstellt_am" Then

                ' Now() is evaluated when this routine runs, not when a row is added.
                PartnerList.Columns(i).DefaultValue = Now()
            End If

        Next
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Button2_Click(sender, e)

    End Sub
    ''' <summary>
    ''' Chooses the detail dialog by partner type, using the first column as the partner number.
    ''' Prospects open frmInteressent in display mode; all other types open frmPartnerDetails.
    ''' Failures are silently ignored.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Try
            If DivFnkt.PartnerTyp(PartnerList.Columns(0).Value) = EDOKA.clsDivFnkt.ENUM_Partnertyp.EDOKA_Interessent Then
                Dim interessent As New frmInteressent
                interessent.Partnernr = PartnerList.Columns(0).Value
                interessent.Display = True

                interessent.ShowDialog()
                interessent.Dispose()
            Else
                Dim Partnerdetail As New frmPartnerDetails
                Partnerdetail.Partnernr = PartnerList.Columns(0).Value
                Partnerdetail.ShowDialog()
                Partnerdetail.Dispose()
            End If
        Catch
        Finally

        End Try

    End Sub

    Private Sub PartnerList_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PartnerList.MouseDown
        ' Moves the current row to the one under the pointer, so a following double click or
        ' context-menu action works on the clicked row.
        Me.PartnerList.Bookmark = Me.PartnerList.RowContaining(e.Y)
    End Sub

    Private Sub PartnerList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PartnerList.DoubleClick
        Button2_Click(sender, e)
    End Sub

End Class
