' Identifies the Windows user running the program and loads that user's mitarbeiter record,
' language and mandant into the inherited clsMitarbeiter state. Get_Mitarbeiter drives this:
' Get_Username strips the domain from the Windows identity, the result goes into xtgnummer and
' TGNummer, and SelectWithTGNummer queries by it. The first row then supplies MitarbeiterNr,
' Sprache and DoLog before the mandant is either loaded by number or picked in a dialog.
' Check_Allow_Login and SelectAllMandantMitarbeiter read MitarbeiterNr or MandantNr, so they
' depend on that state being set first.
Imports system
Imports System.data
Imports System.data.sqlclient
Imports System.Data.SqlTypes
Imports ElneVex.EdokaDB
Imports System.Security.Principal

Namespace edokaDB
Public Class clsMyMitarbeiter
    Inherits clsMitarbeiter
    Private m_xtgnummer As String
    ''' <summary>
    ''' Built once when the object is created, so Get_Username reports the identity that was current
    ''' at construction, not at the call.
    ''' </summary>
    Private ouser As New WindowsPrincipal(WindowsIdentity.GetCurrent)

    Public Property xtgnummer() As String
        Get
            Return m_xtgnummer
        End Get
        Set(ByVal Value As String)
            m_xtgnummer = Value
        End Set
    End Property

    ''' <summary>
    ''' Looks up rows by m_xtgnummer, which must be set before the call (Get_Mitarbeiter does this);
    ''' the result is stored in CurrentMitarbeiterdata only on success.
    ''' </summary>
    Public Function SelectWithTGNummer() As DataTable
        Dim mySqlCommand As New SqlCommand
        Dim myDataTable As New DataTable("mitarbeiter")
        Dim mySqlDataAdapter As New SqlDataAdapter(mySqlCommand)

        'Set SqlCommand
        mySqlCommand.CommandText = "dbo.[sp_mitarbeiter_SelectWithTGNummer]"
        mySqlCommand.CommandType = CommandType.StoredProcedure
        mySqlCommand.Connection = m_scoMainConnection
        Try
            'Add parameters
            mySqlCommand.Parameters.Add(New SqlParameter("@stgnummer", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_xtgnummer))
            mySqlCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    mySqlCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            mySqlDataAdapter.Fill(myDataTable)

            'Read output parameters
            m_iErrorCode = New SqlTypes.SqlInt32(CType(mySqlCommand.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))

            If m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) = False Then
                Throw New Exception("Stored Procedure 'pr_mitarbeiter_SelectAllWithTGNummer' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If

            CurrentMitarbeiterdata = myDataTable
            Return myDataTable
        Catch e As Exception
            MsgBox(e.Message)
            Throw New Exception("clsMitarbeiter::SelectWithTGNummer::Error occured." & e.Message, e)
        Finally
            'Close Connection 
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Close()
            End If

            'Release resources.
            mySqlCommand.Dispose()
            mySqlDataAdapter.Dispose()
        End Try
    End Function

    Public Function Check_Allow_Login() As Integer
        Dim mySqlCommand As New SqlCommand
        Dim myDataTable As New DataTable("mitarbeiter")
        Dim mySqlDataAdapter As New SqlDataAdapter(mySqlCommand)
        Dim iallowlogin As Integer
        'Set SqlCommand
        mySqlCommand.CommandText = "dbo.[sp_mitarbeiter_Get_Login]"
        mySqlCommand.CommandType = CommandType.StoredProcedure
        mySqlCommand.Connection = m_scoMainConnection
        Try
            'Add parameters
            mySqlCommand.Parameters.Add(New SqlParameter("@imitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MitarbeiterNr))
            mySqlCommand.Parameters.Add(New SqlParameter("@iallowed", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))

            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    mySqlCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If
            mySqlDataAdapter.Fill(myDataTable)
            'Read output parameter
            iallowlogin = mySqlCommand.Parameters("@iallowed").Value
        Catch e As Exception
            MsgBox(e.Message)
            iallowlogin = 0
        Finally
            'Close Connection 
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Close()
            End If

            'Release resources.
            mySqlCommand.Dispose()
            mySqlDataAdapter.Dispose()
        End Try
        Return iallowlogin
    End Function

    ''' <summary>
    ''' Returns False only when no row matches the current user name; query failures propagate as
    ''' exceptions from SelectWithTGNummer. When several rows match, only the first is used.
    ''' </summary>
    Public Function Get_Mitarbeiter() As Boolean
        Get_Mitarbeiter = True
        Dim mymandant As New clsMandant
        cpMainConnectionProvider = conn
        ' xTGNummer resolves to the xtgnummer property because Visual Basic names are
        ' case-insensitive, so this sets the value SelectWithTGNummer sends as @stgnummer.
        xTGNummer = Get_Username()
        TGNummer = xTGNummer
        Dim dt As DataTable = SelectWithTGNummer()
        If dt.Rows.Count = 0 Then
            Get_Mitarbeiter = False
        Else
            DoLog = dt.Rows(0).Item("journalisierung")
            MitarbeiterNr = dt.Rows(0).Item("mitarbeiternr")
            Sprache = dt.Rows(0).Item("Sprache")
            ' A fuermandant of 0 leads to the modal selection dialog instead of a lookup; any
            ' other value is loaded with SelectOne, and its number and sBezeichnung are copied
            ' into MandantNr and MandantText.
            If dt.Rows(0).Item("fuermandant") = 0 Then
                Select_Mandant()
            Else
                mymandant.cpMainConnectionProvider = conn
                mymandant.iMandantnr = CInt(dt.Rows(0).Item("fuermandant"))
                mymandant.SelectOne()
                MandantNr = mymandant.iMandantnr.Value
                MandantText = mymandant.sBezeichnung.Value
            End If
        End If
        mymandant.Dispose()
        dt.Dispose()
        Return (Get_Mitarbeiter)
    End Function
    ''' <summary>
    ''' Lists the mitarbeiter rows returned by dbo.[sp_mandantmitarbeiter_Select] for the current
    ''' MandantNr, so MandantNr must already hold the intended number.
    ''' </summary>
    Public Function SelectAllMandantMitarbeiter() As DataTable
        Dim mySqlCommand As New SqlCommand
        Dim myDataTable As New DataTable("mitarbeiter")
        Dim mySqlDataAdapter As New SqlDataAdapter(mySqlCommand)

        'Set SqlCommand
        mySqlCommand.CommandText = "dbo.[sp_mandantmitarbeiter_Select]"
        mySqlCommand.CommandType = CommandType.StoredProcedure
        mySqlCommand.Connection = m_scoMainConnection
        Try
            'Add parameters
            mySqlCommand.Parameters.Add(New SqlParameter("@mandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MandantNr))
            mySqlCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    mySqlCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If
            mySqlDataAdapter.Fill(myDataTable)

            'Read output parameters
            m_iErrorCode = New SqlTypes.SqlInt32(CType(mySqlCommand.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))

            If m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) = False Then
                Throw New Exception("Stored Procedure 'pr_mitarbeiter_SelectAll' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If
            Return myDataTable
        Catch e As Exception
            Throw New Exception("clsMitarbeiter::SelectAll::Error occured." & e.Message, e)
        Finally
            'Close Connection 
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Close()
            End If

            'Release resources.
            mySqlCommand.Dispose()
            mySqlDataAdapter.Dispose()
        End Try
    End Function

    Public Function Get_Username() As String
        Dim s As String
        s = ouser.Identity.Name '------ Gibt Domaene und Username aus
        ' Keeps the text after the first backslash: for "ABC\xyz1" IndexOf gives 3 and
        ' Substring(4) yields "xyz1"; a name without a backslash gives IndexOf -1, so Substring(0)
        ' returns it whole.
        Get_Username = s.Substring(s.IndexOf("\") + 1) '--- gibt nur den Username zurück
    End Function
    ''' <summary>
    ''' Loads one mitarbeiter by number through the inherited SelectOne and copies its number and
    ''' language; MaNr must fit Int32 or CInt throws, and an empty result makes Rows(0) throw.
    ''' </summary>
    Public Sub SelectMitarbeiterWithNr(ByVal MaNr As Long)
        Dim dt As DataTable
        iMitarbeiternr = new SqlTypes.SqlInt32(CInt(MaNr))
        cpMainConnectionProvider = conn
        dt = SelectOne()
        MitarbeiterNr = dt.Rows(0).Item("mitarbeiternr")
        Sprache = dt.Rows(0).Item("sprache")

    End Sub

    ''' <summary>
    ''' Shows the Selektion_Mandant form modally, so Get_Mitarbeiter waits until it closes; this
    ''' method itself sets no fields.
    ''' </summary>
    Private Sub Select_Mandant()
        Dim fmandant As New Selektion_Mandant
        fmandant.ShowDialog()
    End Sub

End Class
End Namespace
