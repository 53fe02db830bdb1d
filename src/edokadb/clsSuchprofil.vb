' Maps one search profile record (employee number, profile number, profile name) between its three
' fields and a set of SQL Server stored procedures. Every database method builds a
' stored-procedure command, sends the current field values as parameters, and either opens the
' connection it created itself or joins the transaction pending on the shared connection provider.
' After running, it reads the output error code and turns any nonzero code or other failure into a
' wrapped exception. The select methods also copy the first returned row back into the fields, and
' Insert stores the generated profile number. So a caller sets the properties first and then calls
' a method.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports EDOKALib.Common


Namespace edokadb

    ''' <summary>
    ''' Inherits the connection, connection provider, local-connection flag and error code field it
    ''' uses from clsDBInteractionBase. No method keeps state between calls other than these fields,
    ''' and no method here clears or resets them.
    ''' </summary>
    Public Class clsSuchprofil
        Inherits clsDBInteractionBase


        ''' <summary>
        ''' Key values shared by all procedure calls. Until a setter or a select fills them, they
        ''' keep their default Null value and are passed to the procedures as such.
        ''' </summary>
        Private m_iMitarbeiternr As SqlInt32
        Private m_iSuchprofilnr As SqlInt32
        Private m_sProfilname As SqlString


        Public Sub New()

        End Sub

        ''' <summary>
        ''' Inserts a profile from m_iMitarbeiternr and m_sProfilname, then stores the number the
        ''' procedure generates in m_iSuchprofilnr. It returns True on success and throws otherwise,
        ''' so it never returns False.
        ''' </summary>
        Public Overrides Function Insert() As Boolean          '(Insert fuer Tabelle 'Suchprofil')

            Dim cmd As New SqlCommand
            cmd.CommandText = "dbo.[pr_Suchprofil_Insert]"
            cmd.CommandType = CommandType.StoredProcedure

            cmd.Connection = m_scoMainConnection


            Try

                ' The input values are taken from the fields at the moment of the call. The name
                ' parameter is declared as VarChar of size 50.
                cmd.Parameters.Add(New SqlParameter("@imitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iMitarbeiternr))
                cmd.Parameters.Add(New SqlParameter("@sprofilname", SqlDbType.VarChar, 50, ParameterDirection.Input, False, 0, 0, "", DataRowVersion.Proposed, m_sProfilname))
                ' The current m_iSuchprofilnr is only a placeholder here, because the direction is
                ' Output and the procedure supplies the value that is read back after execution.
                cmd.Parameters.Add(New SqlParameter("@isuchprofilnr", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iSuchprofilnr))
                cmd.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))


                ' Only a connection this object created is opened here, and the Finally block
                ' closes it again. A connection supplied by the provider is expected to be open
                ' already and is left open for other commands.
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Open()
                Else
                    ' A command running on a connection that has a pending local transaction must
                    ' carry that transaction, or SqlClient refuses to execute it. Enlisting here
                    ' also makes this insert commit or roll back together with the caller's other
                    ' work.
                    If m_cpMainConnectionProvider.bIsTransactionPending Then
                        cmd.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                cmd.ExecuteNonQuery()

                ' Output parameter values can only be read once ExecuteNonQuery has returned, so
                ' the new profile number and the error code are collected after it.
                m_iSuchprofilnr = New SqlInt32(CType(cmd.Parameters("@isuchprofilnr").Value, SqlInt32))
                m_iErrorCode = New SqlInt32(CType(cmd.Parameters("@iErrorCode").Value, SqlInt32))

                ' Any nonzero code counts as failure. Because this Throw sits inside the Try, the
                ' Catch below wraps it again. Callers therefore see "clsSuchprofil::Insert::Error
                ' occured." with the procedure's code in the InnerException message.
                If m_iErrorCode.Equals(New SqlInt32(0)) = False Then
                    Throw New System.Exception("Stored Procedure 'pr_Suchprofil_Insert' reported the ErrorCode: " & m_iErrorCode.ToString)
                Else
                    Return True
                End If

            Catch ex As System.Exception
                ' Every failure in this method, whether a connection, parameter or execution error
                ' or a nonzero code, leaves as a plain System.Exception that keeps the original as
                ' InnerException.
                Throw New System.Exception("clsSuchprofil::Insert::Error occured.", ex)
            Finally
                ' Finally runs on success and on failure, so a locally opened connection never
                ' stays open. The command is disposed in both cases as well.
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Close()
                End If
                cmd.Dispose()
            End Try

        End Function

        ''' <summary>
        ''' Removes the profile identified by the pair m_iMitarbeiternr and m_sProfilname. It
        ''' follows the same connection, transaction and error-code handling as Insert and likewise
        ''' returns True or throws.
        ''' </summary>
        Public Overrides Function Delete() As Boolean          '(Delete (physikalischer) fuer Tabelle 'Suchprofil')
            Dim cmd As New SqlCommand
            cmd.CommandText = "dbo.[pr_Suchprofil_Delete]"
            cmd.CommandType = CommandType.StoredProcedure

            cmd.Connection = m_scoMainConnection


            Try

                cmd.Parameters.Add(New SqlParameter("@imitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iMitarbeiternr))
                cmd.Parameters.Add(New SqlParameter("@sprofilname", SqlDbType.VarChar, 50, ParameterDirection.Input, False, 0, 0, "", DataRowVersion.Proposed, m_sProfilname))
                cmd.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Open()
                Else
                    If m_cpMainConnectionProvider.bIsTransactionPending Then
                        cmd.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                cmd.ExecuteNonQuery()

                m_iErrorCode = New SqlInt32(CType(cmd.Parameters("@iErrorCode").Value, SqlInt32))

                If m_iErrorCode.Equals(New SqlInt32(0)) = False Then
                    Throw New System.Exception("Stored Procedure 'pr_Suchprofil_Delete' reported the ErrorCode: " & m_iErrorCode.ToString)
                Else
                    Return True
                End If

            Catch ex As System.Exception
                Throw New System.Exception("clsSuchprofil::Delete::Error occured.", ex)
            Finally
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Close()
                End If
                cmd.Dispose()
            End Try

        End Function

        ''' <summary>
        ''' Sends only m_iMitarbeiternr, so the profile name plays no part in which rows the
        ''' procedure handles. It uses the same open, enlist, check and wrap sequence as the other
        ''' methods.
        ''' </summary>
        Public Function DeleteWmitarbeiternrLogic() As Boolean          '(Logisches Delete fuer Tabelle 'Suchprofil')
            Dim cmd As New SqlCommand
            cmd.CommandText = "dbo.[pr_Suchprofil_DeleteWmitarbeiternrLogic]"
            cmd.CommandType = CommandType.StoredProcedure

            cmd.Connection = m_scoMainConnection


            Try

                cmd.Parameters.Add(New SqlParameter("@imitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iMitarbeiternr))
                cmd.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Open()
                Else
                    If m_cpMainConnectionProvider.bIsTransactionPending Then
                        cmd.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                cmd.ExecuteNonQuery()

                m_iErrorCode = New SqlInt32(CType(cmd.Parameters("@iErrorCode").Value, SqlInt32))

                If m_iErrorCode.Equals(New SqlInt32(0)) = False Then
                    Throw New System.Exception("Stored Procedure 'pr_Suchprofil_DeleteWmitarbeiternrLogic' reported the ErrorCode: " & m_iErrorCode.ToString)
                Else
                    Return True
                End If

            Catch ex As System.Exception
                Throw New System.Exception("clsSuchprofil::DeleteWmitarbeiternrLogic::Error occured.", ex)
            Finally
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Close()
                End If
                cmd.Dispose()
            End Try

        End Function

        ''' <summary>
        ''' Sends only m_sProfilname as key, so the employee number and profile number fields are
        ''' ignored. As elsewhere, success returns True and a nonzero code is thrown and then
        ''' wrapped.
        ''' </summary>
        Public Function DeleteWprofilnameLogic() As Boolean          '(Logisches Delete fuer Tabelle 'Suchprofil')
            Dim cmd As New SqlCommand
            cmd.CommandText = "dbo.[pr_Suchprofil_DeleteWprofilnameLogic]"
            cmd.CommandType = CommandType.StoredProcedure

            cmd.Connection = m_scoMainConnection


            Try

                cmd.Parameters.Add(New SqlParameter("@sprofilname", SqlDbType.VarChar, 50, ParameterDirection.Input, False, 0, 0, "", DataRowVersion.Proposed, m_sProfilname))
                cmd.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 50, ParameterDirection.Output, True, 0, 0, "", DataRowVersion.Proposed, m_iErrorCode))

                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Open()
                Else
                    If m_cpMainConnectionProvider.bIsTransactionPending Then
                        cmd.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                cmd.ExecuteNonQuery()

                m_iErrorCode = New SqlInt32(CType(cmd.Parameters("@iErrorCode").Value, SqlInt32))

                If m_iErrorCode.Equals(New SqlInt32(0)) = False Then
                    Throw New System.Exception("Stored Procedure 'pr_Suchprofil_DeleteWprofilnameLogic' reported the ErrorCode: " & m_iErrorCode.ToString)
                Else
                    Return True
                End If

            Catch ex As System.Exception
                Throw New System.Exception("clsSuchprofil::DeleteWprofilnameLogic::Error occured.", ex)
            Finally
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Close()
                End If
                cmd.Dispose()
            End Try

        End Function

        ''' <summary>
        ''' Looks up profiles by m_iMitarbeiternr and m_sProfilname and returns the result as a
        ''' DataTable named "Suchprofil". If any row comes back, it also loads the first row into
        ''' the three fields.
        ''' </summary>
        Public Overrides Function SelectOne() As DataTable          '(SelectOne fuer Tabelle 'Suchprofil')
            Dim cmd As New SqlCommand
            cmd.CommandText = "dbo.[pr_Suchprofil_SelectOne]"
            cmd.CommandType = CommandType.StoredProcedure

            Dim dt As New DataTable("Suchprofil")
            Dim da As New SqlDataAdapter(cmd)

            cmd.Connection = m_scoMainConnection


            Try

                cmd.Parameters.Add(New SqlParameter("@imitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iMitarbeiternr))
                cmd.Parameters.Add(New SqlParameter("@sprofilname", SqlDbType.VarChar, 50, ParameterDirection.Input, False, 0, 0, "", DataRowVersion.Proposed, m_sProfilname))
                cmd.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Open()
                Else
                    If m_cpMainConnectionProvider.bIsTransactionPending Then
                        cmd.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                ' Fill reads the whole result set before returning, which is what makes the output
                ' error code readable on the next line. It uses the connection already opened
                ' above rather than opening one itself.
                da.Fill(dt)

                m_iErrorCode = New SqlInt32(CType(cmd.Parameters("@iErrorCode").Value, SqlInt32))

                If m_iErrorCode.Equals(New SqlInt32(0)) = False Then
                    Throw New System.Exception("Stored Procedure 'pr_Suchprofil_SelectOne' reported the ErrorCode: " & m_iErrorCode.ToString)
                Else
                    ' With an empty result, the fields keep their previous values and an empty
                    ' table is returned without error. With, for example, three rows, only Rows(0)
                    ' is copied, while the caller still receives all three in the table.
                    If (dt.Rows.Count > 0) Then

                        ' The column names suchprofilnr, mitarbeiternr and profilname must match
                        ' what the procedure returns, or the lookup throws and is wrapped like any
                        ' other error.
                        m_iSuchprofilnr = New SqlInt32(CType(dt.Rows(0)("suchprofilnr"), Integer))

                        m_iMitarbeiternr = New SqlInt32(CType(dt.Rows(0)("mitarbeiternr"), Integer))

                        m_sProfilname = New SqlString(CType(dt.Rows(0)("profilname"), String))

                    End If
                    Return dt
                End If

            Catch ex As System.Exception
                Throw New System.Exception("clsSuchprofil::SelectOne::Error occured.", ex)
            Finally
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Close()
                End If
                cmd.Dispose()
                da.Dispose()
            End Try

        End Function

        ''' <summary>
        ''' Looks a profile up by m_iSuchprofilnr alone, for example right after Insert has filled
        ''' that field. It then copies the first returned row into all three fields exactly as
        ''' SelectOne does.
        ''' </summary>
        Public Function SelectOneWsuchprofilnrLogic() As DataTable          '(SelectOne fuer Tabelle 'Suchprofil')
            Dim cmd As New SqlCommand
            cmd.CommandText = "dbo.[pr_Suchprofil_SelectOneWsuchprofilnrLogic]"
            cmd.CommandType = CommandType.StoredProcedure

            Dim dt As New DataTable("Suchprofil")
            Dim da As New SqlDataAdapter(cmd)

            cmd.Connection = m_scoMainConnection


            Try

                cmd.Parameters.Add(New SqlParameter("@isuchprofilnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iSuchprofilnr))
                cmd.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Open()
                Else
                    If m_cpMainConnectionProvider.bIsTransactionPending Then
                        cmd.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                ' As in SelectOne, the output error code becomes readable only after Fill has
                ' consumed the result.
                da.Fill(dt)

                m_iErrorCode = New SqlInt32(CType(cmd.Parameters("@iErrorCode").Value, SqlInt32))

                If m_iErrorCode.Equals(New SqlInt32(0)) = False Then
                    Throw New System.Exception("Stored Procedure 'pr_Suchprofil_SelectOneWsuchprofilnrLogic' reported the ErrorCode: " & m_iErrorCode.ToString)
                Else
                    If (dt.Rows.Count > 0) Then

                        m_iSuchprofilnr = New SqlInt32(CType(dt.Rows(0)("suchprofilnr"), Integer))

                        m_iMitarbeiternr = New SqlInt32(CType(dt.Rows(0)("mitarbeiternr"), Integer))

                        m_sProfilname = New SqlString(CType(dt.Rows(0)("profilname"), String))

                    End If
                    Return dt
                End If

            Catch ex As System.Exception
                Throw New System.Exception("clsSuchprofil::SelectOneWsuchprofilnrLogic::Error occured.", ex)
            Finally
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Close()
                End If
                cmd.Dispose()
                da.Dispose()
            End Try

        End Function

        ''' <summary>
        ''' Sends no key values and returns the full procedure result. Unlike the two single-row
        ''' selects, it leaves all three fields untouched whatever rows come back.
        ''' </summary>
        Public Overrides Function SelectAll() As DataTable   '(SelectAll fuer Tabelle 'Suchprofil')
            Dim cmd As New SqlCommand
            cmd.CommandText = "dbo.[pr_Suchprofil_SelectAll]"
            cmd.CommandType = CommandType.StoredProcedure

            Dim dt As New DataTable("Suchprofil")
            Dim da As New SqlDataAdapter(cmd)

            cmd.Connection = m_scoMainConnection


            Try

                cmd.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Open()
                Else
                    If m_cpMainConnectionProvider.bIsTransactionPending Then
                        cmd.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                da.Fill(dt)

                m_iErrorCode = New SqlInt32(CType(cmd.Parameters("@iErrorCode").Value, SqlInt32))

                If m_iErrorCode.Equals(New SqlInt32(0)) = False Then
                    Throw New System.Exception("Stored Procedure 'pr_Suchprofil_SelectAll' reported the ErrorCode: " & m_iErrorCode.ToString)
                Else
                    Return dt
                End If

            Catch ex As System.Exception
                Throw New System.Exception("clsSuchprofil::SelectAll::Error occured.", ex)
            Finally
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Close()
                End If
                cmd.Dispose()
                da.Dispose()
            End Try

        End Function

        ''' <summary>
        ''' The getter returns the field as it is, which may still be Null if nothing has set it.
        ''' The setter refuses Null values.
        ''' </summary>
        Public Property iSuchprofilnr() As SqlInt32
            Get
                Return m_iSuchprofilnr
            End Get
            Set(ByVal Value As SqlInt32)
                ' Rejecting Null here means a value can be cleared only through a select or
                ' Insert, never through the property.
                If Value.IsNull Then
                    Throw New ArgumentOutOfRangeException("iSuchprofilnr", "iSuchprofilnr can't be NULL")
                Else
                    m_iSuchprofilnr = Value
                End If
            End Set
        End Property

        ''' <summary>
        ''' Same rule as iSuchprofilnr: any non-null employee number is accepted, and a Null value
        ''' raises ArgumentOutOfRangeException with the property name.
        ''' </summary>
        Public Property iMitarbeiternr() As SqlInt32
            Get
                Return m_iMitarbeiternr
            End Get
            Set(ByVal Value As SqlInt32)
                If Value.IsNull Then
                    Throw New ArgumentOutOfRangeException("iMitarbeiternr", "iMitarbeiternr can't be NULL")
                Else
                    m_iMitarbeiternr = Value
                End If
            End Set
        End Property

        ''' <summary>
        ''' A non-null name is stored without any length check. The 50-character limit exists only
        ''' in the VarChar parameter declarations used when the procedures are called.
        ''' </summary>
        Public Property sProfilname() As SqlString
            Get
                Return m_sProfilname
            End Get
            Set(ByVal Value As SqlString)
                If Value.IsNull Then
                    Throw New ArgumentOutOfRangeException("sProfilname", "sProfilname can't be NULL")
                Else
                    m_sProfilname = Value
                End If
            End Set
        End Property

    End Class

End Namespace
