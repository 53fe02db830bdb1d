' Edits a rich-text description for a document type and stores it as bytes in the
' dokumenttypbeschreibung table. Loading, on open or after a type is picked from the toolbar,
' fetches the row for the current key, writes its bytes to a temporary RTF file and loads that
' file into the editor. Saving runs the other way: the editor is written to the same temporary
' file, which is read back and inserted or updated. The key property is the shared state that
' selects the row.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports System.IO
Public Class frmDokumenttypbeschreibung

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

	''' <summary>
	''' Zero means no document type is chosen, and saving is refused in that case.
	''' </summary>
	Private m_key As Integer = 0
    Public Property key() As Integer
        Get
            key = m_key
        End Get
        Set(ByVal Value As Integer)
            m_key = Value
        End Set
    End Property
	Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
		Me.FontDialog1.ShowColor = True
		Me.FontDialog1.ShowApply = True
		Me.FontDialog1.ShowEffects = True
		' Cancelling the dialog leaves the selection's formatting unchanged.
		If Me.FontDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
		Me.RichTextBoxHS1.SelectionFont = Me.FontDialog1.Font
		Me.RichTextBoxHS1.SelectionColor = Me.FontDialog1.Color
	End Sub

	Private Sub MenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
		Me.RichTextBoxHS1.SelectionBackColor = Color.Yellow
	End Sub

	Private Sub MenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
		Me.RichTextBoxHS1.BackColorSetWhole(Color.White)
	End Sub

	Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
		' Buttons are handled by position: 0 closes the form, 1 picks a type and loads it, 2
		' saves.
		Select Case Me.ToolBar1.Buttons.IndexOf(e.Button)
			Case 0
				Me.Close()
			Case 1
				Dim domaintyp As New frmDomainDokumenttyp
				domaintyp.ToSelect = True
				' The key is reset to 0 so that closing the picker without a choice can be told
				' apart from a real selection.
				domaintyp.TransferKey = 0
				domaintyp.Eintragnr = 0
				domaintyp.Refresh()
				domaintyp.Owner = Me
				domaintyp.ShowDialog()
				If domaintyp.TransferKey = 0 Then
					domaintyp.Dispose()
					Exit Sub
				End If
				' Clearing first means the editor stays empty if the chosen type has no stored
				' description yet.
				Me.RichTextBoxHS1.Clear()
				Me.key = domaintyp.TransferKey
				domaintyp.Dispose()
				Me.Get_From_DB()
			Case 2
				If Me.key = 0 Then
					MsgBox("Sie haben keinen Dokumenttyp ausgewählt.")
					Exit Sub
				End If
				Me.Save_To_DB()
		End Select
	End Sub
	Public Function Get_From_DB()
		Dim objADO As New SqlConnection
		Dim objDADO As New SqlDataAdapter("Select * From dokumenttypbeschreibung where dokumenttypbeschreibungnr=" & Str(Me.key), objADO)
		' The command builder lets the adapter generate the insert and update commands that
		' Save_To_DB relies on.
		Dim objCommand As New SqlCommandBuilder(objDADO)
		Dim objDsADO As New DataSet
		' The same temporary file name is used by Save_To_DB and is overwritten on each call.
		Dim tmpfile As String = Globals.Applikationsdaten.Rows(Globals.AppldataRow)("pfad_temporaer_dokumente") + "tmp.rtf"
        Dim stream As FileStream
		Dim byteData As Byte()
        Dim bytelen As Long
		Try
			objADO.ConnectionString = Globals.sConnectionString
			objADO.Open()
			objDADO.Fill(objDsADO, "docbeschreibung")
			' With no matching row, Rows(0) throws IndexOutOfRangeException, which is caught below
			' and returns False without a message.
			With objDsADO.Tables(0).Rows(0)
				' Column 1 holds the RTF bytes; Save_To_DB fills the columns as 0 key, 1 content,
				' 2 time, 3 employee number.
				byteData = .Item(1)
				bytelen = UBound(byteData)
                stream = New FileStream(tmpfile, FileMode.Create, FileAccess.Write)
                stream.Write(byteData, 0, bytelen)
				stream.Close()
				stream = Nothing
                Me.RichTextBoxHS1.LoadFile(tmpfile)
                ' The save button is enabled only after a successful load.
                Me.ToolBar1.Buttons.Item(2).Enabled = True
			End With
		Catch ex As IndexOutOfRangeException
			Return False
		Catch ex As Exception
			MsgBox(ex.Message)
			Return False
		Finally
			objCommand = Nothing
			objDsADO = Nothing
			objDADO = Nothing
			objADO.Close()
			objADO = Nothing
		End Try
		Return True
	End Function

	Public Function Save_To_DB()
        Dim objADO As New SqlConnection
        Dim objDADO As New SqlDataAdapter("Select * From dokumenttypbeschreibung where dokumenttypbeschreibungnr=" & Str(Me.key), objADO)
		Dim objCommand As New SqlCommandBuilder(objDADO)
		Dim objDsADO As New DataSet
		Dim tmpfile As String = Globals.Applikationsdaten.Rows(Globals.AppldataRow)("pfad_temporaer_dokumente") + "tmp.rtf"
		Dim stream As FileStream
        Me.RichTextBoxHS1.SaveFile(tmpfile)
		stream = New FileStream(tmpfile, FileMode.OpenOrCreate, FileAccess.Read)
		Dim byteData(stream.Length) As Byte
		Try
			stream.Read(byteData, 0, stream.Length)
			stream.Close()
			objADO.ConnectionString = Globals.sConnectionString
			objADO.Open()
            objDADO.Fill(objDsADO, "docs")
			Dim objRow As DataRow
			' With no stored row a new one is built with key, content, current time and employee
			' number; otherwise only the content column is replaced.
			If objDsADO.Tables(0).Rows.Count = 0 Then
				objRow = objDsADO.Tables(0).NewRow
				objRow(0) = Me.key
				objRow(1) = byteData
				objRow(2) = Now
				objRow(3) = Globals.MitarbeiterNr
				objDsADO.Tables(0).Rows.Add(objRow)
                objDADO.Update(objDsADO, "docs")
			Else
				objRow = objDsADO.Tables(0).Rows(0)
				objRow(1) = byteData
                objDADO.Update(objDsADO, "docs")
			End If
		Catch ex As Exception
			MsgBox(ex.Message)
			Globals.MyMsg.show_standardmessage(86, MsgBoxStyle.Critical)
			Return False
		Finally
			stream = Nothing
			objCommand = Nothing
			objDsADO = Nothing
			objDADO = Nothing
			objADO.Close()
			objADO = Nothing
		End Try
		Return True
	End Function

	''' <summary>
	''' Loads on open using the key set before the form is shown.
	''' </summary>
	Private Sub frmDokumenttypbeschreibung_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Me.Get_From_DB()
	End Sub
End Class
