''' <summary>
''' Saves and restores a form's screen position per employee number through the stored procedure
''' dbo.sp_windowpositions, using the shared conn object for its connection. Get_Position sends
''' function code 1 and applies the first returned row's top, left, width and height to the form.
''' Set_Position sends function code 2 to store the form's current bounds. Mitarbeiternr must be set
''' before either call, since both pass it to the procedure. The other properties are only stored
''' and are not read by these methods.
''' </summary>
Public Class WindowPositions

	Private m_mitarbeiternr As Integer
	Private m_window As String
	Private m_top As Long
	Private m_left As Long
	Private m_width As Long
	Private m_height As Long

	Public Property Mitarbeiternr() As Integer
		Get
			Return m_mitarbeiternr
		End Get
		Set(ByVal Value As Integer)
			m_mitarbeiternr = Value
		End Set
	End Property

	Public Property Window() As Object
		Get
			Return m_window
		End Get
		Set(ByVal Value As Object)
			m_window = Value
		End Set
	End Property

	Public Property Top() As Long
		Get
			Return m_top
		End Get
		Set(ByVal Value As Long)
			m_top = Value
		End Set
	End Property

	Public Property Left() As Long
		Get
			Return m_left
		End Get
		Set(ByVal Value As Long)
			m_left = Value
		End Set
	End Property

	Public Property Width() As Long
		Get
			Return m_width
		End Get
		Set(ByVal Value As Long)
			m_width = Value
		End Set
	End Property

	Public Property Height() As Long
		Get
			Return m_height
		End Get
		Set(ByVal Value As Long)
			m_height = Value
		End Set
	End Property

	''' <summary>
	''' Looks up the stored bounds for this employee and form. If the query fails or returns no
	''' rows, any error is shown in a message box and the form keeps its current position.
	''' </summary>
	Public Sub Get_Position(ByVal Frm As System.Windows.Forms.Form)

		Dim cmd As New SqlClient.SqlCommand
		Dim dt As New DataTable("coldindex")
		Dim adp As New SqlClient.SqlDataAdapter(cmd)


		cmd.CommandText = "dbo.[sp_windowpositions]"
		cmd.CommandType = CommandType.StoredProcedure


		Try
			conn.OpenConnection()
			cmd.Connection = conn.scoDBConnection
			' Function code 1 selects the read case. The form's current bounds are sent as well,
			' because both methods send the same parameter set and differ only in this code.
			cmd.Parameters.Add(New SqlClient.SqlParameter("@fnkt", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, 1))
			cmd.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, MitarbeiterNr))
			' The form is identified by its caption, so forms with the same Text share one stored
			' position. A form whose caption changes won't find the position saved under its old
			' caption.
			cmd.Parameters.Add(New SqlClient.SqlParameter("@Formular", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Frm.Text))
			cmd.Parameters.Add(New SqlClient.SqlParameter("@top", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Frm.Top))
			cmd.Parameters.Add(New SqlClient.SqlParameter("@left", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Frm.Left))
			cmd.Parameters.Add(New SqlClient.SqlParameter("@width", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Frm.Width))
			cmd.Parameters.Add(New SqlClient.SqlParameter("@height", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Frm.Height))
			adp.Fill(dt)
		Catch ex As Exception
			MsgBox(ex.Message)
		Finally
			cmd.Dispose()
			adp.Dispose()
			' The connection can close before the rows are read because Fill has already copied
			' them into the DataTable.
			conn.CloseConnection(True)
		End Try

		If dt.Rows.Count > 0 Then
			' The Object column values are converted implicitly when assigned. This happens
			' outside the Try, so a conversion error is not caught by its handler.
			Frm.Top = dt.Rows(0).Item("top")
			Frm.Left = dt.Rows(0).Item("left")
			Frm.Width = dt.Rows(0).Item("width")
			Frm.Height = dt.Rows(0).Item("height")
		End If
		dt.Dispose()

	End Sub


	''' <summary>
	''' Stores the form's current top, left, width and height for this employee and caption under
	''' function code 2. Errors are shown in a message box and are not rethrown.
	''' </summary>
	Public Sub Set_Position(ByVal frm As System.Windows.Forms.Form)



		Dim cmd As New SqlClient.SqlCommand
		Dim dt As New DataTable("coldindex")
		Dim adp As New SqlClient.SqlDataAdapter(cmd)

		cmd.CommandText = "dbo.[sp_windowpositions]"
		cmd.CommandType = CommandType.StoredProcedure

		Try
			conn.OpenConnection()
			cmd.Connection = conn.scoDBConnection
			cmd.Parameters.Add(New SqlClient.SqlParameter("@fnkt", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, 2))
			cmd.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, MitarbeiterNr))
			cmd.Parameters.Add(New SqlClient.SqlParameter("@Formular", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, frm.Text))
			cmd.Parameters.Add(New SqlClient.SqlParameter("@top", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, frm.Top))
			cmd.Parameters.Add(New SqlClient.SqlParameter("@left", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, frm.Left))
			cmd.Parameters.Add(New SqlClient.SqlParameter("@width", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, frm.Width))
			cmd.Parameters.Add(New SqlClient.SqlParameter("@height", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, frm.Height))
			cmd.ExecuteNonQuery()
		Catch ex As Exception
			MsgBox(ex.Message)
		Finally
			cmd.Dispose()
			adp.Dispose()
			conn.CloseConnection(True)
		End Try

		If dt.Rows.Count > 0 Then
			frm.Top = dt.Rows(0).Item("top")
			frm.Left = dt.Rows(0).Item("left")
			frm.Width = dt.Rows(0).Item("width")
			frm.Height = dt.Rows(0).Item("height")
		End If
		dt.Dispose()

	End Sub
End Class
