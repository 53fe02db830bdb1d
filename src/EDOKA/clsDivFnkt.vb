' Collects helper routines of a document management client that share one SQL connection,
' Globals.conn.scoDBConnection. Most methods build a stored-procedure command, bind typed
' parameters, run it through a data adapter or ExecuteNonQuery, and turn an output parameter or a
' row count into a Boolean, number or string. A second group handles display and printing: ShowDoc
' picks a viewer, and the COLD routines pass this instance's date, order, voucher type and
' document type values to a viewer form, journaling each access through Journal_Dokumentzugriff.
' The tree search helpers report their result through the found and FoundNode properties, not
' through their return value. Methods that open the connection themselves expect it closed on
' entry, while adapter-based ones leave its state as they found it.
Option Strict Off
Option Explicit On

Imports System
Imports ElneVex.edokadb
Imports System.Data.SqlTypes
Imports System.IO
Imports System.Xml
Imports System.Diagnostics

Namespace EDOKA
Partial Public Class clsDivFnkt
    Dim x As EDOKAMain
    ''' <summary>
    ''' These fields back the properties below. Show_Spooler_ZV_Doc fills them, and ShowColdDocHost
    ''' and printcolddocHost copy them onto the viewer form, so they hold state shared between those
    ''' calls on the same instance.
    ''' </summary>
    Private m_uvmzvdokumenttyp As String
    Private m_nova_Partnernr As String
    Private m_belegart As String
    Private m_auftragnr As String
    Private m_erstellungsdatum As String

#Region "Enumeration"

    ''' <summary>
    ''' These are the partner categories returned by PartnerTyp. Struktur is returned only when the
    ''' partner number string cannot be compared as a number.
    ''' </summary>
    Public Enum ENUM_Partnertyp
        BP = 1
        EDOKA_Interessent = 2
        Person = 3
        Struktur = 4
    End Enum

    Public Enum Enum_BP_Person_Typ
        BP_und_Person = 0
        Nur_BP = 1
        Nur_Person = 2
    End Enum


#End Region

#Region "Properties"

    Public Property Nova_Partnernr() As String
        Get
            Nova_Partnernr = m_nova_Partnernr
        End Get

        Set(ByVal value As String)
            m_nova_Partnernr = value
        End Set
    End Property


    ''' <summary>
    ''' ShowColdDocHost and printcolddocHost copy this to the viewer. Show_Spooler_ZV_Doc sets it
    ''' from the Doktype column just before a host display.
    ''' </summary>
    Public Property UVMZVDokumenttyp() As String
        Get
            UVMZVDokumenttyp = m_uvmzvdokumenttyp
        End Get

        Set(ByVal Value As String)
            m_uvmzvdokumenttyp = Value
        End Set
    End Property

    ''' <summary>
    ''' Show_Spooler_ZV_Doc sets this to "ZV" before a host display. It is copied unchanged onto the
    ''' viewer form.
    ''' </summary>
    Public Property Belegart() As String
        Get
            Belegart = m_belegart
        End Get

        Set(ByVal Value As String)
            m_belegart = Value
        End Set
    End Property

    Public Property Auftragnr() As String
        Get
            Auftragnr = m_auftragnr
        End Get

        Set(ByVal Value As String)
            m_auftragnr = Value
        End Set
    End Property

    Public Property Erstellungsdatum() As String
        Get
            Erstellungsdatum = m_erstellungsdatum
        End Get
        Set(ByVal Value As String)
            Dim t, m, j As String
            ' Empty input clears the stored date. Show_Spooler_UVM_Doc sets "" here before
            ' ShowDoc, so no date from an earlier display is copied onto the viewer by
            ' ShowColdDoc.
            If Value = "" Then
                m_erstellungsdatum = ""
            Else
                ' When the third character is a dot, the value is treated as already formatted in
                ' the dd.mm.yy style and stored unchanged.
                If Mid(Value, 3, 1) = "." Then
                    m_erstellungsdatum = Value
                Else
                    ' Otherwise the input is read as a compact YYYYMMDD-shaped digit string: the
                    ' day comes from the last two characters, the month from positions 5 and 6,
                    ' and the year from positions 3 and 4. Example: "12345678" gives t "78", m
                    ' "56" and j "34", stored as "78.56.34".
                    t = Microsoft.VisualBasic.Right(Value, 2)
                    m = Mid(Value, 5, 2)
                    j = Mid(Value, 3, 2)
                    ' The padding only matters for short input. For "12345", Right gives "45" and
                    ' Mid(5,2) gives "5", which becomes "05". With j "34" the result is
                    ' "45.05.34".
                    If Len(t) < 2 Then t = "0" & t
                    If Len(m) < 2 Then m = "0" & m
                    m_erstellungsdatum = t & "." & m & "." & j
                End If
            End If
        End Set
    End Property

#End Region

#Region "Unkategorisiert"

    ''' <summary>
    ''' The tree traversals set this to True when they find a match, and each Searchnode method
    ''' resets it to False first. It is the only reliable success signal of a search.
    ''' </summary>
    Private m_found As Boolean  ' Local copy
    Public Property found() As Boolean
        Get
            found = m_found
        End Get
        Set(ByVal Value As Boolean)
            m_found = Value
        End Set
    End Property

    ''' <summary>
    ''' This holds the node matched by the last successful traversal. No search clears it at the
    ''' start, so after a miss it still points to an earlier match; read found first.
    ''' </summary>
    Private m_tn As TreeNode
    Public Property FoundNode() As TreeNode
        Get
            FoundNode = m_tn
        End Get
        Set(ByVal Value As TreeNode)
            m_tn = Value
        End Set
    End Property

    ''' <summary>
    ''' Runs the procedure for the given employee through the adapter. Fill opens and closes the
    ''' shared connection itself when it is closed, and any rows returned are discarded. Errors are
    ''' rethrown wrapped with the procedure name.
    ''' </summary>
    Public Function delDokInUse(ByVal Mitarbeiternr As Integer)
        Dim mycommand As New SqlClient.SqlCommand
        Dim mydatatable As New DataTable
        Dim mydataadapter As New SqlClient.SqlDataAdapter(mycommand)

        mycommand.CommandText = "dbo.sp_deldokinuse"
        mycommand.CommandType = CommandType.StoredProcedure
        mycommand.Connection = ElneVex.Globals.conn.scoDBConnection
        Try
            ' The long SqlParameter constructor sets name, type, size, direction, nullability,
            ' precision 10, scale 0, an empty source column, the Proposed row version and finally
            ' the value. Most commands in this class bind their parameters in this same form.
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CInt(Mitarbeiternr)))
            mydataadapter.Fill(mydatatable)

        Catch oExc As Exception

            Throw New Exception("DivFnkt:DelDokInUse::" & mycommand.CommandText & "::Error occured." & oExc.Message, oExc)
        Finally
            mycommand.Dispose()
            mydataadapter.Dispose()
        End Try

    End Function

    Function GetHostValutaDAtum(ByVal sDokId As String, ByVal sPartnerNr As String) As String

        Dim sRet As String

        Dim mycommand As New SqlClient.SqlCommand
        Dim mydatatable As New DataTable
        Dim mydataadapter As New SqlClient.SqlDataAdapter(mycommand)

        mycommand.CommandText = "dbo.sp_Get_HostDok_Valutadatum"
        mycommand.CommandType = CommandType.StoredProcedure
        mycommand.Connection = ElneVex.Globals.conn.scoDBConnection
        Try
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, sDokId))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@partnernr", SqlDbType.VarChar, 50, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, sPartnerNr))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@valutadatum", SqlDbType.VarChar, 50, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))

            mydataadapter.Fill(mydatatable)
            ' A NULL output cannot be assigned to a String, so the assignment throws here and the
            ' caller receives it wrapped by the Catch below.
            sRet = mycommand.Parameters("@valutadatum").Value
            Return sRet
        Catch oExc As Exception

            Throw New Exception("DivFnkt:GetHostValutaDAtum::" & mycommand.CommandText & "::Error occured." & oExc.Message, oExc)
        Finally
            mycommand.Dispose()
            mydataadapter.Dispose()

        End Try

    End Function


    ''' <summary>
    ''' Searches each root's subtree depth-first for a node whose Tag text equals SearchObject's
    ''' text. The return value stays False, so callers must read found and FoundNode. A non-zero
    ''' imageindex is applied to the match as its selected image.
    ''' </summary>
    Public Function Searchnode(ByVal tv As TreeView, ByVal SearchObject As Object, ByVal imageindex As Integer) As Boolean

        Searchnode = False
        found = False
        ' Root nodes are passed to TranverseNodes only as parents. Their own Tag is never
        ' compared, only the tags of their descendants.
        For Each tn As TreeNode In tv.Nodes
            If TranverseNodes(tv, tn, SearchObject, imageindex) Then Exit For
        Next

    End Function
    ''' <summary>
    ''' This is a pre-order recursion. It returns True as soon as any descendant matches, which also
    ''' ends every enclosing loop, so FoundNode holds the first match in display order.
    ''' </summary>
    Private Function TranverseNodes(ByVal tv As TreeView, ByVal selectedNode As TreeNode, ByVal SearchObject As Object, ByVal imageindex As Integer) As Boolean
        Dim tn As TreeNode
        Dim imax As Integer
        TranverseNodes = False
        ' Any exception in this subtree, for example from SearchObject being Nothing when ToString
        ' is called, is swallowed and reported as no match.
        Try
            For Each tn In selectedNode.Nodes
                tn.Text = tn.Text

                ' A node with a Nothing Tag is not compared, but its children are still searched.
                If tn.Tag IsNot Nothing AndAlso tn.Tag.ToString = SearchObject.ToString Then
                    ' The match is expanded and selected in the TreeView, and FoundNode is read
                    ' back from SelectedNode, so both refer to the same node.
                    tn.Expand()
                    tv.SelectedNode = tn
                    FoundNode = tv.SelectedNode
                    ' With a non-zero image index the match also gets that selected image and is
                    ' toggled. Because Expand ran just before, the toggle collapses a node that
                    ' has children.
                    If imageindex <> 0 Then
                        tv.SelectedNode.SelectedImageIndex = imageindex
                        tv.SelectedNode.Toggle()
                    End If
                    found = True

                    TranverseNodes = True
                    Exit Function
                End If

                ' A match deep inside ends the scan, so FoundNode keeps the first match.
                If TranverseNodes(tv, tn, SearchObject, imageindex) Then Return True
            Next
        Catch eAllg As Exception
        End Try
    End Function

    ''' <summary>
    ''' Uses the same entry pattern as Searchnode but matches on the Tag value itself, with the node
    ''' text as a fallback. It neither selects the node in the view nor uses imageindex.
    ''' </summary>
    Public Function Searchnode1(ByVal tv As TreeView, ByVal SearchObject As Object, ByVal imageindex As Integer) As Boolean

        Searchnode1 = False
        found = False
        For Each tn As TreeNode In tv.Nodes
            If TranverseNodes1(tv, tn, SearchObject, imageindex) Then Exit For
        Next

    End Function
    Private Function TranverseNodes1(ByVal tv As TreeView, ByVal selectedNode As TreeNode, ByVal SearchObject As Object, ByVal imageindex As Integer) As Boolean
        Dim tn As TreeNode
        TranverseNodes1 = False


        For Each tn In selectedNode.Nodes
            Try
                ' Tag and SearchObject are compared late-bound, since Option Strict is Off. If
                ' that comparison or a deeper call throws, the Catch below tests this node's Text
                ' instead and searches its children from there.
                If tn.Tag = SearchObject Then
                    tn.Expand()
                    FoundNode = tn
                    found = True
                    TranverseNodes1 = True
                    Exit Function
                Else
                    If TranverseNodes1(tv, tn, SearchObject, imageindex) Then Return True
                End If
            Catch
                ' Str needs a numeric value and puts a leading space before non-negative numbers,
                ' which Trim removes, so for 42 the compared text is "42". If Str itself throws,
                ' the exception leaves this call and lands in the parent call's Catch.
                If tn.Text = Trim(Str(SearchObject)) Then
                    tn.Expand()
                    FoundNode = tn
                    found = True
                    TranverseNodes1 = True
                    Exit Function
                Else
                    If TranverseNodes1(tv, tn, SearchObject, imageindex) Then Return True
                End If

            End Try
        Next
    End Function

    ''' <summary>
    ''' Finds the first descendant of any root whose ImageIndex is 1. The traversal ignores
    ''' SearchObject and imageindex, and the result is reported only through found and FoundNode.
    ''' </summary>
    Public Function Searchnode2(ByVal tv As TreeView, ByVal SearchObject As Object, ByVal imageindex As Integer) As Boolean

        Searchnode2 = False
        found = False
        For Each tn As TreeNode In tv.Nodes
            If TranverseNodes2(tv, tn, SearchObject, imageindex) Then Exit For
        Next

    End Function
    Private Function TranverseNodes2(ByVal tv As TreeView, ByVal selectedNode As TreeNode, ByVal SearchObject As Object, ByVal imageindex As Integer) As Boolean
        Dim tn As TreeNode
        TranverseNodes2 = False


        For Each tn In selectedNode.Nodes
            ' The check is pre-order: a node with image 1 wins before its children are looked at,
            ' and root nodes are never tested.
            If tn.ImageIndex = 1 Then
                tn.Expand()
                FoundNode = tn
                found = True
                TranverseNodes2 = True
                Exit Function
            Else
                If TranverseNodes2(tv, tn, SearchObject, imageindex) Then Return True
            End If
        Next
    End Function

    ''' <summary>
    ''' Reports through found and FoundNode the first node directly under a root that has children
    ''' of its own.
    ''' </summary>
    Public Function Searchnode3(ByVal tv As TreeView, ByVal SearchObject As Object, ByVal imageindex As Integer) As Boolean
        Searchnode3 = False
        found = False
        For Each tn As TreeNode In tv.Nodes
            If TranverseNodes3(tv, tn, SearchObject, imageindex) Then Exit For
        Next
    End Function

    Private Function TranverseNodes3(ByVal tv As TreeView, ByVal selectedNode As TreeNode, ByVal SearchObject As Object, ByVal imageindex As Integer) As Boolean
        Dim tn As TreeNode
        TranverseNodes3 = False


        For Each tn In selectedNode.Nodes
            ' Recursion only goes into nodes without children, and their Nodes collection is
            ' empty, so the search never goes below the roots' direct children. Example: root A
            ' has a leaf B and a child C with children, so the result is C.
            If tn.Nodes.Count > 0 Then
                tn.Expand()
                FoundNode = tn
                found = True
                TranverseNodes3 = True
                Exit Function
            Else
                If TranverseNodes3(tv, tn, SearchObject, imageindex) Then Return True
            End If
        Next
    End Function


    Public Function Check_Dir(ByVal Partnernr As Long) As String
        If Globals.Applikationsdaten.Rows(Globals.AppldataRow).Item("net_use") = True Then

        End If

    End Function

    Function Ist_Berechtigt(ByVal dokumenttyp As Integer, ByVal Mitarbeiternr As Integer, ByVal partnernr As Integer, ByVal dokumentid As String, ByVal berechtigung As Integer, ByVal mitarbeiterdok As Integer, ByVal vipdok As Integer, ByVal vertraulichdok As Integer) As Boolean
        Dim mycommand As New SqlClient.SqlCommand
        Dim mydatatable As New DataTable
        Dim mydataadapter As New SqlClient.SqlDataAdapter(mycommand)
        Try

            mycommand.CommandText = "dbo.SP_Dokumentberechtigung"
            mycommand.CommandType = CommandType.StoredProcedure
            mycommand.Connection = ElneVex.Globals.conn.scoDBConnection

            mycommand.Parameters.Add(New SqlClient.SqlParameter("@dokumenttyp", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CInt(dokumenttyp)))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CInt(Mitarbeiternr)))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@partnernr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CInt(partnernr)))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumentid))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@berechtigung", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CInt(berechtigung)))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiterdok", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CInt(mitarbeiterdok)))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@vipdok", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CInt(vipdok)))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@vertraulichdok", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CInt(vertraulichdok)))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@currentmitarbeiter", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CInt(Globals.MitarbeiterNr)))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@funktionen", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CInt(0)))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@funktionsliste", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, ""))

            ' Fill opens and closes the connection on its own when it is closed on entry, and it
            ' leaves an already open connection open.
            mydataadapter.Fill(mydatatable)

            If mydatatable.Rows.Count = 0 Then               'Nicht berechtigt???
                If berechtigung = 2 Then
                    If Berechtigt_als_stv(Mitarbeiternr, partnernr, dokumenttyp) Then
                        Return True
                    Else
                        Return False
                    End If
                Else
                    Return False
                End If
            End If
            Return True
        Catch oExc As Exception

        Finally
            ' The Finally also runs after an error swallowed by the empty Catch. In that case the
            ' function returns its default value False, so a failed check denies access.
            mycommand.Dispose()
            mydataadapter.Dispose()
            mydatatable.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Returns True when the deputy procedure returns at least one row for the employee, partner
    ''' and document type. Errors are rethrown with a "Generic_Select" prefix.
    ''' </summary>
    Function Berechtigt_als_stv(ByVal mitarbeiternr As Integer, ByVal partnernr As Integer, ByVal DOKUMENTTYPNR As Integer) As Boolean

        Dim mycommand As New SqlClient.SqlCommand
        Dim mydatatable As New DataTable
        Dim mydataadapter As New SqlClient.SqlDataAdapter(mycommand)

        mycommand.CommandText = "dbo.sp_dokumentberechtigung_erstellungstv"
        mycommand.CommandType = CommandType.StoredProcedure
        mycommand.Connection = ElneVex.Globals.conn.scoDBConnection

        Try

            mycommand.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, mitarbeiternr))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@partnernr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CInt(partnernr)))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@dokumenttypnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DOKUMENTTYPNR))
            mydataadapter.Fill(mydatatable)
            If mydatatable.Rows.Count = 0 Then
                Return False
            Else
                Return True
            End If

        Catch oExc As Exception

            Throw New Exception("Dokumenterstellung::Generic_Select::" & mycommand.CommandText & "::Error occured." & oExc.Message, oExc)
        Finally
            mycommand.Dispose()
            mydataadapter.Dispose()
            mydatatable.Dispose()
        End Try

    End Function


    ''' <summary>
    ''' Calls the same procedure as Ist_Berechtigt but returns the whole result table and forwards a
    ''' function list. Callers such as Show_Spooler_UVM_Doc read the anzeigen column of its first
    ''' row. The table is not disposed here, so the caller owns it.
    ''' </summary>
    Public Function Berechtigte_Mitarbeiter(ByVal dokumenttyp As Integer, ByVal Mitarbeiternr As Integer,
        ByVal partnernr As Integer, ByVal dokumentid As String, ByVal berechtigung As Integer, ByVal mitarbeiterdok As Integer,
        ByVal vipdok As Integer, ByVal vertraulichdok As Integer, ByVal Funktionsliste As String) As DataTable
        Dim mycommand As New SqlClient.SqlCommand
        Dim mydatatable As New DataTable
        Dim mydataadapter As New SqlClient.SqlDataAdapter(mycommand)
        Try
            mycommand.CommandText = "dbo.SP_Dokumentberechtigung"
            mycommand.CommandType = CommandType.StoredProcedure
            mycommand.Connection = ElneVex.Globals.conn.scoDBConnection

            mycommand.Parameters.Add(New SqlClient.SqlParameter("@dokumenttyp", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumenttyp))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Mitarbeiternr))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@partnernr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CInt(partnernr)))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumentid))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@berechtigung", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CInt(berechtigung)))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiterdok", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CInt(mitarbeiterdok)))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@vipdok", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CInt(vipdok)))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@vertraulichdok", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CInt(vertraulichdok)))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@currentmitarbeiter", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CInt(Globals.MitarbeiterNr)))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@funktionen", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CInt(0)))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@funktionsliste", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Funktionsliste))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@stv", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, CInt(0)))
            mydataadapter.Fill(mydatatable)
            ' The @stv output is copied to Globals.stv on every call, so that global only
            ' describes the most recent rights query.
            Globals.stv = mycommand.Parameters("@stv").Value
            Berechtigte_Mitarbeiter = mydatatable
        Catch oExc As Exception
            ' The message box appears before the wrapped exception is rethrown, so the user sees
            ' this dialog even when a caller catches the exception.
            MsgBox("Berechtigte_Mitarbeiter" & oExc.Message)
            Throw New Exception("Dokumenterstellung::Generic_Select::" & mycommand.CommandText & "::Error occured." & oExc.Message, oExc)
        Finally

            mycommand.Dispose()
            mydataadapter.Dispose()
        End Try

    End Function

    Public Function Berechtigte_Funktionen(ByVal dokumenttyp As Integer, ByVal Mitarbeiternr As Integer,
        ByVal partnernr As Integer, ByVal dokumentid As String, ByVal berechtigung As Integer, ByVal mitarbeiterdok As Integer,
        ByVal vipdok As Integer, ByVal vertraulichdok As Integer) As DataTable
        Dim mycommand As New SqlClient.SqlCommand
        Dim mydatatable As New DataTable
        Dim mydataadapter As New SqlClient.SqlDataAdapter(mycommand)
        Try
            mycommand.CommandText = "dbo.SP_Dokumentberechtigung"
            mycommand.CommandType = CommandType.StoredProcedure
            mycommand.Connection = ElneVex.Globals.conn.scoDBConnection

            mycommand.Parameters.Add(New SqlClient.SqlParameter("@dokumenttyp", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CInt(dokumenttyp)))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CInt(Mitarbeiternr)))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@partnernr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CInt(partnernr)))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumentid))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@berechtigung", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CInt(berechtigung)))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiterdok", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CInt(mitarbeiterdok)))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@vipdok", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CInt(vipdok)))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@vertraulichdok", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CInt(vertraulichdok)))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@currentmitarbeiter", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Globals.MitarbeiterNr))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@funktionen", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 1))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@funktionsliste", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, ""))
            mydataadapter.Fill(mydatatable)
            Berechtigte_Funktionen = mydatatable
        Catch oExc As Exception

            Throw New Exception("Dokumenterstellung::Generic_Select::" & mycommand.CommandText & "::Error occured." & oExc.Message, oExc)
        Finally

            mycommand.Dispose()
            mydataadapter.Dispose()
        End Try

    End Function
    ''' <summary>
    ''' Rebuilds rights through one procedure with a long timeout. It opens and closes the
    ''' connection through the Globals.conn wrapper, and its errors are swallowed, so callers get no
    ''' feedback.
    ''' </summary>
    Public Function Generate_Berechtigungen()
        Dim mycommand As New SqlClient.SqlCommand
        Dim mydataadapter As New SqlClient.SqlDataAdapter(mycommand)
        Try
            mycommand.CommandText = "dbo.sp_dokumentberechtigung_Generate"
            mycommand.CommandType = CommandType.StoredProcedure
            mycommand.Connection = ElneVex.Globals.conn.scoDBConnection
            ' CommandTimeout is given in seconds, so 50000 allows almost 14 hours before the call
            ' is cancelled.
            mycommand.CommandTimeout = 50000

            Globals.conn.OpenConnection()
            mycommand.ExecuteNonQuery()

        Catch oExc As Exception
        Finally
            Globals.conn.CloseConnection(True)
            mycommand.Dispose()
            mydataadapter.Dispose()
        End Try
    End Function

    Public Function MA_Is_Sysadmin(ByVal mitarbeiternr As Integer) As Boolean
        Dim mycommand As New SqlClient.SqlCommand
        Dim mydatatable As New DataTable
        Dim mydataadapter As New SqlClient.SqlDataAdapter(mycommand)
        Dim sysadmin As Integer

        mycommand.CommandText = "dbo.sp_check_sysadmin"
        mycommand.CommandType = CommandType.StoredProcedure
        mycommand.Connection = ElneVex.Globals.conn.scoDBConnection
        Try
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, mitarbeiternr))

            mycommand.Parameters.Add(New SqlClient.SqlParameter("@issysadmin", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))

            mydataadapter.Fill(mydatatable)
            sysadmin = mycommand.Parameters("@issysadmin").Value
            If sysadmin > 0 Then Return True Else Return False

        Catch oExc As Exception

            Throw New Exception("Dokument_Information_Wert::" & mycommand.CommandText & "::Error occured." & oExc.Message, oExc)
        Finally
            mycommand.Dispose()
            mydataadapter.Dispose()

        End Try

    End Function

    Public Function Check_NoEdit(ByVal dokumentid As String) As Boolean
        Dim mycommand As New SqlClient.SqlCommand
        Dim mydatatable As New DataTable
        Dim mydataadapter As New SqlClient.SqlDataAdapter(mycommand)
        Dim retvalue As Integer
        mycommand.CommandText = "dbo.sp_Dokument_CheckNoEdit"
        mycommand.CommandType = CommandType.StoredProcedure
        mycommand.Connection = ElneVex.Globals.conn.scoDBConnection
        Try
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumentid))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@return", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))
            mydataadapter.Fill(mydatatable)
            retvalue = mycommand.Parameters("@return").Value
            If retvalue > 0 Then
                Check_NoEdit = True
            Else
                Check_NoEdit = False
            End If
        Catch oExc As Exception
            Check_NoEdit = True

        Finally
            mycommand.Dispose()
            mydataadapter.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Looks up the UVM document for a paginator number and checks through Berechtigte_Mitarbeiter
    ''' whether the current employee may see it. It then either opens the document through ShowDoc
    ''' or shows standard message 809. When no row is found, nothing is shown.
    ''' </summary>
    Public Function Show_Spooler_UVM_Doc(ByVal Paginatornr As String, ByRef parentform As Form) As DataTable
        Dim ok As Boolean = True

        Dim mycommand As New SqlClient.SqlCommand
        mycommand.CommandText = "dbo.sp_get_uvm_dokument_data"
        mycommand.CommandType = CommandType.StoredProcedure
        Dim mydatatable As New DataTable
        Dim mydataadapter As New SqlClient.SqlDataAdapter(mycommand)


        mycommand.Connection = ElneVex.Globals.conn.scoDBConnection
        Try

            mycommand.Parameters.Add(New SqlClient.SqlParameter("@paginatornr", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Paginatornr))
            mydataadapter.Fill(mydatatable)
            If mydatatable.Rows.Count > 0 Then
                ok = True
                Dim resultdata As DataTable

                ' The row values are strings passed into Integer parameters and converted
                ' implicitly; a non-numeric value throws, the outer Catch swallows it, and nothing
                ' is shown. Of the row's flags only vertraulich is forwarded, while the
                ' employee-document and VIP flags go in as 0.
                resultdata = Globals.DivFnkt.Berechtigte_Mitarbeiter(
                    mydatatable.Rows(0).Item("dokumenttypnr").ToString,
                    Globals.MitarbeiterNr, mydatatable.Rows(0).Item("partnernr").ToString,
                    mydatatable.Rows(0).Item("dokumentid").ToString, 0, 0, 0,
                    mydatatable.Rows(0).Item("vertraulich"), "")
                ' An empty rights table makes Rows(0) throw, and the inner Catch turns that into
                ' the same message 809 as a refused right.
                Try
                    If resultdata.Rows(0).Item("anzeigen") = 1 Then
                        ' The creation date is cleared first so a date left over from an earlier
                        ' ZV display is not copied onto the viewer by ShowColdDoc.
                        Globals.DivFnkt.Erstellungsdatum = ""
                        Globals.DivFnkt.ShowDoc(mydatatable.Rows(0).Item("dokumentid").ToString, parentform)
                    Else
                        Globals.MyMsg.show_standardmessage(809, MsgBoxStyle.Information)
                    End If
                Catch
                    Globals.MyMsg.show_standardmessage(809, MsgBoxStyle.Information)
                End Try

            Else
                ok = False
            End If

        Catch ex As Exception
        Finally
            mycommand.Dispose()
            mydataadapter.Dispose()
            mydatatable.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Loads a ZV host document by paginator number and stores its date, order number and document
    ''' type in Globals.DivFnkt's properties. It then opens the document through ShowColdDocHost,
    ''' with no rights check. Errors are swallowed and no row means no display.
    ''' </summary>
    Public Function Show_Spooler_ZV_Doc(ByVal Paginatornr As String, ByRef parentform As Form) As DataTable

        Dim ok As Boolean = True

        Dim mycommand As New SqlClient.SqlCommand
        mycommand.CommandText = "dbo.sp_get_zv_dokument_data"
        mycommand.CommandType = CommandType.StoredProcedure
        Dim mydatatable As New DataTable
        Dim mydataadapter As New SqlClient.SqlDataAdapter(mycommand)


        mycommand.Connection = ElneVex.Globals.conn.scoDBConnection
        Try

            mycommand.Parameters.Add(New SqlClient.SqlParameter("@paginatornr", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Paginatornr))
            mydataadapter.Fill(mydatatable)
            If mydatatable.Rows.Count > 0 Then
                ok = True

                ' These assignments must come before ShowColdDocHost, because it copies the
                ' properties onto the viewer. The dmval00 value passes through the
                ' Erstellungsdatum setter and is normalized there.
                Globals.DivFnkt.Erstellungsdatum = mydatatable.Rows(0).Item("dmval00")
                Globals.DivFnkt.Auftragnr = mydatatable.Rows(0).Item("nrauf00")
                Globals.DivFnkt.UVMZVDokumenttyp = mydatatable.Rows(0).Item("Doktype")
                Globals.DivFnkt.Belegart = "ZV"
                ' nrdoc00 serves as both document id and cold id, and nrpar00 as both partner
                ' number and partner short name for the journal entry.
                Globals.DivFnkt.ShowColdDocHost(mydatatable.Rows(0).Item("nrdoc00"), parentform,
                mydatatable.Rows(0).Item("nrdoc00"), mydatatable.Rows(0).Item("nrpar00"),
                mydatatable.Rows(0).Item("nrpar00"), UVMZVDokumenttyp)
            Else
                ok = False
            End If

        Catch ex As Exception
        Finally
            mycommand.Dispose()
            mydataadapter.Dispose()
            mydatatable.Dispose()
        End Try

    End Function
    ''' <summary>
    ''' For each grid column, looks up caption, width, lock and checkbox settings in Tabellenspalte
    ''' by table name and data field. It applies them to the first split, with special handling for
    ''' DateTime, aktiv and erstellt_am columns.
    ''' </summary>
    Sub SpaltenTitel_Aktualisieren(ByVal tdb As C1.Win.C1TrueDBGrid.C1TrueDBGrid, ByVal inptable As DataTable, ByVal tablename As String)
        Dim column As C1.Win.C1TrueDBGrid.C1DisplayColumn
        Dim spaltenname As String
        Dim col As Integer
        Dim inp As New MySpaltenTitel
        Dim mytable As New Tabellenspalte

        Dim dt As New DataTable
        dt = inptable

        mytable.Tabelle = tablename
        For col = 0 To tdb.Columns.Count - 1
            'Zulässigkeit kontollieren
            spaltenname = tdb.Columns(col).DataField

            mytable.Feld = spaltenname
            ' getspalte reloads mytable's properties for the current Feld. The same object is
            ' reused, so the values read below belong to this column's lookup.
            mytable.getspalte()
            tdb.Columns(col).Caption = mytable.spaltenname
            If tdb.Columns(col).DataType.Name = "DateTime" Then tdb.Columns(col).NumberFormat = "dd.MM.yyyy HH:mm:ss"
            ' An empty caption hides the column with width 0. A column that has a caption but a
            ' stored width of 0 is hidden by the check a few lines below.
            If tdb.Columns(col).Caption = "" Then
                tdb.Splits(0).DisplayColumns(col).Width = 0
                tdb.Splits(0).DisplayColumns(col).Visible = False
            Else
                tdb.Splits(0).DisplayColumns(col).Width = mytable.ColWith
            End If
            Try
                If mytable.ColWith = 0 Then tdb.Splits(0).DisplayColumns(col).Visible = False
            Catch
            End Try


            If mytable.locked = True Then tdb.Splits(0).DisplayColumns(col).Locked = True
            ' For Int32 columns shown as checkboxes, stored numbers are translated: 0 becomes
            ' False, 1 becomes True and 2 becomes "INDETERMINATE". Clicking cycles through these
            ' three items.
            If mytable.AlsHacken = True Then
                tdb.Columns(col).ValueItems.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.CheckBox
                If tdb.Columns(col).DataType.Name = "Int32" Then
                    tdb.Columns(col).ValueItems.Translate = True
                    tdb.Columns(col).ValueItems.CycleOnClick = True
                    tdb.Columns(col).ValueItems.Values.Clear()
                    tdb.Columns(col).ValueItems.Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("0", CObj(False)))
                    tdb.Columns(col).ValueItems.Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("1", CObj(True)))
                    tdb.Columns(col).ValueItems.Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("2", CObj("INDETERMINATE")))

                End If
            End If
            ' An aktiv column is shown as a checkbox, new rows default to True, and the filter
            ' text is set to True.
            If tdb.Columns(col).DataField = "aktiv" Then
                tdb.Columns(col).ValueItems.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.CheckBox
                tdb.Columns(col).ValueItems.DefaultItem = -1
                tdb.Columns(col).DefaultValue = CStr(True)
                tdb.Columns(col).FilterText = CStr(True)

            End If
            ' New rows in an erstellt_am column get the current time as text. CStr formats it with
            ' the current culture.
            If tdb.Columns(col).DataField = "erstellt_am" Then

                tdb.Columns(col).DefaultValue = CStr(Now())

            End If
        Next
    End Sub

    ''' <summary>
    ''' Joins logical drive + document path and the file name with the system's separator; partnernr is not used.
    ''' </summary>
    Function Get_Filename(ByVal fi As String, ByVal partnernr As String) As String   'Achtung Kundenverzeichnis, wird noch nicht mitgegeben
        Dim result As String = ""
        If Not Open_Directory() Then Return result
        ' Drive and document path are joined by plain concatenation, so one of them must carry the
        ' separator between them. Path.Combine then inserts a separator before fi, unless fi is
        ' itself rooted, in which case fi alone is returned.
        Dim filename As String = Globals.Applikationsdaten.Rows(Globals.AppldataRow).Item("logisches_Laufwerk") & (Globals.Applikationsdaten.Rows(Globals.AppldataRow).Item("pfad_dokumente"))
        result = Path.Combine(filename, fi)

        Get_Filename = result

    End Function
    ''' <summary>
    ''' This always returns True, so Get_Filename never leaves early through its check.
    ''' </summary>
    Function Open_Directory() As Boolean
        Open_Directory = True
    End Function
    ''' <summary>
    ''' Deletes the folder with all its contents. Any failure, such as a missing folder or a locked
    ''' file, returns False instead of throwing.
    ''' </summary>
    Public Function Delete_Directory(ByVal sPfad As String) As Boolean

        Try
            Directory.Delete(sPfad, True)
            Delete_Directory = True
        Catch
            Delete_Directory = False
        End Try

    End Function
    ''' <summary>
    ''' Splits a backslash path into segments and walks it prefix by prefix, creating each folder
    ''' that is missing. For "C:\a\b" the prefixes checked are "C:", "C:\a" and "C:\a\b".
    ''' </summary>
    Function Create_Folders(ByVal s As String) As Boolean

        ' f2 starts with 11 segments (indices 0 to 10) and grows when a path has more.
        Dim f2(10) As String
        Dim a As Integer

        Dim filename As String
        Dim i, j As Integer

        Dim k As Long

        a = InStr(s, "\")
        i = 0
        Do While a <> 0
            f2(i) = Microsoft.VisualBasic.Left(s, a - 1)
            i = i + 1
            ' The array grows by one slot whenever the index passes its upper bound, so paths with
            ' more than eleven segments still fit.
            If i > UBound(f2) Then ReDim Preserve f2(i)
            s = Microsoft.VisualBasic.Right(s, Len(s) - a)
            a = InStr(s, "\")
        Loop
        ' Whatever follows the last backslash becomes the final segment. A trailing backslash
        ' leaves that segment empty.
        f2(i) = s

        For j = 0 To i
            ' filename starts as Nothing, which VB string comparison treats as equal to "", so no
            ' separator is placed before the first segment.
            If filename <> "" Then filename = filename & "\"
            filename = filename & f2(j)
            ' Create_Folder's result is ignored and the method returns True in every case, so
            ' callers cannot detect a folder that was not created.
            If FolderExist(filename) = False Then
                Create_Folder(filename)
            End If
        Next

        Return True

    End Function
    ''' <summary>
    ''' Directory.Exists returns False for invalid or inaccessible paths rather than throwing, and
    ''' the Catch returns False as well.
    ''' </summary>
    Function FolderExist(ByVal dn As String) As Boolean

        Try
            If System.IO.Directory.Exists(dn) Then
                FolderExist = True
            Else
                FolderExist = False
            End If
        Catch
            FolderExist = False
        End Try

    End Function
    ''' <summary>
    ''' CreateDirectory creates every missing parent folder too and does not fail when the folder
    ''' already exists. Errors return False.
    ''' </summary>
    Function Create_Folder(ByVal dn As String) As Boolean

        Dim a As Integer

        Try
            System.IO.Directory.CreateDirectory(dn)
            Create_Folder = True
        Catch
            Create_Folder = False
        End Try

    End Function
    ''' <summary>
    ''' Returns the part after the last backslash by reading the Split array until an index error
    ''' occurs under On Error Resume Next. For "C:\x\y.txt", reads at indices 0, 1 and 2 succeed and
    ''' index 3 fails, leaving "y.txt".
    ''' </summary>
    Function ExtractFilename(ByVal x As String) As String

        Dim parts = Split(x, "\")
        Dim lastpart As String
        On Error Resume Next
        Err.Clear()
        Dim i As Integer = -1
        ' Err.Number becomes non-zero at the first out-of-range read. That failed read leaves
        ' lastpart unchanged, so it keeps the previous element.
        While (Err.Number = 0)
            i = i + 1
            lastpart = parts(i)
        End While
        ExtractFilename = lastpart

    End Function
    ''' <summary>
    ''' Sets a status for the document through a procedure, opening and closing the shared
    ''' connection directly. If the connection is already open, Open throws, the error is swallowed,
    ''' and the Finally still closes the connection.
    ''' </summary>
    Public Sub Dokumenterstellung_SetStatusBZA(ByVal dokid As String)

        Dim mycommand As New SqlClient.SqlCommand

        mycommand.CommandText = "dbo.SP_dokumentErstellung_NoEdit_SetStatus_bza"
        mycommand.CommandType = CommandType.StoredProcedure
        mycommand.Connection = ElneVex.Globals.conn.scoDBConnection
        Try

            mycommand.Parameters.Add(New SqlClient.SqlParameter("@dokid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokid))
            ' The employee number is sent as VarChar(22) here, not as Int.
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Globals.MitarbeiterNr))
            mycommand.Connection.Open()
            mycommand.ExecuteNonQuery()

        Catch oExc As Exception
        Finally
            mycommand.Connection.Close()
            mycommand.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Records or checks a document's in-use state for this employee and workstation, with fnkt
    ''' passed through to the procedure. For fnkt 3, any returned row means the document is in use:
    ''' message 31 appears and the function returns False.
    ''' </summary>
    Function Status_Dokumentbearbeitung(ByVal fnkt As Integer, ByVal dokumentid As String, ByVal erstellung As Boolean, ByVal dokumentname As String) As Boolean

        Dim mycommand As New SqlClient.SqlCommand
        mycommand.CommandText = "dbo.sp_Dokument_in_Bearbeitung"
        mycommand.CommandType = CommandType.StoredProcedure

        Dim mydatatable As New DataTable
        Dim mydataadapter As New SqlClient.SqlDataAdapter(mycommand)

        mycommand.Connection = ElneVex.Globals.conn.scoDBConnection
        Try

            mycommand.Parameters.Add(New SqlClient.SqlParameter("@fnkt", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, fnkt))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumentid))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Globals.MitarbeiterNr))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@erstellung", SqlDbType.Bit, 1, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, erstellung))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@dokumentname", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumentname))
            ' Environ("Computername") reads the COMPUTERNAME environment variable, so the
            ' workstation name travels with the employee number.
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@stationsname", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Environ("Computername")))

            mydataadapter.Fill(mydatatable)
            ' True is set only after Fill succeeds. A swallowed error leaves the default False,
            ' which Delete_Doc treats the same as a document in use.
            Status_Dokumentbearbeitung = True
            If fnkt = 3 Then
                If mydatatable.Rows.Count > 0 Then
                    Globals.MyMsg.show_standardmessage(31, MsgBoxStyle.Critical)
                    Status_Dokumentbearbeitung = False
                End If
            End If

        Catch oExc As Exception

        Finally
            mycommand.Dispose()
            mydataadapter.Dispose()
            mydatatable.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Displays a document by trying several viewers in a fixed order, stopping at the first that
    ''' succeeds. Any error ends in a plain message box.
    ''' </summary>
    Sub ShowDoc(ByVal dokumentid As String, ByVal formx As Form)
        Dim cold_dokumentid As String

        ' The hint message, if there is one, is shown before any viewer is chosen, even when the
        ' display fails later.
        check_show_hinweismeldung(dokumentid)
        Try
            ' With fnkt 0 the lookup returns either a cold id or one of the values "Office" and
            ' "Canon", which route to show_office and Show_Canon. It also updates Nova_Partnernr.
            cold_dokumentid = get_colddokumentid(dokumentid, 0)
            If cold_dokumentid = "Office" Then
                Call show_office(dokumentid, formx)
            ElseIf cold_dokumentid = "Canon" Then
                Call Show_Canon(dokumentid, formx)
            Else
                ' BDR documents get exactly one COLD attempt with no fallback. For other
                ' documents, the ids for fnkt 1 and 2 are tried in turn, and show_office runs only
                ' after all three COLD attempts fail.
                If Globals.DivFnkt.BDR_Dokument(dokumentid) Then
                    ShowColdDoc(dokumentid, formx, cold_dokumentid)
                ElseIf Not ShowColdDoc(dokumentid, formx, cold_dokumentid) Then
                    cold_dokumentid = get_colddokumentid(dokumentid, 1)
                    If Not ShowColdDoc(dokumentid, formx, cold_dokumentid) Then
                        cold_dokumentid = get_colddokumentid(dokumentid, 2)
                        If Not ShowColdDoc(dokumentid, formx, cold_dokumentid) Then show_office(dokumentid, formx)
                    End If
                End If
            End If
        Catch eAllg As Exception
            ' This also catches the wrapped exception BDR_Dokument throws, so any database error
            ' here ends with only this message.
            MsgBox(eAllg.Message)
        End Try
    End Sub
    Function check_show_hinweismeldung(ByVal dokumentid As String)
        Dim mycommand As New SqlClient.SqlCommand
        mycommand.CommandText = "dbo.sp_check_docmessage"
        mycommand.CommandType = CommandType.StoredProcedure
        Dim mydatatable As New DataTable
        Dim mydataadapter As New SqlClient.SqlDataAdapter(mycommand)
        mycommand.Connection = ElneVex.Globals.conn.scoDBConnection
        Try
            Dim meldung As String
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumentid))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@meldung", SqlDbType.VarChar, 1024, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, ""))

            mydataadapter.Fill(mydatatable)
            meldung = mycommand.Parameters("@meldung").Value

            If meldung <> "" Then
                MsgBox(meldung, MsgBoxStyle.Information)
            End If

        Catch
        Finally
            mycommand.Dispose()
            mydataadapter.Dispose()

            mydatatable.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Opens a frmcoldview for the document and reports success from its DocNotFound flag after
    ''' Show. Both outcomes are journaled with host 0 and no partner data. The form is disposed in
    ''' both branches.
    ''' </summary>
    Public Function ShowColdDoc(ByVal dokumentid As String, ByVal formx As Form, ByVal cold_dokumentid As String) As Boolean
        Dim mycoldform As New frmcoldview
        ' This instance's Erstellungsdatum is copied to the viewer, so callers set or clear it
        ' before calling.
        mycoldform.Erstellungsdatum = Erstellungsdatum
        mycoldform.Colddokumentid = cold_dokumentid
        mycoldform.DokumentId = dokumentid
        ' Without a caller form, EDOKAMain (its default instance) supplies the MDI parent.
        If IsNothing(formx) Then formx = EDOKAMain

        mycoldform.MdiParent = formx.MdiParent
        mycoldform.Width = 1
        mycoldform.Height = 1
        mycoldform.Show()

        ' The decision uses DocNotFound as it stands right after Show returns.
        If mycoldform.DocNotFound Then
            Call Journal_Dokumentzugriff(dokumentid, "COLD-Anzeige-Fehler", 0, 0, "", "")
            ShowColdDoc = False
            mycoldform.Dispose()
        Else
            ShowColdDoc = True
            Call Journal_Dokumentzugriff(dokumentid, "COLD-Anzeige", 0, 0, "", "")

            mycoldform.Dispose()
        End If
    End Function
    ''' <summary>
    ''' Host variant: copies partner, date, voucher type, document type and order number onto the
    ''' viewer. It journals HOST-Anzeige or HOST-Anzeige-Fehler with partner number, short name and
    ''' document type. Unlike ShowColdDoc it has no fallback for a Nothing form, and any exception
    ''' is swallowed and returns False.
    ''' </summary>
    Public Function ShowColdDocHost(ByVal dokumentid As String, ByVal formx As Form, ByVal cold_dokumentid As String, ByVal partnernr As String, ByVal bkpar00 As String, ByVal dokumenttyp As String) As Boolean
        Try
            Dim mycoldform As New frmcoldview
            mycoldform.PartnerNr = partnernr
            mycoldform.Erstellungsdatum = Erstellungsdatum
            mycoldform.belegart = Belegart
            mycoldform.UVMZVDokumenttyp = UVMZVDokumenttyp
            mycoldform.Auftragnr = Auftragnr
            mycoldform.Colddokumentid = cold_dokumentid
            mycoldform.DokumentId = dokumentid
            mycoldform.MdiParent = formx.MdiParent
            mycoldform.Width = 1
            mycoldform.Height = 1
            mycoldform.Show()
            If mycoldform.DocNotFound Then
                Call Journal_Dokumentzugriff(dokumentid, "HOST-Anzeige-Fehler", 1, partnernr, bkpar00, dokumenttyp)
                ShowColdDocHost = False
                mycoldform.Dispose()
            Else
                ShowColdDocHost = True
                Call Journal_Dokumentzugriff(dokumentid, "HOST-Anzeige", 1, partnernr, bkpar00, dokumenttyp)

                mycoldform.Dispose()

            End If
        Catch
        End Try
    End Function

    ''' <summary>
    ''' Looks up the document's id through sp_get_canonid and writes the stored PDF to a timestamped
    ''' file in the document folder. It then opens that file with the program registered for it.
    ''' </summary>
    Sub Show_Canon(ByVal DOkumentid As String, ByVal formx As Form)


        Dim canondokumentid As String = ""
        Dim pdf As String = ""
        ' Collects, waits for pending finalizers, then collects again, so objects released by
        ' those finalizers are freed before the file work begins.
        GC.Collect()
        GC.WaitForPendingFinalizers()

        GC.Collect()



        Dim mycommand As New SqlClient.SqlCommand
        mycommand.CommandText = "dbo.sp_get_canonid"
        mycommand.CommandType = CommandType.StoredProcedure
        Dim mydatatable As New DataTable
        Dim mydataadapter As New SqlClient.SqlDataAdapter(mycommand)

        mycommand.Connection = ElneVex.Globals.conn.scoDBConnection
        Try

            mycommand.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DOkumentid))

            mydataadapter.Fill(mydatatable)
            ' Only column 0 of the first row is used. With no row, Rows(0) throws, a message is
            ' shown, and canondokumentid stays "".
            canondokumentid = mydatatable.Rows(0).Item(0)


        Catch oExc As Exception
            MsgBox(oExc.Message)
        Finally
            mycommand.Dispose()
            mydataadapter.Dispose()
            mydatatable.Dispose()

        End Try

        ' The file name is View_, a timestamp to the second, an underscore, the id and .pdf.
        ' Get_Filename places it under the logical drive and document path.
        pdf = Globals.DivFnkt.Get_Filename("View_" & Format(Now, "yyyyMMddHHmmss") & "_" & canondokumentid & ".pdf", "")

        Dim mydoc As New DocMgmt
        With mydoc
            ' Process.Start with a file path opens the file with the shell's associated program.
            ' Nothing opens when Get_From_DB returns False.
            If .Get_From_DB(canondokumentid, pdf, "") Then
                System.Diagnostics.Process.Start(pdf)
            End If
        End With
        mydoc = Nothing
    End Sub

    ''' <summary>
    ''' Loads the template of a document type into the temporary folder and renames it to TMP_ plus
    ''' a timestamp, with an extension chosen by the application number. It then shows the file in
    ''' frmWordViewer.
    ''' </summary>
    Sub show_officevorlage(ByVal Dokumenttypnr As String, ByVal formx As Form, ByVal printable As Boolean)


        Dim mydokumenttyp As New clsDokumenttyp
        Dim myoffice_vorlage As New clsOffice_vorlage

        Dim filename As String = "TMP_" & Format(Now, "yyyyMMddHHmmss")

        With mydokumenttyp
            .cpMainConnectionProvider = ElneVex.Globals.conn
            ' CInt throws for a non-numeric Dokumenttypnr, and this method has no Catch, so the
            ' error reaches the caller.
            .iDokumenttypnr = CInt(Dokumenttypnr)
            .SelectOne()
        End With

        With myoffice_vorlage

            .cpMainConnectionProvider = ElneVex.Globals.conn
            .iOffice_vorlagenr = mydokumenttyp.iOffice_vorlagenr
            .SelectOne()

            ' Application numbers 1 to 11 map to file extensions. Any other number leaves the name
            ' without an extension.
            Select Case .iAnwendungnr.Value
                Case 1
                    filename = filename & ".doc"
                Case 2
                    filename = filename & ".xls"
                Case 3
                    filename = filename & ".pdf"
                Case 4
                    filename = filename & ".docx"
                Case 5
                    filename = filename & ".docm"
                Case 6
                    filename = filename & ".dotx"
                Case 7
                    filename = filename & ".dotm"
                Case 8
                    filename = filename & ".xlsx"
                Case 9
                    filename = filename & ".xlsm"
                Case 10
                    filename = filename & ".xltx"
                Case 11
                    filename = filename & ".xltm"
            End Select
        End With

        ' The temporary path is joined by plain concatenation, so pfad_temporaer_dokumente must
        ' end with a separator.
        filename = Globals.Applikationsdaten.Rows(Globals.AppldataRow).Item("pfad_temporaer_dokumente") + filename

        Dim docname As String

        Dim mydokdef As New FrmDomainOfficeVorlageDatei
        docname = mydokdef.Get_From_DB(myoffice_vorlage.iOffice_vorlagenr.Value, Globals.Applikationsdaten.Rows(Globals.AppldataRow).Item("pfad_temporaer_dokumente"), False)
        mydokdef.Dispose()
        ' Rename moves the downloaded template to the timestamped name. The name only changes once
        ' per second, so a second call within the same second targets an existing file and Rename
        ' throws.
        Rename(docname, filename)

        ' The viewer gets the file path through addressBar.Text, with an empty print file name and
        ' an empty document id.
        Dim myfrmword As New frmWordViewer(printable)
        myfrmword.PrintFilename = ""
        myfrmword.PrintDokumentid = ""
        myfrmword.addressBar.Text = filename


        myfrmword.Show()

        mydokumenttyp.Dispose()
        myoffice_vorlage.Dispose()
    End Sub


    ''' <summary>
    ''' Prints a host document by copying this instance's date, voucher type, document type and
    ''' order number to a viewer with PrintIt set. A not-found document is journaled as
    ''' HOST-Print-Fehler. A success is journaled as COLD-Print with host 0, followed by message 91
    ''' when ShowMsg is True. Any exception shows message 92 and returns False.
    ''' </summary>
    Public Function printcolddocHost(ByVal dokumentid As String, ByVal formx As Form, ByVal cold_dokumentid As String, ByVal partnernr As String, ByVal bkpar00 As String, ByVal dokumenttyp As String, Optional ByVal ShowMsg As Boolean = True) As Boolean
        Try
            Dim mycoldform As New frmcoldview
            mycoldform.Erstellungsdatum = Erstellungsdatum
            mycoldform.belegart = Belegart
            mycoldform.UVMZVDokumenttyp = UVMZVDokumenttyp
            mycoldform.Auftragnr = Auftragnr
            mycoldform.Colddokumentid = cold_dokumentid
            mycoldform.DokumentId = dokumentid

            mycoldform.PrintIt = True
            mycoldform.Width = 1
            mycoldform.Height = 1

            mycoldform.Show()

            If mycoldform.DocNotFound Then
                Call Journal_Dokumentzugriff(dokumentid, "HOST-Print-Fehler", 1, partnernr, bkpar00, dokumenttyp)
                printcolddocHost = False
                mycoldform.Dispose()
            Else
                mycoldform.PRINTdOC()

                Call Journal_Dokumentzugriff(dokumentid, "COLD-Print", 0, 0, "", "")
                If ShowMsg Then Globals.MyMsg.show_standardmessage(91, MsgBoxStyle.Information)
                ' After printing, the viewer is closed and then disposed. The not-found branch
                ' above only disposes it.
                mycoldform.Close()
                mycoldform.Dispose()
                printcolddocHost = True
            End If
        Catch
            Globals.MyMsg.show_standardmessage(92, MsgBoxStyle.Critical)
        End Try
    End Function
    ''' <summary>
    ''' Prints an archived document through the viewer. The cold_dokumentid argument is replaced by
    ''' a fresh lookup with fnkt 0, which also updates Nova_Partnernr. Not found shows message 92,
    ''' journals COLD-Print-Fehler and returns False. Success journals COLD-Print and, when showmsg
    ''' is True, shows message 91.
    ''' </summary>
    Public Function printcolddoc(ByVal dokumentid As String, ByVal formx As Form, ByVal cold_dokumentid As String, Optional ByVal showmsg As Boolean = True) As Boolean
        Try
            Dim mycoldform As New frmcoldview
            mycoldform.Erstellungsdatum = Erstellungsdatum

            cold_dokumentid = get_colddokumentid(dokumentid, 0)
            mycoldform.Colddokumentid = cold_dokumentid

            mycoldform.DokumentId = dokumentid

            mycoldform.Height = 1
            mycoldform.Width = 1
            mycoldform.PrintIt = True
            mycoldform.Show()
            If mycoldform.DocNotFound Then
                Call Journal_Dokumentzugriff(dokumentid, "COLD-Print-Fehler", 0, 0, "", "")
                Globals.MyMsg.show_standardmessage(92, MsgBoxStyle.Critical)
                mycoldform.Dispose()
            Else

                mycoldform.PRINTdOC()

                Call Journal_Dokumentzugriff(dokumentid, "COLD-Print", 0, 0, "", "")
                If showmsg Then Globals.MyMsg.show_standardmessage(91, MsgBoxStyle.Information)
                mycoldform.Close()
                mycoldform.Dispose()
                printcolddoc = True

            End If
        Catch
            Globals.MyMsg.show_standardmessage(92, MsgBoxStyle.Critical)
        End Try
    End Function
    Public Function isbck(ByVal dokumentid As String) As Boolean


        Dim mycommand As New SqlClient.SqlCommand
        mycommand.CommandText = "sp_check_bck"
        mycommand.CommandType = CommandType.StoredProcedure
        Dim mydatatable As New DataTable
        Dim mydataadapter As New SqlClient.SqlDataAdapter(mycommand)
        Try
            mycommand.Connection = ElneVex.Globals.conn.scoDBConnection

            mycommand.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumentid))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@isbck", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@bcknr", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))

            mydataadapter.Fill(mydatatable)
            If mycommand.Parameters("@isbck").Value = 1 Then Return True Else Return False

        Catch oExc As Exception

            Throw New Exception("CheckBCK:" & mycommand.CommandText & "::Error occured." & oExc.Message, oExc)
        Finally
            mycommand.Dispose()
            mydataadapter.Dispose()
            mydatatable.Dispose()
        End Try
    End Function

    Function get_colddokumentid(ByVal dokumentid As String, ByVal fnkt As Integer) As String
        Dim mycommand As New SqlClient.SqlCommand
        mycommand.CommandText = "dbo.sp_get_colddokumentid"
        mycommand.CommandType = CommandType.StoredProcedure

        Dim mydatatable As New DataTable
        Dim mydataadapter As New SqlClient.SqlDataAdapter(mycommand)

        mycommand.Connection = ElneVex.Globals.conn.scoDBConnection
        Try

            mycommand.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumentid))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@fnkt", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, fnkt))

            mycommand.Parameters.Add(New SqlClient.SqlParameter("@colddokumentid", SqlDbType.VarChar, 255, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, ""))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@coldpartnernr", SqlDbType.VarChar, 255, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, ""))


            mydataadapter.Fill(mydatatable)
            ' The partner number is stored before the id is read, so a failure while reading the
            ' id still leaves Nova_Partnernr changed.
            Nova_Partnernr = mycommand.Parameters("@coldpartnernr").Value
            get_colddokumentid = mycommand.Parameters("@colddokumentid").Value
        Catch eallg As Exception
            MsgBox("Status Dokumentbearbeitung::" & mycommand.CommandText & "::" & eallg.Message)
        Finally
            mycommand.Dispose()
            mydataadapter.Dispose()
            mydatatable.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Builds a 22-character document id from four parts: the fixed prefix, the current four-digit
    ''' year, the next "dokument" counter padded to eight digits, and a check digit from
    ''' Pruefziffer.
    ''' </summary>
    Public Function Generate_Key() As String
        Dim mykey As New clsMyKey_Tabelle
        Dim mydoktyp As New clsDokumentart
        Dim temp As String
        Dim cnt As Long
        '   Key zusammenstellen
        mykey.cpMainConnectionProvider = ElneVex.Globals.conn
        Try
            ' A failed open is ignored, for example when the connection is already open, and
            ' get_dbkey runs with whatever state the connection has.
            ElneVex.Globals.conn.OpenConnection()
        Catch
        End Try

        cnt = mykey.get_dbkey("dokument")
        ElneVex.Globals.conn.CloseConnection(False)
        Generate_Key = "OFFEDK000"
        ' Str puts a leading space before positive numbers, and each loop below strips it before
        ' the text is appended.
        temp = Str(Year(Now))
        Do While Microsoft.VisualBasic.Left(temp, 1) = " "
            temp = Right(temp, Len(temp) - 1)
        Loop
        Generate_Key = Generate_Key & temp

        temp = Str(cnt)
        Do While Microsoft.VisualBasic.Left(temp, 1) = " "
            temp = Right(temp, Len(temp) - 1)
        Loop
        ' The counter is left-padded to eight digits, so 42 becomes "00000042". A counter above
        ' 99999999 is neither padded nor cut, and the key then grows past 22 characters.
        Do While Len(temp) < 8
            temp = "0" & temp
        Loop

        Generate_Key = Generate_Key & temp

        ' The last 15 characters are "000", the year and the padded counter, so the check digit
        ' covers everything after "OFFEDK".
        temp = Pruefziffer(Microsoft.VisualBasic.Right(Generate_Key, 15))
        Do While Microsoft.VisualBasic.Left(temp, 1) = " "
            temp = Right(temp, Len(temp) - 1)
        Loop
        Generate_Key = Generate_Key & temp

    End Function

    ''' <summary>
    ''' Computes one check digit with a state machine over a 10x10 table. The state f starts at 0,
    ''' each digit c moves it to ziffer(c, f), and the final state selects the result from
    ''' pruefziffern. The result comes from Str and so has a leading space.
    ''' </summary>
    Function Pruefziffer(ByVal zahl As String) As String
        'Ermittlung einer Prüfziffer
        Dim ziffer(9, 9) As Integer
        Dim pruefziffern(9) As Integer
        Dim systempruefziffer As String
        Dim sonderreihe As String
        Dim satzarbeitsfeld As String
        Dim x As Long
        Dim f As Long
        'Zusammenstellung des Prüfziffernfelds
        sonderreihe = "0,9,4,6,8,2,7,1,3,5"
        satzarbeitsfeld = sonderreihe
        ' Row x is the base series rotated left by x places, so ziffer(x, f) is the series element
        ' at position (x + f) mod 10. For example, row 1 is 9,4,6,8,2,7,1,3,5,0.
        For x = 0 To 9
            'Festsetzung der Prüfziffern im Feld
            For f = 0 To 9
                ' Every list entry is a single character followed by a comma, so the f-th digit
                ' sits at character f*2+1.
                ziffer(x, f) = CInt(Mid(satzarbeitsfeld, f * 2 + 1, 1))
            Next
            systempruefziffer = Microsoft.VisualBasic.Left(sonderreihe, 1)
            'Anzufügen der ersten Ziffer aus Satzarbeitsfeld
            sonderreihe = Microsoft.VisualBasic.Right(sonderreihe, Len(sonderreihe) - 2)
            'Kürzung der Sonderreihe
            sonderreihe = sonderreihe & "," & systempruefziffer
            'Reihung neu zusammenstellen
            satzarbeitsfeld = sonderreihe
        Next
        ' pruefziffern maps state s to (10 - s) mod 10: 0 stays 0, 1 becomes 9 and 9 becomes 1.
        pruefziffern(0) = 0
        pruefziffern(1) = 9
        pruefziffern(2) = 8
        pruefziffern(3) = 7
        pruefziffern(4) = 6
        pruefziffern(5) = 5
        pruefziffern(6) = 4
        pruefziffern(7) = 3
        pruefziffern(8) = 2
        pruefziffern(9) = 1
        f = 0

        Dim i As Integer
        Dim c As Integer
        ' Worked trace for "12": digit 1 moves the state from 0 to ziffer(1,0) = 9, digit 2 moves
        ' it to ziffer(2,9) = 9, and pruefziffern(9) gives " 1". Val makes any non-digit character
        ' count as 0.
        For i = 1 To Len(zahl)
            c = CInt(Val(Mid(zahl, i, 1)))
            f = ziffer(c, f)
        Next i
        Pruefziffer = Str(pruefziffern(f))

    End Function


    Function BarcodeEtiketten_Berechtigt() As Boolean

        Dim mycommand As New SqlClient.SqlCommand
        Dim mydatatable As New DataTable
        Dim mydataadapter As New SqlClient.SqlDataAdapter(mycommand)
        Try
            mycommand.CommandText = "dbo.sp_berechtigung_labels"
            mycommand.CommandType = CommandType.StoredProcedure
            mycommand.Connection = ElneVex.Globals.conn.scoDBConnection


            mycommand.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Globals.MitarbeiterNr))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@berechtigt", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))
            mydataadapter.Fill(mydatatable)
            If mycommand.Parameters("@berechtigt").Value = 1 Then Return True Else Return False

        Catch oExc As Exception
            Throw New Exception("Dokumenterstellung::Generic_Select::" & mycommand.CommandText & "::Error occured." & oExc.Message, oExc)
        Finally

            mycommand.Dispose()
            mydataadapter.Dispose()
        End Try
    End Function
    Function EDOKA_Partner_Berechtigt() As Boolean

        Dim mycommand As New SqlClient.SqlCommand
        Dim mydatatable As New DataTable
        Dim mydataadapter As New SqlClient.SqlDataAdapter(mycommand)
        Try
            mycommand.CommandText = "dbo.sp_berechtigung_edokapartner"
            mycommand.CommandType = CommandType.StoredProcedure
            mycommand.Connection = ElneVex.Globals.conn.scoDBConnection


            mycommand.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Globals.MitarbeiterNr))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@berechtigt", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))
            mydataadapter.Fill(mydatatable)
            If mycommand.Parameters("@berechtigt").Value = 1 Then Return True Else Return False

        Catch oExc As Exception
            Throw New Exception("Dokumenterstellung::Generic_Select::" & mycommand.CommandText & "::Error occured." & oExc.Message, oExc)
        Finally

            mycommand.Dispose()
            mydataadapter.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Returns how many rows the message procedure returns for the current employee with type 1.
    ''' Errors are rethrown wrapped.
    ''' </summary>
    Function Check_MessageTimer() As Integer
        Dim mycommand As New SqlClient.SqlCommand
        mycommand.CommandText = "dbo.SP_message_getmessage"
        mycommand.CommandType = CommandType.StoredProcedure

        Dim mydatatable As New DataTable
        Dim mydataadapter As New SqlClient.SqlDataAdapter(mycommand)

        mycommand.Connection = ElneVex.Globals.conn.scoDBConnection
        Try

            mycommand.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Globals.MitarbeiterNr))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@typ", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 1))
            mydataadapter.Fill(mydatatable)
            Check_MessageTimer = 0
            Check_MessageTimer = mydatatable.Rows.Count
        Catch oExc As Exception

            Throw New Exception("Dokumenterstellung::SP_message_getmessage::" & mycommand.CommandText & "::Error occured." & oExc.Message, oExc)
        Finally
            mycommand.Dispose()
            mydataadapter.Dispose()
        End Try

    End Function
    ''' <summary>
    ''' For each document the procedure reports for the current employee, shows a modal hint with
    ''' partner, id, type, creation date and instructions, then writes a PerfMon entry. Each row
    ''' waits for the user before the next one is shown.
    ''' </summary>
    Public Sub check_doc2()
        Dim mycommand As New SqlClient.SqlCommand
        mycommand.CommandText = "dbo.sp_check_doc"
        mycommand.CommandType = CommandType.StoredProcedure
        Dim mydatatable As New DataTable
        Dim mydataadapter As New SqlClient.SqlDataAdapter(mycommand)
        mycommand.Connection = ElneVex.Globals.conn.scoDBConnection
        Try
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Globals.MitarbeiterNr))
            Dim meldung As String
            Dim i As Integer
            mydataadapter.Fill(mydatatable)
            For i = 0 To mydatatable.Rows.Count - 1
                Dim myform As New frmHinweismeldung1
                meldung = "Das nachfolgende Dokumente wurde von Ihnen erstellt, konnte aber aufgrund eines"
                meldung = meldung & Chr(13) & Chr(10) & "Systemfehlers nicht korrekt auf der Datenbank gespeichert werden. Der Dokumenteintrag im"
                meldung = meldung & Chr(13) & Chr(10) & "EDOKA ist fehlerhaft, da sich das Dokument im EDOKA nicht anzeigen lässt."
                meldung = meldung & Chr(13) & Chr(10) & Chr(13) & Chr(10)
                ' Str adds a leading space to the partner number. Any error while building a
                ' message ends the whole loop through the empty Catch, so later rows are not
                ' shown.
                meldung = (meldung & "Partner: " & Chr(9) & Str(mydatatable.Rows(i).Item("nrpar00")) & " - ") + mydatatable.Rows(i).Item("bkpar00")
                meldung = meldung & Chr(13) & Chr(10)
                meldung = (meldung & "DokumentID: " & Chr(9)) + mydatatable.Rows(i).Item("dokumentid")
                meldung = meldung & Chr(13) & Chr(10)
                meldung = (meldung & "Dokumenttyp: " & Chr(9)) + mydatatable.Rows(i).Item("bezeichnung")
                meldung = meldung & Chr(13) & Chr(10)
                meldung = (meldung & "Erstellt am: " & Chr(9)) + mydatatable.Rows(i).Item("erstelltam")
                meldung = meldung & Chr(13) & Chr(10) & Chr(13) & Chr(10)
                meldung = meldung & "Bitte gehen Sie wie folgt vor:"
                meldung = meldung & Chr(13) & Chr(10) & "- Vernichten des allfällig ausgedrucken Dokumentes"
                meldung = meldung & Chr(13) & Chr(10) & "- Löschen des fehlerhaften Dokumenteintrages im EDOKA"
                meldung = meldung & Chr(13) & Chr(10) & "- Neu erstellen des Dokumentes"
                myform.Label1.Text = meldung
                myform.MsgBoxStyle = 1
                myform.ShowDialog()
                myform.Dispose()
                Globals.PerfMon.force_insert_entry("Dokument nicht korrekt auf der Datenbank - " + mydatatable.Rows(i).Item("dokumentid"))
            Next
        Catch
        Finally
            mycommand.Dispose()
            mydataadapter.Dispose()

        End Try
    End Sub

    Sub TraceLog(ByVal stext As String)

    End Sub
    Public Function leererstellung(ByVal fnkt As Integer, ByVal dokumenttypnr As Integer) As Boolean

        Dim mycommand As New SqlClient.SqlCommand
        Dim mydatatable As New DataTable
        Dim mydataadapter As New SqlClient.SqlDataAdapter(mycommand)
        Dim leer As Integer

        mycommand.CommandText = "dbo.sp_dokument_leererstellung"
        mycommand.CommandType = CommandType.StoredProcedure
        mycommand.Connection = ElneVex.Globals.conn.scoDBConnection
        Try
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@fnkt", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, fnkt))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@dokumenttypnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumenttypnr))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@leererstellung", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))
            mydataadapter.Fill(mydatatable)
            leer = mycommand.Parameters("@leererstellung").Value
            If leer > 0 Then Return True Else Return False

        Catch oExc As Exception

            Throw New Exception("Dokument_Information_Wert::" & mycommand.CommandText & "::Error occured." & oExc.Message, oExc)
        Finally
            mycommand.Dispose()
            mydataadapter.Dispose()

        End Try
    End Function

    ''' <summary>
    ''' Uses the same output name and positive-value rule as leererstellung, but asks a different
    ''' procedure.
    ''' </summary>
    Function EDOKA_Partner_Dokument(ByVal fnkt As Integer, ByVal dokumenttypnr As Integer) As Boolean
        Dim mycommand As New SqlClient.SqlCommand
        Dim mydatatable As New DataTable
        Dim mydataadapter As New SqlClient.SqlDataAdapter(mycommand)
        Dim leer As Integer

        mycommand.CommandText = "dbo.sp_dokument_edokapartnererstellung"
        mycommand.CommandType = CommandType.StoredProcedure
        mycommand.Connection = ElneVex.Globals.conn.scoDBConnection
        Try
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@fnkt", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, fnkt))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@dokumenttypnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumenttypnr))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@leererstellung", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))
            mydataadapter.Fill(mydatatable)
            leer = mycommand.Parameters("@leererstellung").Value
            If leer > 0 Then Return True Else Return False

        Catch oExc As Exception

            Throw New Exception("Dokument_Information_Wert::" & mycommand.CommandText & "::Error occured." & oExc.Message, oExc)
        Finally
            mycommand.Dispose()
            mydataadapter.Dispose()
        End Try



    End Function

    Function Edoka_doktyp_saldierung(ByVal dokumenttypnr As Integer, ByVal gesetzt As Integer, ByVal fnkt As Integer) As Boolean
        Dim mycommand As New SqlClient.SqlCommand
        Dim mydatatable As New DataTable
        Dim mydataadapter As New SqlClient.SqlDataAdapter(mycommand)
        Dim Saldierung As Integer

        mycommand.CommandText = "dbo.sp_dokumenttyp_saldierung_bei_VV_Saldierung"
        mycommand.CommandType = CommandType.StoredProcedure
        mycommand.Connection = ElneVex.Globals.conn.scoDBConnection
        Try

            mycommand.Parameters.Add(New SqlClient.SqlParameter("@dokumenttypnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumenttypnr))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@Aufhebung_bei_VV_Saldierung", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, gesetzt))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Globals.MitarbeiterNr))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@fnkt", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, fnkt))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@gesetzt", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))


            Globals.conn.OpenConnection()
            mycommand.ExecuteNonQuery()

            Saldierung = mycommand.Parameters("@gesetzt").Value
            If Saldierung > 0 Then Return True Else Return False
        Catch oExc As Exception
            Throw New Exception("Dokument_Information_Wert::" & mycommand.CommandText & "::Error occured." & oExc.Message, oExc)
        Finally
            Globals.conn.CloseConnection(True)
            mycommand.Dispose()
            mydataadapter.Dispose()
        End Try


    End Function

    Function EDOKA_Partner_BP_Person_Dokument(ByVal fnkt As Integer, ByVal Typ As Integer, ByVal dokumenttypnr As Integer) As Enum_BP_Person_Typ
        Dim mycommand As New SqlClient.SqlCommand
        Dim mydatatable As New DataTable
        Dim mydataadapter As New SqlClient.SqlDataAdapter(mycommand)
        Dim retvalue As Integer

        mycommand.CommandText = "dbo.sp_dokument_edoka_BP_Person_Erstrellung"
        mycommand.CommandType = CommandType.StoredProcedure
        mycommand.Connection = ElneVex.Globals.conn.scoDBConnection
        Try

            mycommand.Parameters.Add(New SqlClient.SqlParameter("@fnkt", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, fnkt))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@typ", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Typ))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@Dokumenttyp", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumenttypnr))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@Retvalue", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))
            mydataadapter.Fill(mydatatable)
            retvalue = mycommand.Parameters("@Retvalue").Value
            Return CType(retvalue, Enum_BP_Person_Typ)
        Catch
            Return Enum_BP_Person_Typ.BP_und_Person

        Finally
            mycommand.Dispose()
            mydataadapter.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Classifies a partner number by range using a late-bound numeric comparison of the string.
    ''' Below 90000000 is BP, below 100000000 is EDOKA_Interessent, and anything higher is Person,
    ''' so "90000005" gives EDOKA_Interessent. An empty or non-numeric string throws in the
    ''' conversion and yields Struktur.
    ''' </summary>
    Function PartnerTyp(ByVal Nr As String) As ENUM_Partnertyp
        Try
            If Nr < 90000000 Then
                Return ENUM_Partnertyp.BP
            ElseIf Nr < 100000000 Then
                Return ENUM_Partnertyp.EDOKA_Interessent
            ElseIf Nr >= 100000000 Then
                Return ENUM_Partnertyp.Person
            End If
        Catch
            Return ENUM_Partnertyp.Struktur
        End Try


    End Function
    Public Function Get_DocID_From_Avq_auth_extl_ref(ByVal avq_auth_extl_ref As String) As String
        Dim mycommand As New SqlClient.SqlCommand
        Dim sStatus As Integer
        Dim bOk As Boolean = False

        With mycommand
            .CommandText = "dbo.sp_Get_DocID_From_Avq_auth_extl_ref"
            .CommandType = CommandType.StoredProcedure
            .Connection = ElneVex.Globals.conn.scoDBConnection

            Try
                ' The reference arrives as a string but is sent as an Int parameter. A non-numeric
                ' value makes ExecuteNonQuery fail, which shows a message and returns Nothing.
                .Parameters.Add(New SqlClient.SqlParameter("@avq_auth_extl_ref", SqlDbType.Int, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, avq_auth_extl_ref))
                .Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, ""))




                ' bOk records whether this call opened the connection. If it was already open,
                ' Open throws, the error is ignored and the connection stays open for its owner.
                ' Only a connection opened here is closed again.
                Try
                    .Connection.Open()
                    bOk = True
                Catch
                End Try
                .ExecuteNonQuery()

                If bOk Then
                    Try
                        .Connection.Close()
                    Catch

                    End Try
                End If

                Get_DocID_From_Avq_auth_extl_ref = .Parameters("@dokumentid").Value.ToString


            Catch oExc As Exception
                MsgBox("Get_DocID_From_Avq_auth_extl_ref " & oExc.Message)
            Finally
                .Dispose()
            End Try
        End With
    End Function

    ''' <summary>
    ''' Passes the document id, external reference, fnkt, a new document id and the current employee
    ''' to the link procedure. Errors are swallowed, and the function has no result for callers.
    ''' </summary>
    Public Function Insert_Update_AVQ_ExtlRef(ByVal dokumentid As String, ByVal avq_auto_extl_ref As String, ByVal fnkt As Integer, ByVal newdocid As String)

        Dim mycommand As New SqlClient.SqlCommand
        Dim sStatus As Integer
        Dim bOk As Boolean = False

        With mycommand
            .CommandText = "dbo.sp_insert_update_avq_auth_extl_ref"
            .CommandType = CommandType.StoredProcedure
            .Connection = ElneVex.Globals.conn.scoDBConnection

            Try
                .Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumentid))
                .Parameters.Add(New SqlClient.SqlParameter("@avq_auto_extl_refr", SqlDbType.Int, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, avq_auto_extl_ref))

                .Parameters.Add(New SqlClient.SqlParameter("@fnkt", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, fnkt))
                .Parameters.Add(New SqlClient.SqlParameter("@newdocid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, newdocid))
                .Parameters.Add(New SqlClient.SqlParameter("@manr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CInt(Globals.MitarbeiterNr)))

                ' This follows the same connection-ownership rule as
                ' Get_DocID_From_Avq_auth_extl_ref: only a connection this call opened is closed
                ' below.
                Try
                    .Connection.Open()
                    bOk = True
                Catch ex As Exception

                End Try

                .ExecuteNonQuery()

                If bOk Then
                    Try
                        .Connection.Close()
                    Catch

                    End Try
                End If

            Catch oExc As Exception
            Finally
                .Dispose()
            End Try
        End With
    End Function
    Public Function Erstellung_Erlaubt(ByVal partnernr As Integer, ByVal dokumenttypnr As Integer) As Integer

        'Eine Erstellung ist erlaubt:
        'Bei Dokumenttyp BP und Status der Settingtabelle Nur BP
        'BP und Person 
        Dim retcode As Enum_BP_Person_Typ


        retcode = EDOKA_Partner_BP_Person_Dokument(2, 0, dokumenttypnr)

        If PartnerTyp(partnernr) = ENUM_Partnertyp.BP And retcode = Enum_BP_Person_Typ.Nur_Person Then
            Return 1
        ElseIf PartnerTyp(partnernr) = ENUM_Partnertyp.Person And retcode = Enum_BP_Person_Typ.Nur_BP Then
            Return 2
        Else
            Return 0
        End If

    End Function
    Public Function Journal_Dokumentzugriff(ByVal dokumentid As String, ByVal zugriffsart As String, ByVal host As Integer, ByVal partnernr As Integer, ByVal partner_kurzbezeichnung As String, ByVal dokumenttyp As String)

        Dim mycommand As New SqlClient.SqlCommand
        Dim sStatus As Integer
        Dim bOk As Boolean = False

        With mycommand
            .CommandText = "dbo.sp_journal_dokzugriffe"
            .CommandType = CommandType.StoredProcedure
            .Connection = ElneVex.Globals.conn.scoDBConnection

            Try


                If host = 0 Then
                    .Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumentid))
                    .Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Globals.MitarbeiterNr))
                    .Parameters.Add(New SqlClient.SqlParameter("@zugriffsart", SqlDbType.VarChar, 25, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, zugriffsart))
                    .Parameters.Add(New SqlClient.SqlParameter("@host", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 0))
                    .Parameters.Add(New SqlClient.SqlParameter("@partnernr", SqlDbType.VarChar, 10, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, ""))
                    .Parameters.Add(New SqlClient.SqlParameter("@partnerkbez", SqlDbType.VarChar, 35, ParameterDirection.Input, True, 35, 0, "", DataRowVersion.Proposed, ""))
                    .Parameters.Add(New SqlClient.SqlParameter("@dokumenttyp", SqlDbType.VarChar, 128, ParameterDirection.Input, True, 35, 0, "", DataRowVersion.Proposed, ""))
                Else
                    .Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumentid))
                    .Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Globals.MitarbeiterNr))
                    .Parameters.Add(New SqlClient.SqlParameter("@zugriffsart", SqlDbType.VarChar, 25, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, zugriffsart))
                    .Parameters.Add(New SqlClient.SqlParameter("@host", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 1))
                    ' partnernr is an Integer sent as VarChar(10). The short name is limited to 35
                    ' characters and the document type to 128.
                    .Parameters.Add(New SqlClient.SqlParameter("@partnernr", SqlDbType.VarChar, 10, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, partnernr))
                    .Parameters.Add(New SqlClient.SqlParameter("@partnerkbez", SqlDbType.VarChar, 35, ParameterDirection.Input, True, 35, 0, "", DataRowVersion.Proposed, partner_kurzbezeichnung))
                    .Parameters.Add(New SqlClient.SqlParameter("@dokumenttyp", SqlDbType.VarChar, 128, ParameterDirection.Input, True, 35, 0, "", DataRowVersion.Proposed, dokumenttyp))
                End If


                ' The same ownership rule applies: the connection is closed only when this call
                ' opened it.
                Try
                    .Connection.Open()
                    bOk = True
                Catch

                End Try


                .ExecuteNonQuery()

                If bOk Then
                    Try
                        .Connection.Close()
                    Catch

                    End Try
                End If

            Catch oExc As Exception
            Finally
                .Dispose()
            End Try
        End With

    End Function

    Function BDR_Dokument(ByVal dokumentid As String) As Boolean

        Dim mycommand As New SqlClient.SqlCommand
        Dim mydatatable As New DataTable
        Dim mydataadapter As New SqlClient.SqlDataAdapter(mycommand)
        Dim bdr As Integer

        mycommand.CommandText = "dbo.sp_check_bdr_dokument"
        mycommand.CommandType = CommandType.StoredProcedure
        mycommand.Connection = ElneVex.Globals.conn.scoDBConnection
        Try
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumentid))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@bdr", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))
            mydataadapter.Fill(mydatatable)
            bdr = mycommand.Parameters("@bdr").Value
            If bdr = 0 Then Return False Else Return True

        Catch oExc As Exception

            Throw New Exception("Dokument_Information_Wert::" & mycommand.CommandText & "::Error occured." & oExc.Message, oExc)
        Finally
            mycommand.Dispose()
            mydataadapter.Dispose()
        End Try

    End Function
    ''' <summary>
    ''' Runs the deletion of locked documents for the current employee. Both Try levels swallow
    ''' errors, so this never throws and reports nothing.
    ''' </summary>
    Public Function Gesperrte_Dokumente_Loeschen()

        Try
            Dim mycommand As New SqlClient.SqlCommand
            Dim mydatatable As New DataTable
            Dim mydataadapter As New SqlClient.SqlDataAdapter(mycommand)


            mycommand.CommandText = "dbo.sp_delete_locked_Docs"
            mycommand.CommandType = CommandType.StoredProcedure
            mycommand.Connection = ElneVex.Globals.conn.scoDBConnection

            Try
                mycommand.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Globals.MitarbeiterNr))
                mydataadapter.Fill(mydatatable)

            Catch
            Finally
                mycommand.Dispose()
                mydataadapter.Dispose()
                mydatatable.Dispose()
            End Try
        Catch
        End Try


    End Function
    Public Function check_partnerzusammenlegung() As Boolean
        Dim mycommand As New SqlClient.SqlCommand
        Dim mydatatable As New DataTable
        Dim mydataadapter As New SqlClient.SqlDataAdapter(mycommand)
        Dim zusammenlegung As Integer

        mycommand.CommandText = "dbo.sp_check_partnerzusammenlegung"
        mycommand.CommandType = CommandType.StoredProcedure
        mycommand.Connection = ElneVex.Globals.conn.scoDBConnection
        Try
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Globals.MitarbeiterNr))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@partnerzusammenlegung", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))
            mydataadapter.Fill(mydatatable)
            zusammenlegung = mycommand.Parameters("@partnerzusammenlegung").Value
            If zusammenlegung = 0 Then Return False Else Return True

        Catch oExc As Exception

            Throw New Exception("sp_check_dokumentreaktivierung::" & mycommand.CommandText & "::Error occured." & oExc.Message, oExc)
        Finally
            mycommand.Dispose()
            mydataadapter.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Aligns cell and header text of the named display column in the first split. An unknown field
    ''' name throws and is ignored.
    ''' </summary>
    Sub GrdAlign(ByRef grd As C1.Win.C1TrueDBGrid.C1TrueDBGrid, ByVal Datafield As String, ByVal Align As C1.Win.C1TrueDBGrid.AlignHorzEnum)
        Try
            grd.Splits(0).DisplayColumns(Datafield).Style.HorizontalAlignment = Align
            grd.Splits(0).DisplayColumns(Datafield).HeadingStyle.HorizontalAlignment = Align
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Splits each row's Bezeichnung at the marker "&amp;DW:". The text before the marker stays as
    ''' the label; when SetDefaultValue is True, the text after it goes through
    ''' Feldwert_Aufbereitung into Feldwert. Example: "Betrag&amp;DW:100" gives pos 7, label
    ''' "Betrag" and raw default "100".
    ''' </summary>
    Sub Bezeichnung_Feldwert(ByRef dt As DataTable, ByVal SetDefaultValue As Boolean)
        Try
            Dim i As Integer
            Dim pos As Integer
            Dim bez As String, fw As String
            For i = 0 To dt.Rows.Count - 1
                ' A DBNull label is replaced by "" first, so InStr and CStr work on every row.
                If dt.Rows(i).Item("Bezeichnung") Is System.DBNull.Value Then dt.Rows(i).Item("Bezeichnung") = ""
                pos = InStr(CStr(dt.Rows(i).Item("Bezeichnung")), "&DW:")
                If pos > 0 Then
                    bez = dt.Rows(i).Item("bezeichnung")
                    fw = bez
                    bez = Microsoft.VisualBasic.Left(bez, pos - 1)
                    Try
                        ' pos + 3 is the position of the marker's last character, so Len - (pos +
                        ' 3) counts what follows it. For "X&DW:" that is 0, which gives "".
                        fw = Microsoft.VisualBasic.Right(fw, Len(fw) - (pos + 3))
                    Catch
                        fw = ""
                    End Try
                    dt.Rows(i).Item("Bezeichnung") = bez
                    ' Any error, including one from the database call, ends the loop through the
                    ' outer Catch. Rows processed earlier keep their changes and the rest stay
                    ' untouched.
                    If SetDefaultValue Then dt.Rows(i).Item("Feldwert") = Feldwert_Aufbereitung(fw)
                End If
            Next
        Catch
        End Try
    End Sub
    Function Feldwert_Aufbereitung(ByVal Feldwert As String) As String
        Dim mycommand As New SqlClient.SqlCommand
        Dim myadapter As New SqlClient.SqlDataAdapter(mycommand)

        Dim opened As Boolean = False
        mycommand.CommandText = "dbo.sp_Dokumentfeldwert_Aufbereitung"
        mycommand.CommandType = CommandType.StoredProcedure
        mycommand.Connection = ElneVex.Globals.conn.scoDBConnection
        Try
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@FeldwertIn", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Feldwert))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@FeldwertOut", SqlDbType.VarChar, 255, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, ""))

            mycommand.Connection.Open()
            opened = True
            mycommand.ExecuteNonQuery()
            Feldwert_Aufbereitung = mycommand.Parameters("@FeldwertOut").Value
        Catch oExc As Exception
            Throw New Exception("sp_check_dokumentreaktivierung::" & mycommand.CommandText & "::Error occured." & oExc.Message, oExc)
        Finally
            If opened Then mycommand.Connection.Close()
            mycommand.Dispose()
            myadapter.Dispose()
        End Try
    End Function
    Function Check_Fieldvalue(ByVal Feldwert As String, ByVal Validierungsregel As String) As Boolean
        Dim mycommand As New SqlClient.SqlCommand
        Dim myadapter As New SqlClient.SqlDataAdapter(mycommand)
        mycommand.CommandText = "dbo.sp_Dokumentfeldwert_Validate"
        mycommand.CommandType = CommandType.StoredProcedure
        mycommand.Connection = ElneVex.Globals.conn.scoDBConnection
        Try
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@FeldwertIn", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Feldwert))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@Validierungsregel", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Validierungsregel))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@errormessage", SqlDbType.VarChar, 255, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))

            mycommand.Connection.Open()
            mycommand.ExecuteNonQuery()
            mycommand.Connection.Close()
            If mycommand.Parameters("@errormessage").Value <> "" Then
                MsgBox(mycommand.Parameters("@errormessage").Value, MsgBoxStyle.Critical)
                Return False
            End If

            Check_Fieldvalue = True
        Catch oExc As Exception
            Throw New Exception("sp_check_dokumentreaktivierung::" & mycommand.CommandText & "::Error occured." & oExc.Message, oExc)
        Finally
            mycommand.Dispose()
            myadapter.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Grants access in three steps: the current employee is the owner, the procedure reports the
    ''' current employee as a permitted deputy of the owner, or the current employee is a sysadmin.
    ''' The database is contacted only when the owner differs.
    ''' </summary>
    Function Check_Sysadmin_Stellvertreter(ByVal Owner As Integer) As Boolean
        Dim result As Boolean

        If Owner = Globals.MitarbeiterNr Then
            Return True
        Else
            Dim mycommand As New SqlClient.SqlCommand
            Dim myadapter As New SqlClient.SqlDataAdapter(mycommand)

            mycommand.CommandText = "dbo.sp_check_sysadmin_stv"
            mycommand.CommandType = CommandType.StoredProcedure
            mycommand.Connection = ElneVex.Globals.conn.scoDBConnection
            Try
                mycommand.Parameters.Add(New SqlClient.SqlParameter("@vertretener", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CInt(Owner)))
                mycommand.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Globals.MitarbeiterNr))
                mycommand.Parameters.Add(New SqlClient.SqlParameter("@berechtigt", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))

                mycommand.Connection.Open()
                mycommand.ExecuteNonQuery()
                ' The connection is closed before MA_Is_Sysadmin runs, and that method's Fill then
                ' opens and closes it by itself.
                mycommand.Connection.Close()
                If mycommand.Parameters("@berechtigt").Value = 1 Then Return True
                If MA_Is_Sysadmin(Globals.MitarbeiterNr) Then Return True
                Return False
            Catch oExc As Exception
                Throw New Exception("sp_check_sysadminstv::" & mycommand.CommandText & "::Error occured." & oExc.Message, oExc)
            Finally
                mycommand.Dispose()
                myadapter.Dispose()
            End Try
        End If
    End Function

    Function get_parnter_namevorname(ByVal nrpar00 As Integer) As String
        Dim mycommand As New SqlClient.SqlCommand
        Dim myadapter As New SqlClient.SqlDataAdapter(mycommand)

        mycommand.CommandText = "dbo.sp_edex_get_partnervornamename"
        mycommand.CommandType = CommandType.StoredProcedure
        mycommand.Connection = ElneVex.Globals.conn.scoDBConnection
        Try
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@nrpar00", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CInt(nrpar00)))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@value", SqlDbType.VarChar, 255, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, ""))


            mycommand.Connection.Open()
            mycommand.ExecuteNonQuery()
            mycommand.Connection.Close()
            get_parnter_namevorname = mycommand.Parameters("@value").Value
        Catch
            Return ""
        Finally
            mycommand.Dispose()
            myadapter.Dispose()
        End Try
    End Function
    Function get_parnter_anrede(ByVal nrpar00 As Integer) As String
        Dim mycommand As New SqlClient.SqlCommand
        Dim myadapter As New SqlClient.SqlDataAdapter(mycommand)

        mycommand.CommandText = "dbo.sp_edex_get_partnervornamename"
        mycommand.CommandType = CommandType.StoredProcedure
        mycommand.Connection = ElneVex.Globals.conn.scoDBConnection
        Try
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@nrpar00", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CInt(nrpar00)))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@value", SqlDbType.VarChar, 255, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, ""))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@beban", SqlDbType.VarChar, 255, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, ""))


            mycommand.Connection.Open()
            mycommand.ExecuteNonQuery()
            mycommand.Connection.Close()
            get_parnter_anrede = mycommand.Parameters("@beban").Value
        Catch
            Return ""
        Finally
            mycommand.Dispose()
            myadapter.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Makes sure the spooler folder exists and returns True when it holds at least one file with
    ''' the action file extension. The comparison includes the leading dot, as FileInfo.Extension
    ''' reports it.
    ''' </summary>
    Function checkSpoolerDir() As Boolean

        Dim dirinfo As New DirectoryInfo(Globals.SpoolerDir)
        Dim myaction As EDOKALib.Common.Action
        Dim result As Boolean = False
        If dirinfo.Exists() Then
            Dim counter As Integer = 0
            Dim files As FileInfo() = dirinfo.GetFiles()
            Dim file As FileInfo

            myaction = New EDOKALib.Common.Action
            For Each file In files
                If file.Extension = "." & EDOKALib.Common.Consts.ACTION_FILE_EXTENSION Then
                    result = True
                    Exit For
                End If
            Next
        Else
            'Create Directory
            dirinfo.Create()

            Dim counter As Integer = 0
            Dim files As FileInfo() = dirinfo.GetFiles()
            Dim file As FileInfo

            myaction = New EDOKALib.Common.Action
            For Each file In files
                If file.Extension = "." & EDOKALib.Common.Consts.ACTION_FILE_EXTENSION Then
                    result = True
                    Exit For
                End If
            Next
        End If

        Return result

    End Function

    ''' <summary>
    ''' Returns True when the partner exists. Otherwise frmDataReplikation is shown modally, and
    ''' only an OK result counts as success. Any database error skips both steps and returns the
    ''' initial True.
    ''' </summary>
    Function checkPartnerNr(ByVal partnernr As String) As Boolean
        Dim result As Boolean = True

        Dim mycommand As New SqlClient.SqlCommand
        mycommand.CommandText = "dbo.sp_checkPartnerNr"
        mycommand.CommandType = CommandType.StoredProcedure
        Dim mydatatable As New DataTable
        Dim mydataadapter As New SqlClient.SqlDataAdapter(mycommand)

        mycommand.Connection = ElneVex.Globals.conn.scoDBConnection
        Try

            ' The number arrives as a string but is sent as Int, so a non-numeric value fails in
            ' Fill and ends in the swallowed error that returns True.
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@partnerNr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, partnernr))
            mydataadapter.Fill(mydatatable)

            If mydatatable.Rows.Count > 0 Then
                result = True
            Else
                Dim myfrm As New frmDataReplikation(partnernr)
                myfrm.ShowDialog()

                If myfrm.DialogResult = Windows.Forms.DialogResult.OK Then
                    result = True
                Else
                    result = False
                End If
            End If

        Catch ex As Exception


        Finally
            mycommand.Dispose()
            mydataadapter.Dispose()
            mydatatable.Dispose()
        End Try

        Return result

    End Function

    ''' <summary>
    ''' Returns dokumentart_kundendossier from the first row for the document type. No row, an
    ''' error, or a NULL value that cannot be assigned to the String all leave "".
    ''' </summary>
    Function getDocArtByDocTypID(ByVal docTyp As Integer) As String

        Dim result As String = ""
        Dim mycommand As New SqlClient.SqlCommand
        mycommand.CommandText = "dbo.sp_getDocArt"
        mycommand.CommandType = CommandType.StoredProcedure
        Dim mydatatable As New DataTable
        Dim mydataadapter As New SqlClient.SqlDataAdapter(mycommand)

        mycommand.Connection = ElneVex.Globals.conn.scoDBConnection
        Try

            mycommand.Parameters.Add(New SqlClient.SqlParameter("@DokTyp", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, docTyp))
            mydataadapter.Fill(mydatatable)

            If mydatatable.Rows.Count > 0 Then
                result = mydatatable.Rows(0)("dokumentart_kundendossier")
            Else
                result = ""
            End If

        Catch ex As Exception


        Finally
            mycommand.Dispose()
            mydataadapter.Dispose()
            mydatatable.Dispose()
        End Try

        Return result

    End Function

    ''' <summary>
    ''' Returns True when the procedure returns rows for the id and dp value. An error, such as a
    ''' non-numeric dokid that cannot become the Int parameter, leaves the initial True.
    ''' </summary>
    Function checkDokID(ByVal dokid As String, ByVal dp As Integer) As Boolean
        Dim result As Boolean = True

        Dim mycommand As New SqlClient.SqlCommand
        mycommand.CommandText = "dbo.sp_checkDokID"
        mycommand.CommandType = CommandType.StoredProcedure
        Dim mydatatable As New DataTable
        Dim mydataadapter As New SqlClient.SqlDataAdapter(mycommand)

        mycommand.Connection = ElneVex.Globals.conn.scoDBConnection
        Try

            mycommand.Parameters.Add(New SqlClient.SqlParameter("@DokID", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokid))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@DP", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dp))
            mydataadapter.Fill(mydatatable)

            If mydatatable.Rows.Count > 0 Then
                result = True
            Else
                result = False
            End If


        Catch ex As Exception


        Finally
            mycommand.Dispose()
            mydataadapter.Dispose()
            mydatatable.Dispose()
        End Try

        Return result
    End Function

    Function Check_Versandfahigkeit(ByVal nrpar00 As Integer) As Boolean

        Dim mycommand As New SqlClient.SqlCommand

        mycommand.CommandText = "dbo.sp_check_versandfaehigkeit"
        mycommand.CommandType = CommandType.StoredProcedure
        Dim mydatatable As New DataTable
        Dim mydataadapter As New SqlClient.SqlDataAdapter(mycommand)

        mycommand.Connection = ElneVex.Globals.conn.scoDBConnection

        Try

            Globals.conn.OpenConnection()

            mycommand.Parameters.Add(New SqlClient.SqlParameter("@nrpar00", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, nrpar00))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@result", SqlDbType.VarChar, 22, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))


            mycommand.ExecuteNonQuery()

            If mycommand.Parameters("@result").Value = "1" Then
                Return True
            Else
                Return False
            End If

        Catch

        Finally
            Globals.conn.CloseConnection(True)
            mycommand.Dispose()
            mydataadapter.Dispose()
            mydatatable.Dispose()
        End Try


    End Function
    Function check_blv() As Boolean
        Dim mycommand As New SqlClient.SqlCommand

        mycommand.CommandText = "dbo.sp_edex_bl_check_blv"
        mycommand.CommandType = CommandType.StoredProcedure
        Dim mydatatable As New DataTable
        Dim mydataadapter As New SqlClient.SqlDataAdapter(mycommand)

        Try

            mycommand.Connection = ElneVex.Globals.conn.scoDBConnection

            mycommand.Parameters.Add(New SqlClient.SqlParameter("@nrpar00", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 0))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Globals.MitarbeiterNr))

            mycommand.Parameters.Add(New SqlClient.SqlParameter("@istblv", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@istkube", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))
            mydataadapter.Fill(mydatatable)
            If mycommand.Parameters("@istblv").Value = 1 Then Return True Else Return False
        Catch
        Finally
            mycommand.Dispose()
            mydataadapter.Dispose()
            mydatatable.Dispose()
        End Try

    End Function
    ''' <summary>
    ''' Returns the application data table for a row id and version, or Nothing after any error. The
    ''' version is sent as VarChar(4).
    ''' </summary>
    Function Get_Appldata(ByVal approwid As Integer, ByVal version As String) As DataTable
        Dim mycommand As New SqlClient.SqlCommand
        mycommand.CommandText = "dbo.sp_get_applikationsdaten"
        mycommand.CommandType = CommandType.StoredProcedure
        Dim mydatatable As New DataTable
        Dim mydataadapter As New SqlClient.SqlDataAdapter(mycommand)

        Try
            mycommand.Connection = ElneVex.Globals.conn.scoDBConnection

            mycommand.Parameters.Add(New SqlClient.SqlParameter("@approwid", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, approwid))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@version", SqlDbType.VarChar, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, version))
            mydataadapter.Fill(mydatatable)
            Return mydatatable
        Catch
        Finally
            mycommand.Dispose()
            mydataadapter.Dispose()
            mydatatable.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Connects the reporting component using the report user, password, server and database from
    ''' the application data row. It downloads the report file by number into the temporary folder
    ''' under Reportname, then shows it with the given parameters, title and parent form.
    ''' </summary>
    Function Generate_Report(ByVal ReportNr As Integer, ByVal Reportname As String, ByVal Params As String, ByVal WindowTitle As String, ByVal parentform As Form)
        Dim myreporting As New Reporting20.EDOKA_Reporting(Globals.Applikationsdaten.Rows(Globals.AppldataRow)("user_report").ToString, Globals.Applikationsdaten.Rows(Globals.AppldataRow)("passwort_report").ToString, Globals.Applikationsdaten.Rows(Globals.AppldataRow)("report_server").ToString, Globals.Applikationsdaten.Rows(Globals.AppldataRow)("report_db").ToString)
        Dim mydoc As New clsReporting_Dokumenttyp

        Dim myfolder As String = Globals.Applikationsdaten.Rows(Globals.AppldataRow)("pfad_temporaer_dokumente")

        mydoc.Get_DocumentFrom_DB("reportNr", ReportNr, "report", "reportfile", myfolder, Reportname)
        mydoc = Nothing

        myreporting.ShowMetaDataReport(Globals.Applikationsdaten.Rows(Globals.AppldataRow)("pfad_temporaer_dokumente").ToString, Reportname, Params, WindowTitle, parentform)

    End Function
    ''' <summary>
    ''' Reads one Param from Office_2010_Params on a separate connection built from
    ''' Globals.sConnectionString. paramNo is an Integer, so the concatenated SQL only ever contains
    ''' digits. On error, Return False is converted to the string "False".
    ''' </summary>
    Function Get_Office_2010_Param(ByVal paramNo As Integer) As String
        Dim myconnection As New SqlClient.SqlConnection
        Dim mydataadapter As New SqlClient.SqlDataAdapter("Select Param From Office_2010_Params where nreintrag=" + paramNo.ToString, myconnection)
        Dim mycommandbuilder As New SqlClient.SqlCommandBuilder(mydataadapter)
        Dim myds As New DataSet
        Dim myrow As DataRow

        Try

            myconnection.ConnectionString = Globals.sConnectionString
            myconnection.Open()


            mydataadapter.Fill(myds, "docs")

            myrow = myds.Tables(0).Rows(0)
            Return myrow(0)
        Catch ex As Exception
            Return False
        Finally
            mycommandbuilder = Nothing
            myds = Nothing
            mydataadapter = Nothing
            myconnection.Close()
            myconnection = Nothing
        End Try


    End Function
    ''' <summary>
    ''' Reads one entry from Office_2010.xml in the temporary folder, matching Type without regard
    ''' to case. With UseOffice2016 set, Word and Excel paths go through office2010_name and become
    ''' "" when the 2016 copy is missing. The macro library path is returned unchanged in both
    ''' modes, and unknown types give "".
    ''' </summary>
    Function XML_Param(ByVal Type As String) As String
        Dim myDoc As New XmlDocument()
        ' With XmlResolver set to Nothing, external entities and DTDs referenced in the file are
        ' not resolved.
        myDoc.XmlResolver = Nothing
        myDoc.Load(Globals.Applikationsdaten.Rows(Globals.AppldataRow)("pfad_temporaer_dokumente") + "Office_2010.xml")

        If Globals.UseOffice2016 Then
            Select Case UCase(Type)
                Case "WORD_1"
                    ' If an element is missing, SelectSingleNode returns Nothing and InnerText
                    ' throws. There is no Catch, so the caller receives the exception.
                    Return office2010_name(myDoc.SelectSingleNode("/Configuration/Word_1").InnerText)
                Case "WORD_2"
                    Return office2010_name(myDoc.SelectSingleNode("/Configuration/Word_2").InnerText)
                Case "WORD_3"
                    Return office2010_name(myDoc.SelectSingleNode("/Configuration/Word_3").InnerText)
                Case "WORD_4"
                    Return office2010_name(myDoc.SelectSingleNode("/Configuration/Word_4").InnerText)
                Case "EXCEL_1"
                    Return office2010_name(myDoc.SelectSingleNode("/Configuration/Excel_1").InnerText)
                Case "EXCEL_2"
                    Return office2010_name(myDoc.SelectSingleNode("/Configuration/Excel_2").InnerText)
                Case "EXCEL_3"
                    Return office2010_name(myDoc.SelectSingleNode("/Configuration/Excel_3").InnerText)
                Case "EXCEL_4"
                    Return office2010_name(myDoc.SelectSingleNode("/Configuration/Excel_4").InnerText)
                Case "TKBMAKROLIB"
                    Return myDoc.SelectSingleNode("/Configuration/QUAVARELMakroLib").InnerText
                Case Else
                    Return ""
            End Select
        Else
            Select Case UCase(Type)
                Case "WORD_1"
                    Return myDoc.SelectSingleNode("/Configuration/Word_1").InnerText
                Case "WORD_2"
                    Return myDoc.SelectSingleNode("/Configuration/Word_2").InnerText
                Case "WORD_3"
                    Return myDoc.SelectSingleNode("/Configuration/Word_3").InnerText
                Case "WORD_4"
                    Return myDoc.SelectSingleNode("/Configuration/Word_4").InnerText
                Case "EXCEL_1"
                    Return myDoc.SelectSingleNode("/Configuration/Excel_1").InnerText
                Case "EXCEL_2"
                    Return myDoc.SelectSingleNode("/Configuration/Excel_2").InnerText
                Case "EXCEL_3"
                    Return myDoc.SelectSingleNode("/Configuration/Excel_3").InnerText
                Case "EXCEL_4"
                    Return myDoc.SelectSingleNode("/Configuration/Excel_4").InnerText
                Case "TKBMAKROLIB"
                    Return myDoc.SelectSingleNode("/Configuration/QUAVARELMakroLib").InnerText
                Case Else
                    Return ""
            End Select
        End If

    End Function
    ''' <summary>
    ''' Deletes a document for an external reference in a fixed order: in-use check, status lookup,
    ''' archive check, deletion with a reason naming the reference, optional flag update, then a
    ''' cold status record. Errors end in one message box, and the connection is closed on every
    ''' path.
    ''' </summary>
    Function Delete_Doc(ByVal dokumentid As String, ByVal avq_auth_extl_ref As String)

        Try
            Dim old_stbn As Integer = 0
            ' With fnkt 3, Status_Dokumentbearbeitung returns False when the document is in use or
            ' the check failed. Deletion then stops without any further message here.
            If Not Globals.DivFnkt.Status_Dokumentbearbeitung(3, dokumentid, False, "") Then Exit Function

            Globals.Archivfnkt.Inkl_Bedingter_Retournierung = False

            'Statusnummer ermitteln
            ' Statusbezeichnungnr ermitteln
            Dim mycommand As New SqlClient.SqlCommand
            mycommand.CommandText = "dbo.sp_get_statusbezeichnungnr"
            mycommand.CommandType = CommandType.StoredProcedure
            mycommand.Connection = ElneVex.Globals.conn.scoDBConnection
            Globals.conn.OpenConnection()
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumentid))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@statusbezeichnungnr", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))
            mycommand.ExecuteNonQuery()
            ' old_stbn keeps the status from before the deletion, which the DokAnKundeVersant
            ' decision needs afterwards.
            old_stbn = mycommand.Parameters("@statusbezeichnungnr").Value
            ' Nur löschen, wenn bereits archiviert (in Bearbeitung darf nicht gelöscht werden)...
            If Not Globals.Archivfnkt.check_bereits_archiviert(dokumentid, True, old_stbn) Then
                ' When check_bereits_archiviert refuses, the command is disposed and the
                ' connection closed before leaving, so nothing is deleted.
                mycommand.Dispose()
                Globals.conn.CloseConnection(True)
                Exit Function
            End If

            ' The same command object is reused for the delete, so the status parameters must be
            ' cleared first.
            mycommand.Parameters.Clear()

            mycommand.CommandText = "dbo.SP_Dokument_delete"
            mycommand.CommandType = CommandType.StoredProcedure
            mycommand.Connection = ElneVex.Globals.conn.scoDBConnection
            Try
                Dim loeschgrund As String

                loeschgrund = "Autom. Löschung durch Avaloq - Avq_auth_extl_ref: " & avq_auth_extl_ref

                mycommand.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumentid))
                mycommand.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiter", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Globals.MitarbeiterNr))
                mycommand.Parameters.Add("@loeschgrund", loeschgrund)
                mycommand.ExecuteNonQuery()
            Catch oExc As Exception
                Throw New Exception("Dokument_Information_Wert::" & mycommand.CommandText & "::Error occured." & oExc.Message, oExc)
            Finally
                ' The follow-up steps in this Finally run even when the delete call failed. The
                ' wrapped exception continues to the outer Catch afterwards, unless a step here
                ' throws and replaces it.
                mycommand.Dispose()
                Globals.conn.CloseConnection(True)

                ' When checking is enabled, a status above -2 sets DokAnKundeVersant and -2 or
                ' lower clears it. When checking is disabled, the current global value is used as
                ' it is.
                If Globals.DokAnKundeVersantPruefen Then
                    If old_stbn > -2 Then
                        Globals.DokAnKundeVersant = True
                    Else
                        Globals.DokAnKundeVersant = False
                    End If
                End If

                If Globals.DokAnKundeVersant Then
                    Dim mycommand2 As New SqlClient.SqlCommand
                    mycommand2.CommandText = "dbo.SP_Dokument_updateinaktversant"
                    mycommand2.CommandType = CommandType.StoredProcedure
                    mycommand2.Connection = ElneVex.Globals.conn.scoDBConnection
                    Globals.conn.OpenConnection()
                    Try
                        mycommand2.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumentid))
                        mycommand2.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiter", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Globals.MitarbeiterNr))
                        mycommand2.ExecuteNonQuery()
                    Catch oExc As Exception
                        Throw New Exception("Dokument_Information_Wert::" & mycommand.CommandText & "::Error occured." & oExc.Message, oExc)
                    Finally
                        mycommand2.Dispose()
                        Globals.conn.CloseConnection(True)
                    End Try

                End If

                Dim myStatushandling As New Statushandling
                Dim mydatatable As DataTable

                ' The cold index and status numbers are read after the deletion and recorded with
                ' the marker "Alt".
                mydatatable = myStatushandling.get_coldindex_and_statusnr(dokumentid, False, False)
                Globals.Archivfnkt.insert_coldupdate_status(mydatatable, dokumentid, "Alt")
                myStatushandling.Dispose()
            End Try

        Catch ex As Exception
            MsgBox("Delete_Doc " & ex.Message)
        Finally
            Try
                Globals.conn.CloseConnection(True)
            Catch
            End Try
        End Try


    End Function
    Function CheckSA(ByVal Mitarbeiternr As Integer) As Boolean
        Dim mycommand As New SqlClient.SqlCommand
        Dim myadapter As New SqlClient.SqlDataAdapter(mycommand)

        mycommand.CommandText = "dbo.sp_check_doksa_dokmd"
        mycommand.CommandType = CommandType.StoredProcedure
        mycommand.Connection = ElneVex.Globals.conn.scoDBConnection
        Try
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Mitarbeiternr))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@fnkt", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 1))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@berechtigt", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))

            mycommand.Connection.Open()
            mycommand.ExecuteNonQuery()
            mycommand.Connection.Close()
            CheckSA = mycommand.Parameters("@berechtigt").Value

        Catch
            CheckSA = False
        Finally
            mycommand.Dispose()
            myadapter.Dispose()
        End Try

    End Function
    ''' <summary>
    ''' Works like CheckSA but with fnkt 2, and uses the same Boolean conversion and error rule.
    ''' </summary>
    Function CheckMD(ByVal Mitarbeiternr As Integer) As Boolean
        Dim mycommand As New SqlClient.SqlCommand
        Dim myadapter As New SqlClient.SqlDataAdapter(mycommand)

        mycommand.CommandText = "dbo.sp_check_doksa_dokmd"
        mycommand.CommandType = CommandType.StoredProcedure
        mycommand.Connection = ElneVex.Globals.conn.scoDBConnection
        Try
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Mitarbeiternr))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@fnkt", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 2))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@berechtigt", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))

            mycommand.Connection.Open()
            mycommand.ExecuteNonQuery()
            mycommand.Connection.Close()
            CheckMD = mycommand.Parameters("@berechtigt").Value

        Catch
            CheckMD = False
        Finally
            mycommand.Dispose()
            myadapter.Dispose()
        End Try

    End Function
    ''' <summary>
    ''' Maps partner type and document type setting to a code. BP or person with a both-types
    ''' setting give 1 or 2, and a matching single-type setting gives 0. A mismatch gives 3 (BP
    ''' partner, person-only type) or 4 (person partner, BP-only type). Other partner types match no
    ''' branch and return the default 0.
    ''' </summary>
    Function Check_Dokumentpaket_Erstellung(ByVal partnernr As Integer, ByVal dokumenttypnr As Integer) As Integer

        'Eine Erstellung ist erlaubt:
        'Bei Dokumenttyp BP und Status der Settingtabelle Nur BP
        'BP und Person 
        Dim retcode As Enum_BP_Person_Typ


        retcode = EDOKA_Partner_BP_Person_Dokument(2, 0, dokumenttypnr)

        If PartnerTyp(partnernr) = ENUM_Partnertyp.BP And retcode = Enum_BP_Person_Typ.BP_und_Person Then
            Return 1
        ElseIf PartnerTyp(partnernr) = ENUM_Partnertyp.Person And retcode = Enum_BP_Person_Typ.BP_und_Person Then
            Return 2
        ElseIf PartnerTyp(partnernr) = ENUM_Partnertyp.BP And retcode = Enum_BP_Person_Typ.Nur_BP Then
            Return 0
        ElseIf PartnerTyp(partnernr) = ENUM_Partnertyp.Person And retcode = Enum_BP_Person_Typ.Nur_Person Then
            Return 0
        ElseIf PartnerTyp(partnernr) = ENUM_Partnertyp.BP And retcode = Enum_BP_Person_Typ.Nur_Person Then
            Return 3
        ElseIf PartnerTyp(partnernr) = ENUM_Partnertyp.Person And retcode = Enum_BP_Person_Typ.Nur_BP Then
            Return 4
        End If

    End Function
    Function Is_Elektr_Kundendossier_Berechtigt(ByVal partnernr As Integer) As Boolean

        Dim mycommand As New SqlClient.SqlCommand
        Dim sStatus As Integer
        Dim bOk As Boolean = False

        With mycommand
            .CommandText = "dbo.[sp_elektr_dossier_berechtigt]"
            .CommandType = CommandType.StoredProcedure
            .Connection = ElneVex.Globals.conn.scoDBConnection

            Try
                .Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Globals.MitarbeiterNr))
                .Parameters.Add(New SqlClient.SqlParameter("@partnernr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, partnernr))
                .Parameters.Add(New SqlClient.SqlParameter("@berechtigt", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))
                Try
                    .Connection.Open()
                Catch
                End Try


                .ExecuteNonQuery()

                If .Parameters("@berechtigt").Value = 1 Then Return True Else Return False
            Catch
            Finally
                .Connection.Close()
                .Dispose()
            End Try
        End With
    End Function
    ''' <summary>
    ''' Uses the same permission pattern for a folder number, which defaults to 0. Errors show a
    ''' message and return False, and the Finally always closes the connection.
    ''' </summary>
    Function Dokart_Folder_Berechtigt(Optional ByVal Foldernr As Integer = 0) As Boolean

        Dim mycommand As New SqlClient.SqlCommand
        Dim sStatus As Integer
        Dim bOk As Boolean = False

        With mycommand
            .CommandText = "dbo.[sp_dokart_folder_berechtigt]"
            .CommandType = CommandType.StoredProcedure
            .Connection = ElneVex.Globals.conn.scoDBConnection

            Try
                .Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Globals.MitarbeiterNr))
                .Parameters.Add(New SqlClient.SqlParameter("@foldernr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Foldernr))

                .Parameters.Add(New SqlClient.SqlParameter("@berechtigt", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))
                Try
                    .Connection.Open()
                Catch
                End Try


                .ExecuteNonQuery()

                If .Parameters("@berechtigt").Value = 1 Then Return True Else Return False
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                .Connection.Close()
                .Dispose()
            End Try
        End With
    End Function

    Function RemoveXdata(ByVal Dokumenttypnr As Integer) As Boolean

        Dim mycommand As New SqlClient.SqlCommand
        Dim sStatus As Integer
        Dim bOk As Boolean = False

        With mycommand
            .CommandText = "dbo.[sp_xdata_remove]"
            .CommandType = CommandType.StoredProcedure
            .Connection = ElneVex.Globals.conn.scoDBConnection

            Try
                .Parameters.Add(New SqlClient.SqlParameter("@dokumenttypnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Dokumenttypnr))
                .Parameters.Add(New SqlClient.SqlParameter("@Resultat", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))
                Try
                    .Connection.Open()
                Catch
                End Try


                .ExecuteNonQuery()

                If .Parameters("@Resultat").Value = 1 Then Return True Else Return False
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                .Connection.Close()
                .Dispose()
            End Try
        End With

    End Function
    ''' <summary>
    ''' Loads settings rows from Office_2016_WindowNames into Globals.Office2010WatchFIles and
    ''' derives globals from them. Column 0 holds the parameter number and column 2 its text value.
    ''' Besides the numbers listed, rows 210 and 220 set Wordlib_Sleep_Savedata and Check_Doc_Timer.
    ''' </summary>
    Sub Get_Office2016_Params()
        'global param for use of office2016
        'Application Params DB
        '100 Allgemeines debug Messages
        '110 Office 2016 verwenden
        '120 Wartezeit PDF Konvertierung
        '130 Wartezeit Suchliste
        '140 maximaler Suchversuch
        '150 force Notfound Verhalten
        '160 force Notfound Verhalten Anzahl mal
        '170 force Watch Message
        '180 use Olibfile
        '190 ProblemDokumentZwingend
        '200 Wordlib_Sleep

        'Standard Wert
        Globals.UseOffice2016 = False
        Globals.Office2016Debug = False '100
        ' The rows are cleared first so repeated calls do not pile up. This requires the global
        ' table to exist already.
        Globals.Office2010WatchFIles.Rows.Clear()


        Dim mycommand As New SqlClient.SqlCommand
        Dim mydatatable As New DataTable
        Dim mydataadapter As New SqlClient.SqlDataAdapter(mycommand)

        mycommand.CommandText = "select * from Office_2016_WindowNames"
        mycommand.CommandType = CommandType.Text
        mycommand.Connection = ElneVex.Globals.conn.scoDBConnection

        Try
            mydataadapter.Fill(Globals.Office2010WatchFIles)
            ' A successful load turns UseOffice2016 on only provisionally. An empty table, or the
            ' value in row 110, decides the final setting below.
            Globals.UseOffice2016 = True
        Catch ex As Exception
            Globals.UseOffice2016 = False
        Finally
            If Globals.Office2010WatchFIles.Rows.Count < 1 Then Globals.UseOffice2016 = False

            For Each dr As DataRow In Globals.Office2010WatchFIles.Rows
                ' The number checks are late-bound, and rows are processed in table order, so when
                ' a number appears twice the last row wins.
                If dr.Item(0) = 100 Then
                    If dr.Item(2) = "True" Then Globals.Office2016Debug = True
                End If
                If dr.Item(0) = 110 Then
                    If dr.Item(2) = "True" Then Globals.UseOffice2016 = True Else Globals.UseOffice2016 = False
                End If
                If dr.Item(0) = 120 Then
                    Try
                        ' Only parameter 120 has a fallback (6000) for a non-numeric value. A bad
                        ' value in 130, 140, 200, 210 or 220 throws out of this Finally, skipping
                        ' the remaining rows and the disposal below.
                        Globals.PDFWaitTime = CInt(dr.Item(2))
                    Catch
                        Globals.PDFWaitTime = 6000
                    End Try

                End If
                If dr.Item(0) = 130 Then
                    Globals.wait_after_searchlist = CInt(dr.Item(2))

                End If
                If dr.Item(0) = 140 Then
                    Globals.try_count_search = CInt(dr.Item(2))
                End If
                If dr.Item(0) = 150 Then
                    Globals.force_not_found = UCase(dr.Item(2)) = "TRUE"
                End If
                If dr.Item(0) = 160 Then
                    ' force_not_found_count receives the upper-cased text, which is converted to
                    ' the field's type when assigned.
                    Globals.force_not_found_count = UCase(dr.Item(2))
                End If
                If dr.Item(0) = 170 Then
                    Globals.Force_Watch_Message = UCase(dr.Item(2)) = "TRUE"
                End If
                If dr.Item(0) = 180 Then
                    Globals.UseOlibFile = UCase(dr.Item(2)) = "TRUE"
                End If
                If dr.Item(0) = 190 Then
                    Globals.ProblemDokumentZwingend = UCase(dr.Item(2)) = "TRUE"
                End If
                If dr.Item(0) = 200 Then
                    Globals.Wordlib_Sleep = CInt(dr.Item(2))
                End If
                If dr.Item(0) = 210 Then
                    Globals.Wordlib_Sleep_Savedata = CInt(dr.Item(2))
                End If
                If dr.Item(0) = 220 Then
                    Globals.Check_Doc_Timer = CInt(dr.Item(2))
                End If

            Next
            mycommand.Dispose()
            mydataadapter.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Rewrites a path to the same file in a "2016" subfolder and returns it only if that file
    ''' exists, otherwise "". Example: "C:\T\a.dotm" becomes "C:\T\2016\a.dotm".
    ''' </summary>
    Function office2010_name(ByVal fn As String) As String
        Dim extension As String
        extension = System.IO.Path.GetExtension(fn)

        Dim filepath As String = System.IO.Path.GetDirectoryName(fn) & "\2016\" & System.IO.Path.GetFileNameWithoutExtension(fn)
        filepath = filepath & extension
        If System.IO.File.Exists(filepath) Then Return filepath Else Return ""
    End Function
    Function Check_SourceApplication(ByVal SourceApplication As String) As Boolean

        Dim mycommand As New SqlClient.SqlCommand
        Dim sStatus As Integer
        Dim bOk As Boolean = False

        With mycommand
            .CommandText = "dbo.[sp_check_Avaloq_SourceApplication]"
            .CommandType = CommandType.StoredProcedure
            .Connection = ElneVex.Globals.conn.scoDBConnection

            Try
                .Parameters.Add(New SqlClient.SqlParameter("@SourceApplication", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, SourceApplication))
                .Parameters.Add(New SqlClient.SqlParameter("@Resultat", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))
                Try
                    .Connection.Open()
                Catch
                End Try


                .ExecuteNonQuery()

                If .Parameters("@Resultat").Value = 1 Then Return True Else Return False
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                .Connection.Close()
                .Dispose()
            End Try
        End With
    End Function
    Function Insert_Notiz(ByVal dokumentid As String, ByVal Notiz As String)

        Dim mycommand As New SqlClient.SqlCommand
        Dim sStatus As Integer
        Dim bOk As Boolean = False

        With mycommand
            .CommandText = "dbo.[sp_insert_notiz]"
            .CommandType = CommandType.StoredProcedure
            .Connection = ElneVex.Globals.conn.scoDBConnection

            Try
                .Parameters.Add(New SqlClient.SqlParameter("@fnkt", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 0))
                .Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumentid))
                .Parameters.Add(New SqlClient.SqlParameter("@notiz", SqlDbType.VarChar, 1024, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Notiz))
                .Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Globals.MitarbeiterNr))
                .Parameters.Add(New SqlClient.SqlParameter("@result", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))
                Try
                    .Connection.Open()
                Catch
                End Try


                .ExecuteNonQuery()

            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                .Connection.Close()
                .Dispose()
            End Try
        End With
    End Function
    Function Check_Insert_Notiz(ByVal dokumentid As String, ByVal Notiz As String) As Boolean

        Dim mycommand As New SqlClient.SqlCommand
        Dim sStatus As Integer
        Dim bOk As Boolean = False

        With mycommand
            .CommandText = "dbo.[sp_insert_notiz]"
            .CommandType = CommandType.StoredProcedure
            .Connection = ElneVex.Globals.conn.scoDBConnection

            Try
                .Parameters.Add(New SqlClient.SqlParameter("@fnkt", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 1))
                .Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, ""))
                .Parameters.Add(New SqlClient.SqlParameter("@notiz", SqlDbType.VarChar, 1024, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, ""))
                .Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 0))
                .Parameters.Add(New SqlClient.SqlParameter("@result", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))
                Try
                    .Connection.Open()
                Catch
                End Try


                .ExecuteNonQuery()

                If .Parameters("@Result").Value = 1 Then Return True Else Return False
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                .Connection.Close()
                .Dispose()
            End Try
        End With
    End Function
    Function Delete_Registry_for_current_user() As Boolean

        Dim mycommand As New SqlClient.SqlCommand
        Dim sStatus As Integer
        Dim bOk As Boolean = False

        With mycommand
            .CommandText = "dbo.[sp_del_registry]"
            .CommandType = CommandType.StoredProcedure
            .Connection = ElneVex.Globals.conn.scoDBConnection

            Try
                .Parameters.Add(New SqlClient.SqlParameter("@fnkt", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 1))
                .Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Globals.MitarbeiterNr))
                .Parameters.Add(New SqlClient.SqlParameter("@result", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))
                Try
                    .Connection.Open()
                Catch
                End Try


                .ExecuteNonQuery()

                If .Parameters("@Result").Value = 1 Then Return True Else Return False
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                .Connection.Close()
                .Dispose()
            End Try
        End With
    End Function
    ''' <summary>
    ''' With fnkt 2 the procedure returns rows holding Registrykey paths, and each one is deleted
    ''' with all its subkeys under HKEY_CURRENT_USER. A key that is missing or cannot be deleted is
    ''' skipped silently.
    ''' </summary>
    Function Delete_Registry()

        Dim mycommand As New SqlClient.SqlCommand
        Dim sStatus As Integer
        Dim bOk As Boolean = False

        Dim mydataTable As New DataTable
        Dim myDataAdapter As New SqlClient.SqlDataAdapter(mycommand)

        With mycommand
            .CommandText = "dbo.[sp_del_registry]"
            .CommandType = CommandType.StoredProcedure
            .Connection = ElneVex.Globals.conn.scoDBConnection

            Try
                .Parameters.Add(New SqlClient.SqlParameter("@fnkt", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 2))
                .Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Globals.MitarbeiterNr))
                .Parameters.Add(New SqlClient.SqlParameter("@result", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))
                Try
                    .Connection.Open()
                Catch ex As Exception
                End Try


                myDataAdapter.Fill(mydataTable)
                Dim r As DataRow
                For Each r In mydataTable.Rows
                    Try
                        My.Computer.Registry.CurrentUser.DeleteSubKeyTree(r("Registrykey"))
                    Catch
                    End Try
                Next
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                mydataTable.Dispose()
                myDataAdapter.Dispose()
                .Connection.Close()
                .Dispose()
            End Try
        End With
    End Function
    Function Check_Connectionchange(ByVal tgnummer As String) As String

        Dim mycommand As New SqlClient.SqlCommand
        Dim sStatus As Integer
        Dim bOk As Boolean = False

        With mycommand
            .CommandText = "dbo.[sp_check_Connectionchange]"
            .CommandType = CommandType.StoredProcedure
            .Connection = ElneVex.Globals.conn.scoDBConnection

            Try
                .Parameters.Add(New SqlClient.SqlParameter("@tgnummer", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, tgnummer))
                .Parameters.Add(New SqlClient.SqlParameter("@Resultat", SqlDbType.VarChar, 1024, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, ""))
                .Parameters.Add(New SqlClient.SqlParameter("@mitfrage", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))
                .Parameters.Add(New SqlClient.SqlParameter("@frage", SqlDbType.VarChar, 1024, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, ""))
                Try
                    .Connection.Open()
                Catch
                End Try


                .ExecuteNonQuery()

                If Not .Parameters("@Resultat").Value = "" Then
                    If .Parameters("@mitfrage").Value = 1 Then
                        Dim antwort As MsgBoxResult
                        antwort = MsgBox(.Parameters("@Frage").Value, MsgBoxStyle.Question + MsgBoxStyle.YesNo, Nothing)
                        If antwort = MsgBoxResult.Yes Then
                            Return .Parameters("@Resultat").Value
                        Else
                            Return ""
                        End If

                    Else
                        Return .Parameters("@Resultat").Value
                    End If

                End If
                Return .Parameters("@Resultat").Value

            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                .Connection.Close()
                .Dispose()
            End Try
        End With
    End Function

    Public Function Check_Dokumenterstellung(ByVal Funktion As Integer, ByVal dokumenttypnr As Integer, ByVal partner As Integer) As Integer
        Dim mycommand As New SqlClient.SqlCommand

        mycommand.CommandText = "dbo.sp_dokument_Erstrellung_Pruefung"
        mycommand.CommandType = CommandType.StoredProcedure
        mycommand.Connection = ElneVex.Globals.conn.scoDBConnection
        ' The connection is opened before the Try, so an error here reaches the caller directly
        ' and the Finally does not run.
        Globals.conn.OpenConnection()
        Try

            mycommand.Parameters.Add(New SqlClient.SqlParameter("@funktion", SqlDbType.Int, 42, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Funktion))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@dokumenttyp", SqlDbType.Int, 42, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumenttypnr))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@partnernr", SqlDbType.Int, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, partner))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiter", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Globals.MitarbeiterNr))

            mycommand.Parameters.Add(New SqlClient.SqlParameter("@retvalue", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@retmessage", SqlDbType.VarChar, 255, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, ""))
            mycommand.Parameters.Add(New SqlClient.SqlParameter("@rettitle", SqlDbType.VarChar, 255, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, ""))


            mycommand.ExecuteNonQuery()
            Dim Titel As String = mycommand.Parameters("@rettitle").Value
            Select Case mycommand.Parameters("@retvalue").Value
                Case 1
                    MsgBox(mycommand.Parameters("@retmessage").Value, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, Nothing)
                    Return 1
                Case 2
                    MsgBox(mycommand.Parameters("@retmessage").Value, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, Nothing)
                    Return 2
                Case 3
                    If MsgBox(mycommand.Parameters("@retmessage").Value, MsgBoxStyle.Question + MsgBoxStyle.YesNo, Titel) = MsgBoxResult.Yes Then
                        Return 1
                    Else
                        Return 2
                    End If
                Case Else
                    Return 0
            End Select
        Catch
            Check_Dokumenterstellung = 1
        Finally
            mycommand.Dispose()
            Globals.conn.CloseConnection(True)
        End Try

        Return Check_Dokumenterstellung
    End Function
    ''' <summary>
    ''' Reads beschreibung of plugin parameter 2 on a separate connection. No row, or any other
    ''' error, returns "".
    ''' </summary>
    Function EDOKA2Mail_Get_Path_To_Exec() As String
        Dim myconnection As New SqlClient.SqlConnection
        Dim mydataadapter As New SqlClient.SqlDataAdapter("Select  beschreibung from pluginparameter where pluginparamnr=2", myconnection)
        Dim mycommandbuilder As New SqlClient.SqlCommandBuilder(mydataadapter)

        Dim myds As New DataSet


        Try

            myconnection.ConnectionString = Globals.sConnectionString
            myconnection.Open()


            mydataadapter.Fill(myds, "params")


            EDOKA2Mail_Get_Path_To_Exec = myds.Tables(0).Rows(0)(0)

        Catch ex As Exception
            Return ""
        Finally
            myconnection.Close()
            myconnection.Dispose()
        End Try


    End Function

    ''' <summary>
    ''' Returns True when at least one override row exists for the document type; errors return
    ''' False. dokumenttypnr is an Integer, so the concatenated SQL only ever contains digits.
    ''' </summary>
    Function BC_Uebersteuerung(ByVal dokumenttypnr As Integer) As Boolean
        Dim myconnection As New SqlClient.SqlConnection
        Dim mydataadapter As New SqlClient.SqlDataAdapter("Select count(*) from dokumenterstellung_bc_normal_uebersteuerung where  dokumenttypnr=" + dokumenttypnr.ToString, myconnection)
        Dim mycommandbuilder As New SqlClient.SqlCommandBuilder(mydataadapter)
        Dim myds As New DataSet
        Try

            myconnection.ConnectionString = Globals.sConnectionString
            myconnection.Open()


            mydataadapter.Fill(myds, "params")
            If myds.Tables(0).Rows(0)(0) > 0 Then Return True Else Return False
        Catch ex As Exception
            Return False
        Finally
            mycommandbuilder = Nothing
            myds = Nothing
            mydataadapter = Nothing
            myconnection.Close()
            myconnection = Nothing
        End Try
    End Function

#End Region

End Class
End Namespace
