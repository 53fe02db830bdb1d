' Shows one partner's document dossier as a grid bound to a table loaded by stored procedure, next
' to two trees: one filters the grid by document type, the other lists the whole dossier, the
' documents not yet handed out, and one node per handout delivery. Load_Data fills the shared
' table IntDT, sets the toolbar buttons from check_blv, rebuilds the dossier tree and reselects
' the node whose tag was kept in savetag. Selecting a dossier node runs get_nodedata, which splits
' the node tag into tnalnr, tnstatus and tndokid, narrows the grid with a DataView over IntDT and
' enables the context-menu items that the delivery status allows. Those menu actions pass the
' parsed values to the frmbla instance and then call Load_Data again. The doupdate flags stop the
' two trees from re-triggering each other's selection handlers, and mnu_mfDruck_Click collects
' grid rows into print requests.
Imports System.Data.SqlClient
Imports QUAVARELLib.Errorhandling
Imports UtilityLibrary
Imports EDOKALib.BusinessFacade
Imports EDOKALib.Common
Imports ElneVex.Globals
Public Class frmBLDossier
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Delivery number to preselect on load; when nonzero, BLDossier_Load searches the dossier tree
    ''' for a node whose tag starts with this number followed by a colon.
    ''' </summary>
    Private m_auslieferungnr As Integer = 0

    Public Property Auslieferungnr() As Integer
        Get
            Return Me.m_auslieferungnr
        End Get
        Set(ByVal value As Integer)
            Me.m_auslieferungnr = value
        End Set
    End Property

    Private M_Nrpar00 As Integer

    Public Property NRPar00() As Integer
        Get
            Return Me.M_Nrpar00
        End Get
        Set(ByVal Value As Integer)
            Me.M_Nrpar00 = Value
        End Set
    End Property

    Private m_Partnerkurzbezeichnung As String

    Public Property Partnerkurzbezeichnung() As String
        Get
            Return Me.m_Partnerkurzbezeichnung
        End Get
        Set(ByVal value As String)
            Me.m_Partnerkurzbezeichnung = value
        End Set
    End Property

    ''' <summary>
    ''' The partner's full document table. The grid is bound either to this table or to a DataView
    ''' over it, depending on the selected dossier node, and mnuPrint_Click hands it to the print
    ''' dialog.
    ''' </summary>
    Private IntDT As New DataTable
    ''' <summary>
    ''' A value of 0 means no profile was given by the caller; BLDossier_Load then asks the database
    ''' for the standard profile.
    ''' </summary>
    Private m_Profilnr As Integer

    Public Property Profilnr() As Integer
        Get
            Return Me.m_Profilnr
        End Get
        Set(ByVal value As Integer)
            Me.m_Profilnr = value
        End Set
    End Property

    ''' <summary>
    ''' Guard flags between the two trees. doupdate False makes the dossier tree's handlers skip
    ''' get_nodedata while a TDokart handler moves its selection to the root. doupdate1 False makes
    ''' the TDokart handlers leave the dossier tree alone while a dossier handler moves TDokart to
    ''' its root. Without them, each selection change would bounce back into the other tree.
    ''' </summary>
    Dim doupdate As Boolean = True, doupdate1 As Boolean = True

    ''' <summary>
    ''' The order matters here: the profile is resolved before Load_Data runs, and the delivery
    ''' search runs only after Load_Data has built the tree it searches.
    ''' </summary>
    Private Sub BLDossier_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Profilnr = 0 Then
            ' An exception inside get_standardprofil falls through to the function's default
            ' result, so Profilnr stays 0 in that case.
            Profilnr = get_standardprofil()
        End If

        ' Besides returning the short name for the title, this call stores it in
        ' Partnerkurzbezeichnung for the toolbar dialogs.
        Me.Text = Me.Text & get_partnerkurzebezeichnung()
        TDokart.ExpandAll()
        Load_Data()

        Dim mynode As TreeNode = New TreeNode
        If Not Auslieferungnr = 0 Then
            Dim myNode1 As TreeNode = New TreeNode
            Dim myNode2 As TreeNode = New TreeNode

            ' The trailing colon makes the prefix match exact on the delivery number. For example,
            ' number 12 searches "12:", which matches the tag "12:2:…" but not "123:4:…". The
            ' result comes back through the found and foundnode fields.
            Searchnode1(tvdossier, Auslieferungnr & ":", 0)
            If found = True Then
                Me.tvdossier.SelectedNode = foundnode
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds everything from the database. The grid is disabled while the table and tree are
    ''' replaced, and the tree is refilled inside BeginUpdate/EndUpdate, so neither shows half-built
    ''' state.
    ''' </summary>
    Private Sub Load_Data()
        DokList.Enabled = False
        ' get_Dokumente also shows or hides btnfilter from its @filter output, so the button
        ' follows each reload.
        IntDT = get_Dokumente()      'die Werte für das Grid einlesen
        DokList.DataSource = IntDT

        'Spaltentitel dem aktuellen Benutzerprofil anpassen
        DivFnkt.SpaltenTitel_Aktualisieren(DokList, IntDT, "bldossier")

        ' Button indexes match ToolBar1_ButtonClick: 1 prints, 2 opens customer parameters, 3
        ' opens the assignment dialog. Result 1 shows print and parameters, 2 shows only
        ' assignment, 0 hides all three. check_blv yields 0 whenever none of its branches returns,
        ' because that is an Integer function's default.
        Select Case check_blv()
            Case 0
                ToolBar1.Buttons(1).Visible = False
                ToolBar1.Buttons(2).Visible = False
                ToolBar1.Buttons(3).Visible = False
            Case 1
                ToolBar1.Buttons(1).Visible = True
                ToolBar1.Buttons(2).Visible = True
                ToolBar1.Buttons(3).Visible = False
            Case 2
                ToolBar1.Buttons(1).Visible = False
                ToolBar1.Buttons(2).Visible = False
                ToolBar1.Buttons(3).Visible = True
        End Select
        ' Putting TDokart back on its first node can fire TDokart_AfterSelect. That handler's own
        ' Try/Catch covers the dossier tree being in any state at this point.
        Me.TDokart.SelectedNode = TDokart.Nodes(0)
        Me.tvdossier.BeginUpdate()
        Me.tvdossier.Nodes.Clear()
        Dim Dt_auslieferungen As DataTable = New DataTable
        Dim myThemeNode As TreeNode = New TreeNode
        Dim myNode1 As TreeNode = New TreeNode

        ' Three fixed nodes: the full dossier as root, with "not handed out" and "handouts" as its
        ' children. Their tags "System : -1", "-2" and "-3" are the keys get_nodedata switches on.
        myThemeNode = Me.tvdossier.Nodes.Add("Vollständiges Dossier")
        myThemeNode.Tag = "System : -1"
        ' Image 0 is the normal icon and image 4 the selected one; the delivery nodes below use
        ' the same pair.
        myThemeNode.SelectedImageIndex = 4
        myThemeNode.ImageIndex = 0
        myNode1 = myThemeNode.Nodes.Add("nicht ausgehändigt")
        myNode1.Tag = "System : -2"
        myNode1.SelectedImageIndex = 4
        myNode1.ImageIndex = 0
        myNode1 = myThemeNode.Nodes.Add("Aushändigungen")
        myNode1.Tag = "System : -3"
        myNode1.SelectedImageIndex = 4
        myNode1.ImageIndex = 0
        ' myNode1 still refers to the "Aushändigungen" node here, so every delivery row becomes a
        ' child of that node.
        Dt_auslieferungen = get_auslieferungen_des_partners()
        Dim mutdat As DateTime = New DateTime
        Dim i As Integer
        mutdat = Nothing
        For i = 0 To Dt_auslieferungen.Rows.Count - 1
            mutdat = CType(Dt_auslieferungen.Rows(i).Item("mutiert_am"), DateTime)
            ' The label is the change date as dd.MM.yy, the status text and the blv column in
            ' parentheses. The string concatenation relies on these columns being non-null.
            myThemeNode = myNode1.Nodes.Add(Format(mutdat, "dd.MM.yy") + " " + Dt_auslieferungen.Rows(i).Item("Statusbezeichnung") + " (" + Dt_auslieferungen.Rows(i).Item("blv") + ")")
            ' The tag has the form "delivery:status:receipt document id", for example "42:2:Q1".
            ' Str puts a leading space before positive numbers, which LTrim removes. get_nodedata
            ' later reads these three fields by position after splitting on colons.
            myThemeNode.Tag = LTrim(Str(Dt_auslieferungen.Rows(i).Item("AUSLIEFERUNGNR"))) & ":" & LTrim(Str(Dt_auslieferungen.Rows(i).Item("status")) + ":" + Dt_auslieferungen.Rows(i).Item("dokumentid_quittung"))
            myThemeNode.ImageIndex = 0
            myThemeNode.SelectedImageIndex = 4
        Next i
        Try
            ' Selecting the root fires tvdossier_AfterSelect, which binds the grid to the full
            ' table. The Catch covers a tree without nodes.
            Me.tvdossier.SelectedNode = Me.tvdossier.Nodes(0)
        Catch
        End Try
        Me.tvdossier.ExpandAll()
        ' savetag holds the tag of the node last clicked or right-clicked. Searching for it
        ' reselects the same delivery after a reload, so a menu action leaves the user on the node
        ' they acted on.
        DivFnkt.Searchnode(Me.tvdossier, savetag, 4)
        If DivFnkt.found = True Then
            Try
                Me.tvdossier.SelectedNode = Globals.DivFnkt.FoundNode
                Me.tvdossier.SelectedNode.ExpandAll()
            Catch
            End Try
        End If
        DokList.Enabled = True
        Me.tvdossier.EndUpdate()
    End Sub

    ''' <summary>
    ''' Buttons are identified by position in the toolbar: 0 closes, 1 prints through
    ''' mnuPrint_Click, 2 opens the customer parameter dialog for this partner, 3 opens the
    ''' assignment dialog, 4 reloads.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0
                Me.Close()
            Case 1
                mnuPrint_Click(sender, e)
            Case 2
                Dim frmKundenparameter As New frmblkundenparameter
                frmKundenparameter.txtPartner.Text = Me.Partnerkurzbezeichnung
                frmKundenparameter.NRPar00 = Me.NRPar00
                frmKundenparameter.ShowDialog()
            Case 3
                ' The assignment dialog is disposed once it closes. The grid is not reloaded here;
                ' toolbar button 4 does that.
                Dim frmZuweisen As New frmBLDossierzuweisen
                frmZuweisen.ShowDialog()
                frmZuweisen.Dispose()
            Case 4
                Call Load_Data()
        End Select
    End Sub

    ''' <summary>
    ''' Filters the grid's dokumentart column by the text of the chosen node. The root text
    ''' "Banklagernd-Dossier" clears the filter, and any other text keeps the current filter.
    ''' Afterwards the dossier tree is moved to its root without running get_nodedata.
    ''' </summary>
    Private Sub TDokart_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TDokart.AfterSelect
        Try
            Select Case Me.TDokart.SelectedNode.Text
                Case "Banklagernd-Dossier"
                    Me.DokList.Columns("dokumentart").FilterText = ""
                Case "EDOKA-Verträge"
                    Me.DokList.Columns("dokumentart").FilterText = "EDOKA-Verträge"
                Case "EDOKA-BCK-Dokumente"
                    Me.DokList.Columns("dokumentart").FilterText = "EDOKA-BCK-Dokumente"
                Case "EDOKA-Korrespondenz"
                    Me.DokList.Columns("dokumentart").FilterText = "EDOKA-Korrespondenz"
                Case "HOST-Dokumente"
                    Me.DokList.Columns("dokumentart").FilterText = "HOST-Dokumente"
            End Select
            ' With doupdate False, the tvdossier_AfterSelect raised by the next line skips its
            ' reload.
            doupdate = False
            ' doupdate1 is False only while a dossier-tree handler is itself changing TDokart. In
            ' that case the dossier selection must stay where the user put it.
            If doupdate1 = True Then
                Me.tvdossier.SelectedNode = Me.tvdossier.Nodes(0)
            End If
            doupdate = True
        Catch
        End Try

    End Sub
    ''' <summary>
    ''' Returns one row per delivery of the partner, with the columns Load_Data reads for node
    ''' labels and tags. On an error it traces the message and returns an empty table, so Load_Data
    ''' then builds only the three fixed nodes.
    ''' </summary>
    Private Function get_auslieferungen_des_partners() As DataTable
        Dim objCommand As New SqlCommand
        objCommand.CommandText = "dbo.sp_edex_bl_get_auslieferungen_des_partners"
        objCommand.CommandType = CommandType.StoredProcedure
        Dim myDT As New DataTable
        Dim myAdapter As New SqlDataAdapter(objCommand)
        Try
            objCommand.Connection = conn.scoDBConnection
            ' The long SqlParameter constructor also sets nullability, precision, scale, source
            ' column and row version. For a stored procedure call only the name, type, size,
            ' direction and value matter.
            objCommand.Parameters.Add(New SqlParameter("@nrpar00", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Me.NRPar00))
            ' SqlDataAdapter.Fill opens the connection if it is closed and closes it again
            ' afterwards, so no explicit Open is needed.
            myAdapter.Fill(myDT)
            Return myDT
        Catch ex As Exception
            TraceHelper.Msg("EDOKALib.ElneVex.frmBLDossier.get_auslieferungen_des_partners", ex.Message & " " & ex.StackTrace, System.Diagnostics.TraceLevel.Error)
            Return New DataTable

        Finally
            objCommand.Dispose()
            myAdapter.Dispose()
            myDT.Dispose()
        End Try
    End Function
    Private Function get_standardprofil() As Integer
        Dim objCommand As New SqlCommand
        objCommand.CommandText = "dbo.sp_edex_bl_get_standardprofil"
        objCommand.CommandType = CommandType.StoredProcedure
        Dim myDT As New DataTable
        Dim myAdapter As New SqlDataAdapter(objCommand)
        Try
            objCommand.Connection = conn.scoDBConnection
            objCommand.Parameters.Add(New SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MitarbeiterNr))
            objCommand.Parameters.Add(New SqlParameter("@profilnr", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))
            myAdapter.Fill(myDT)
            ' Output parameters are filled only after the result reader is closed, which Fill has
            ' done by this point.
            Return CType(objCommand.Parameters("@profilnr").Value, Integer)
        Catch ex As Exception

        Finally
            objCommand.Dispose()
            myAdapter.Dispose()
            myDT.Dispose()
        End Try
    End Function
    Private Function get_Dokumente() As DataTable
        Dim objCommand As New SqlCommand
        objCommand.CommandText = "dbo.sp_edex_bl_get_dossier"
        objCommand.CommandType = CommandType.StoredProcedure
        Dim myDT As New DataTable
        Dim myAdapter As New SqlDataAdapter(objCommand)
        Try
            objCommand.Connection = conn.scoDBConnection
            objCommand.Parameters.Add(New SqlParameter("@nrpar00", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Me.NRPar00))
            objCommand.Parameters.Add(New SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MitarbeiterNr))
            objCommand.Parameters.Add(New SqlParameter("@filter", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))
            myAdapter.Fill(myDT)
            ' The parameter value is an Object, so this comparison is resolved at run time.
            If objCommand.Parameters("@filter").Value = 0 Then
                Me.btnfilter.Visible = False
            Else
                Me.btnfilter.Visible = True
            End If
            Return myDT
        Catch ex As Exception

        Finally
            objCommand.Dispose()
            myAdapter.Dispose()
            myDT.Dispose()
        End Try
    End Function
    Private Function get_partnerkurzebezeichnung() As String
        Dim objCommand As New SqlCommand
        objCommand.CommandText = "dbo.sp_edex_bl_get_bkpar00"
        objCommand.CommandType = CommandType.StoredProcedure
        Dim myDT As New DataTable
        Dim myAdapter As New SqlDataAdapter(objCommand)
        Try
            objCommand.Connection = conn.scoDBConnection
            objCommand.Parameters.Add(New SqlParameter("@nrpar00", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Me.NRPar00))
            objCommand.Parameters.Add(New SqlParameter("@bkpar00", SqlDbType.VarChar, 255, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, ""))
            myAdapter.Fill(myDT)
            Me.Partnerkurzbezeichnung = CType(objCommand.Parameters("@bkpar00").Value, String)
            Return Me.Partnerkurzbezeichnung
        Catch ex As Exception

        Finally
            objCommand.Dispose()
            myAdapter.Dispose()
            myDT.Dispose()
        End Try
    End Function
    Private Function check_blv() As Integer
        Dim objCommand As New SqlCommand
        objCommand.CommandText = "dbo.sp_edex_bl_check_blv"
        objCommand.CommandType = CommandType.StoredProcedure
        Dim myDT As New DataTable
        Dim myAdapter As New SqlDataAdapter(objCommand)
        Try
            objCommand.Connection = conn.scoDBConnection
            objCommand.Parameters.Add(New SqlParameter("@nrpar00", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Me.NRPar00))
            objCommand.Parameters.Add(New SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MitarbeiterNr))
            objCommand.Parameters.Add(New SqlParameter("@istblv", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))
            objCommand.Parameters.Add(New SqlParameter("@istkube", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))
            myAdapter.Fill(myDT)
            ' And evaluates both sides, which makes no difference here because both are plain
            ' parameter reads.
            If objCommand.Parameters("@istblv").Value = 0 And objCommand.Parameters("@istkube").Value = 0 Then
                Return 0
            ElseIf objCommand.Parameters("@istblv").Value = 1 Then
                Return 1
            ElseIf objCommand.Parameters("@istkube").Value = 1 Then
                Return 2
            End If
        Catch ex As Exception

        Finally
            objCommand.Dispose()
            myAdapter.Dispose()
            myDT.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Ids starting with "OFFEDK" open through DivFnkt.ShowDoc. All others are handled as HOST
    ''' documents, and the creation date and document kind are placed in DivFnkt fields before
    ''' ShowColdDocHost is called.
    ''' </summary>
    Private Sub MnuShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuShow.Click
        ' UCase makes this prefix test case-insensitive, unlike the prefix tests in
        ' MnuIndexInfo_Click and mnu_mfDruck_Click.
        If UCase(Microsoft.VisualBasic.Left(Me.DokList.Columns("dokumentid").Value, 6)) = "OFFEDK" Then
            Call DivFnkt.ShowDoc(CType(Me.DokList.Columns("dokumentid").Value, String), Me)
        Else
            Dim nr1 As String = Me.DokList.Columns("nrpar00").Text
            ' Left-pads the partner number with zeros to nine characters, so "12345" becomes
            ' "000012345"; numbers of nine or more characters stay as they are.
            Do Until Microsoft.VisualBasic.Len(nr1) >= 9
                nr1 = "0" & nr1
            Loop
            DivFnkt.Erstellungsdatum = Me.DokList.Columns("Erstelltam").Text
            DivFnkt.Belegart = "HOST"
            Call DivFnkt.ShowColdDocHost(Me.DokList.Columns("dokumentid").Text, Me.ParentForm, Me.DokList.Columns("dokumentid").Text, nr1, nr1, Me.DokList.Columns("dokumenttyp").Text)
        End If
    End Sub
    ''' <summary>
    ''' Opens the partner search result list positioned on the current grid document. dokart 1 marks
    ''' "OFFEDK" ids and 2 everything else, and Generic_Select uses it to pick the lookup kind. Ids
    ''' shorter than six characters make Substring throw, which leads to the failure message.
    ''' </summary>
    Private Sub MnuPartnerdossier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuPartnerdossier.Click
        Try
            Dim dokart As Integer

            If Me.DokList.Columns("dokumentid").Text.Substring(0, 6) = "OFFEDK" Then
                dokart = 1
            Else
                dokart = 2
            End If

            Me.Cursor = Cursors.WaitCursor
            Dim dokid As String = ""
            dokid = Me.DokList.Columns("dokumentid").Text
            Dim myDT As DataTable
            myDT = Generic_Select(dokart)

            ' With no matching partner row nothing is opened, and only the cursor is reset.
            If myDT.Rows.Count > 0 Then

                ' Clears the global profile number before the result list is created and shown.
                Globals.profilnr = 0
                Dim frm_Trefferliste As New frmTrefferliste

                frm_Trefferliste.MdiParent = Me.MdiParent
                ' The result list is shown first and then filled: the partner number is set from
                ' the first result row and the list is refreshed.
                frm_Trefferliste.Show()

                frm_Trefferliste.Partner_Eingegeben = True
                frm_Trefferliste.txtnrpar00.Text = CType(myDT.Rows(0).Item("NRPAR00"), String)
                frm_Trefferliste.refresh_list(0)
                If dokart = 2 Then
                    frm_Trefferliste.Refresh_All(True)
                    ' Str(998) carries a leading space, so for partner 123 the search text is "
                    ' 123- 998". When found, that structure node is selected, the partner
                    ' structure is updated and the node is expanded.
                    DivFnkt.Searchnode(frm_Trefferliste.tvstruktur, " " & frm_Trefferliste.txtnrpar00.Text & "-" & Str(998), 99)
                    If DivFnkt.found = True Then
                        frm_Trefferliste.tvstruktur.SelectedNode = DivFnkt.FoundNode
                        frm_Trefferliste.Update_Partnerstruktur()
                        frm_Trefferliste.tvstruktur.SelectedNode.ExpandAll()
                    End If
                End If
                ' The first result row's dokumentart is converted to Integer, so the procedure
                ' must return a numeric value in that column.
                frm_Trefferliste.PosDok(dokid, CType(myDT.Rows(0).Item("dokumentart"), Integer))

            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox("Das Anzeigen des Partnerdossiers ist fehlgeschlagen.")
        End Try

    End Sub
    ''' <summary>
    ''' typ 1 queries with doktyp "EDOKA" and an empty partner number. typ 2 queries with "HOST" and
    ''' the grid row's NRPAR00. Any other typ adds neither parameter. The document id and employee
    ''' number are always added. Errors are rethrown wrapped with the procedure name, and
    ''' MnuPartnerdossier_Click catches them.
    ''' </summary>
    Private Function Generic_Select(ByVal typ As Integer) As DataTable
        Dim objCommand As New SqlCommand

        objCommand.CommandText = "dbo.sp_suchprofil_get_partner"
        objCommand.CommandType = CommandType.StoredProcedure
        Dim myDT As New DataTable
        Dim myAdapter As New SqlDataAdapter(objCommand)
        '*** Link to DB
        objCommand.Connection = conn.scoDBConnection

        '*** Parameters
        Try
            Select Case typ
                Case 1
                    objCommand.Parameters.Add(New SqlParameter("@doktyp", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, "EDOKA"))
                    objCommand.Parameters.Add(New SqlParameter("@partnernr", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, ""))
                    objCommand.Parameters.Add(New SqlParameter("@valdat", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, ""))
                Case 2
                    objCommand.Parameters.Add(New SqlParameter("@doktyp", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, "HOST"))
                    objCommand.Parameters.Add(New SqlParameter("@partnernr", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Me.DokList.Columns("NRPAR00").Text))
                    objCommand.Parameters.Add(New SqlParameter("@valdat", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, ""))
            End Select
            objCommand.Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Me.DokList.Columns("dokumentid").Value))
            objCommand.Parameters.Add(New SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Globals.MitarbeiterNr))
            myAdapter.Fill(myDT)

            Return myDT
        Catch objException As Exception
            Throw New Exception("Dokumenterstellung::Generic_Select::" & objCommand.CommandText & "::Error occured." & objException.Message, objException)
        Finally
            objCommand.Dispose()
            myAdapter.Dispose()
        End Try
    End Function
    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        Try
            ' Declared As Object, so the property assignments on the print form are resolved by
            ' late binding at run time.
            Dim BlDruck As Object
            BlDruck = New frmBLDruck
            With BlDruck
                .NRPAR00 = Me.NRPar00
                .BKPAR00 = Me.Partnerkurzbezeichnung
                .Profilnr = Me.Profilnr
                ' The dialog gets the whole dossier table, not the filtered view the grid may be
                ' showing.
                .BLDossier = IntDT
                .ShowDialog()
                .Dispose()
            End With
            ' Load_Data rebuilds the tree and reselects the saved node after the print dialog
            ' closes.
            Load_Data()
        Catch ex As Exception
            TraceHelper.Msg("ElneVex.frmBLDossier.mnuPrint_Click: ", ex.Message & " StackTrance: " & ex.StackTrace, System.Diagnostics.TraceLevel.Error)
            ' Errors are traced and then reported with the standard message text for an unknown
            ' handout printing error.
            System.Windows.Forms.MessageBox.Show(EDOKALib.BusinessFacade.Meldungstext.GetInhaltById(Meldungstext.Enum_MeldungId.Ausndigungsdruck_unbekannter_Fehler_t0304),
            EDOKALib.Common.Consts.FEHLER, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)

        End Try
    End Sub
    Private Sub MnuZuweisung_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuZuweisung.Click
    End Sub

    ''' <summary>
    ''' Colours in blue the rows that belong to a delivery (auslieferungnr greater than 0). A cell
    ''' value that cannot be compared goes to the Catch and keeps the default style.
    ''' </summary>
    Private Sub DokList_FetchRowStyle(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FetchRowStyleEventArgs) Handles DokList.FetchRowStyle
        Try
            If DokList.Columns("auslieferungnr").CellValue(e.Row) > 0 Then

                e.CellStyle.ForeColor = Color.Blue
            End If
        Catch
            'Skip
        End Try
    End Sub

    ''' <summary>
    ''' Builds the dossier tree's context menu for the selected node. It saves the node's tag for
    ''' reselection after a reload, disables every item, lets get_nodedata enable the items allowed
    ''' by the delivery status, and then, for multi-part print jobs, fills the per-part submenus.
    ''' </summary>
    Private Sub ctmenuTVDossier_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctmenuTVDossier.Popup
        Dim i As Integer
        Dim aline As String
        Dim Dt_Druckjobparts As DataTable
        Dim itm As MenuItem
        Try
            ' The Finally disables the items even when there is no selected node. The rethrown
            ' exception then reaches the outer Catch, so the menu opens with everything disabled.
            Try
                savetag = CType(Me.tvdossier.SelectedNode.Tag, String)
            Catch ex As Exception
                Throw ex
            Finally
                For i = 0 To ctmenuTVDossier.MenuItems.Count - 1
                    ctmenuTVDossier.MenuItems(i).Enabled = False
                Next
            End Try

            Call get_nodedata()
            Dt_Druckjobparts = New DataTable
            ' MNUStatuszurueck is enabled only for a delivery with status 4 whose print job status
            ' is below 4. In that case no part submenus are built.
            If MNUStatuszurueck.Enabled = True Then
                Exit Sub
            End If

            ' Part submenus are only considered when frmbla.get_parts reports a positive count for
            ' the selected delivery.
            If Me.frmbla.get_parts(Me.tnalnr) > 0 Then
                ' The submenus are cleared on every popup so entries from an earlier node or an
                ' earlier popup do not remain.
                MnuPrintAll.MenuItems.Clear()
                MnuPrintOK.MenuItems.Clear()
                MnuPrintNOK.MenuItems.Clear()
                Dim drucken As Integer = 0
                Dim blvfehlt As Integer = 0
                Dim gedruckt As Integer = 0
                Dt_Druckjobparts = get_druckjob_parts()
                ' Part status codes as commented below: 2 to be printed, 3 printed but not
                ' confirmed, 4 printed. Each flag records whether at least one part has that
                ' status.
                For i = 0 To Dt_Druckjobparts.Rows.Count - 1
                    Select Case Dt_Druckjobparts.Rows(i).Item("status")
                        Case 2 'Drucken
                            drucken = 1
                        Case 3 'BLV fehlt
                            blvfehlt = 1
                        Case 4 'gedruckt
                            gedruckt = 1
                    End Select
                Next i
                ' When no part is at status 3 or 4 and get_nodedata has already enabled the
                ' confirm item, the submenus are left as they are.
                If blvfehlt = 0 And gedruckt = 0 And Me.MnuPrintBestaetigen.Enabled = True Then
                    Exit Sub
                End If
                If drucken = 1 Then
                    MnuDruck.Enabled = True
                End If
                If blvfehlt = 1 Then
                    MnuPrintBestaetigen.Enabled = True
                End If
                ' Per-part entries are added only for jobs with more than one part; a single-part
                ' job uses the parent items with part index 0.
                If Dt_Druckjobparts.Rows.Count > 1 Then
                    For i = 0 To Dt_Druckjobparts.Rows.Count - 1
                        ' The label starts with "Teil " (five characters), and handlemenu,
                        ' handlemenuok and handlemenunok read the part number back from characters
                        ' 6–7. The wording must therefore stay in step with them, and part numbers
                        ' above 99 would be read as their first two digits.
                        aline = "Teil " & LTrim(Str(i + 1)) & " von " & LTrim(Str(Dt_Druckjobparts.Rows(i).Item("totalparts")))
                        If i = 0 Then
                            aline = aline & " inkl. Quittung"
                        End If
                        If Dt_Druckjobparts.Rows(i).Item("status") = 2 Then
                            aline = aline & " (nicht gedruckt)"
                        End If
                        If Dt_Druckjobparts.Rows(i).Item("status") = 3 Then
                            aline = aline & " (gedruckt nicht bestätigt)"
                        End If
                        If Dt_Druckjobparts.Rows(i).Item("status") = 4 Then
                            aline = aline & " (erfolgreich gedruckt)"
                        End If

                        itm = MnuPrintAll.MenuItems.Add(aline, AddressOf handlemenu)

                        ' Printing is offered only for parts not yet printed: entries for status 3
                        ' and 4 are disabled.
                        If Dt_Druckjobparts.Rows(i).Item("status") = 4 Or Dt_Druckjobparts.Rows(i).Item("status") = 3 Then
                            itm.Enabled = False
                        End If

                        ' In the confirm submenus only status-3 parts stay enabled. Example with
                        ' statuses 4, 2, 3 out of 3 parts: part 1 is fully disabled, part 2 can
                        ' only be printed, part 3 can only be confirmed OK or not OK.
                        If drucken > 0 Or gedruckt > 0 Then

                            itm = Me.MnuPrintOK.MenuItems.Add(aline, AddressOf handlemenuok)
                            If Dt_Druckjobparts.Rows(i).Item("status") = 2 Or Dt_Druckjobparts.Rows(i).Item("status") = 4 Then
                                itm.Enabled = False
                            End If
                            itm = Me.MnuPrintNOK.MenuItems.Add(aline, AddressOf handlemenunok)
                            If Dt_Druckjobparts.Rows(i).Item("status") = 4 Or Dt_Druckjobparts.Rows(i).Item("status") = 2 Then
                                itm.Enabled = False
                            End If
                        End If
                    Next i
                End If


            End If
        Catch ex As Exception
            'Skip
            TraceHelper.Msg("EDOKALib.ElneVex.frmBLDossier.ctmenuTVDossier_Popup", ex.Message & " " & ex.StackTrace, System.Diagnostics.TraceLevel.Info)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the print job parts of the selected delivery (tnalnr), with the status and
    ''' totalparts columns the popup reads. On an error it traces and returns Nothing; the popup's
    ''' row loop then throws into its own Catch.
    ''' </summary>
    Private Function get_druckjob_parts() As DataTable
        Dim objCommand As New SqlCommand
        objCommand.CommandText = "dbo.SP_edex_bl_get_druckjobparts"
        objCommand.CommandType = CommandType.StoredProcedure
        Dim myDT As New DataTable
        Dim myAdapter As New SqlDataAdapter(objCommand)
        Try
            objCommand.Connection = conn.scoDBConnection
            objCommand.Parameters.Add(New SqlParameter("@alnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Me.tnalnr))
            myAdapter.Fill(myDT)
            Return myDT
        Catch ex As Exception
            TraceHelper.Msg("EDOKALib.ElneVex.frmBLDossier.get_druckjob_parts", ex.Message & " " & ex.StackTrace, System.Diagnostics.TraceLevel.Info)
        Finally
            objCommand.Dispose()
            myAdapter.Dispose()
            myDT.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Prints the part named in the clicked label. For "Teil 3 von 5", characters 6–7 are "3 ", Val
    ''' gives 3, and the zero-based index passed on is 2. Load_Data then refreshes the tree and
    ''' statuses.
    ''' </summary>
    Private Sub handlemenu(ByVal sender As Object, ByVal e As EventArgs)
        Dim mymenuitem As New MenuItem
        mymenuitem = CType(sender, MenuItem)
        Dim part As String = mymenuitem.Text
        Dim mystring As String = Mid(part, 6, 2)
        ' Val returns a Double, so the index is held as an Object and converted to Integer in the
        ' call.
        Dim conv As Object = Val(mystring) - 1
        Me.frmbla.PrintDocs(Me.tndokid, Me, Me.tnalnr, CType(conv, Integer))
        Load_Data()
    End Sub
    ''' <summary>
    ''' Marks the clicked part as printed successfully, with the index taken from the label as in
    ''' handlemenu.
    ''' </summary>
    Private Sub handlemenuok(ByVal sender As Object, ByVal e As EventArgs)
        Dim mymenuitem As New MenuItem
        mymenuitem = CType(sender, MenuItem)
        Dim part As String = mymenuitem.Text
        Dim mystring As String = Mid(part, 6, 2)
        Dim conv As Object = Val(mystring) - 1
        Me.frmbla.set_PrintOK(Me.tnalnr, CType(conv, Integer))
        Load_Data()
    End Sub
    ''' <summary>
    ''' Marks the clicked part as not printed successfully, with the index taken from the label as
    ''' in handlemenu.
    ''' </summary>
    Private Sub handlemenunok(ByVal sender As Object, ByVal e As EventArgs)
        Dim mymenuitem As New MenuItem
        mymenuitem = CType(sender, MenuItem)
        Dim part As String = mymenuitem.Text
        Dim mystring As String = Mid(part, 6, 2)
        Dim conv As Object = Val(mystring) - 1
        Me.frmbla.set_PrintNOK(Me.tnalnr, CType(conv, Integer))
        Load_Data()
    End Sub

    ''' <summary>
    ''' Applies the selected dossier node. The fixed nodes bind the grid to all rows, to rows
    ''' without a delivery, or to rows with a delivery. A delivery node binds the grid to that
    ''' delivery's rows, stores tnalnr, tnstatus and tndokid for the menu handlers, and enables
    ''' context-menu items by permission and status. Errors are traced and swallowed.
    ''' </summary>
    Private Sub get_nodedata()
        Dim startnode As Integer
        Dim myThemeNode As TreeNode
        Try
            DokList.Enabled = False
            myThemeNode = New TreeNode
            Dim mysystem() As String
            Dim strholder As String
            ' Starts from an all-disabled menu, so each node enables only its own items.
            For startnode = 0 To ctmenuTVDossier.MenuItems.Count - 1
                ctmenuTVDossier.MenuItems(startnode).Enabled = False
            Next

            strholder = Me.tvdossier.SelectedNode.Tag.ToString
            ' Reset so that menu actions on a fixed node pass 0 rather than the previous
            ' delivery's number; tnstatus and tndokid keep their earlier values.
            Me.tnalnr = 0
            Select Case strholder
                Case "System : -1"
                    ' Clears the grid's own column filter; rebinding to the full table then drops
                    ' any DataView filter set by an earlier node.
                    Me.DokList.Columns("auslieferungnr").FilterText = ""
                    Me.DokList.DataSource = Nothing
                    Me.DokList.DataSource = IntDT
                    'Spaltentitel dem aktuellen Benutzerprofil anpassen
                    DivFnkt.SpaltenTitel_Aktualisieren(DokList, IntDT, "bldossier")
                Case "System : -2"
                    ' DataView row filter for documents not assigned to any delivery.
                    Dim myview As New DataView(IntDT, "auslieferungnr is null", "", DataViewRowState.CurrentRows)
                    Me.DokList.DataSource = Nothing
                    Me.DokList.DataSource = myview

                    'Spaltentitel dem aktuellen Benutzerprofil anpassen
                    DivFnkt.SpaltenTitel_Aktualisieren(DokList, IntDT, "bldossier")
                Case "System : -3"
                    ' DataView row filter for documents assigned to a delivery, i.e. a delivery
                    ' number greater than 0.
                    Dim myview As New DataView(IntDT, "auslieferungnr>0", "", DataViewRowState.CurrentRows)
                    Me.DokList.DataSource = Nothing
                    Me.DokList.DataSource = myview

                    'Spaltentitel dem aktuellen Benutzerprofil anpassen
                    DivFnkt.SpaltenTitel_Aktualisieren(DokList, IntDT, "bldossier")
                ' Delivery nodes: the handout menu items are enabled first and narrowed further
                ' below by permission and status.
                Case Else
                    Me.MnuPrintAll.Enabled = True
                    Me.MnuPrintAQ.Enabled = True
                    Me.MnuPrintOK.Enabled = True
                    Me.MnuPrintNOK.Enabled = True
                    Me.mnuAuslieferungen.Enabled = True
                    Me.mnuDelete.Enabled = True

                    Me.DokList.DataSource = Nothing
                    Me.DokList.DataSource = IntDT

                    'Spaltentitel dem aktuellen Benutzerprofil anpassen
                    DivFnkt.SpaltenTitel_Aktualisieren(DokList, IntDT, "bldossier")

                    ' Delivery tags contain colons. A tag without a colon leaves the grid on the
                    ' full table with only the items enabled above.
                    If InStr(strholder, ":") > 0 Then
                        'Status abfragen
                        If Not Microsoft.VisualBasic.Left(strholder, 6) = "System" Then

                            myThemeNode = Me.tvdossier.SelectedNode()
                            strholder = myThemeNode.Tag.ToString
                            ' For the tag "42:2:Q1" this gives tnalnr 42, tnstatus 2 and tndokid
                            ' "Q1". The string parts are converted to Integer implicitly, so a
                            ' non-numeric part throws into the outer Catch.
                            mysystem = (strholder.Split(":"c))
                            tnalnr = mysystem(0)
                            tnstatus = mysystem(1)
                            tndokid = mysystem(2)
                        End If
                        myThemeNode = Nothing
                        ' Str(42) gives " 42", so LTrim yields the filter "auslieferungnr=42".
                        Dim myview As New DataView(IntDT, "auslieferungnr=" & LTrim(Str(tnalnr)), "", DataViewRowState.CurrentRows)
                        Me.DokList.DataSource = Nothing
                        Me.DokList.DataSource = myview

                        'Spaltentitel dem aktuellen Benutzerprofil anpassen
                        DivFnkt.SpaltenTitel_Aktualisieren(DokList, IntDT, "bldossier")
                    Else
                        DokList.Enabled = True
                        Exit Sub
                    End If
                    ' Stays False if the permission check throws, so a status-0 delivery then gets
                    ' no "again" item.
                    Dim berechtigt As Boolean = False
                    'krz für nur DEL
                    Try
                        berechtigt = frmbla.Mutationsberechtigung(Me.NRPar00, Me.tndokid)
                        If Not berechtigt Then
                            Me.mnuEdit.Enabled = False
                            Me.mnuDruckArchiv.Enabled = False
                            Me.mnuAgain.Enabled = False
                            Me.mnuDelete.Enabled = False
                        End If

                    Catch
                        ' If the permission check fails, the print, confirm, deliveries and delete
                        ' items set above are switched off again.
                        Me.MnuPrintAll.Enabled = False
                        Me.MnuPrintAQ.Enabled = False
                        Me.MnuPrintOK.Enabled = False
                        Me.MnuPrintNOK.Enabled = False
                        Me.mnuAuslieferungen.Enabled = False
                        Me.mnuDelete.Enabled = False
                    End Try
                    ' With btnDruck hidden, no status-specific item is enabled.
                    If btnDruck.Visible = False Then
                        DokList.Enabled = True
                        Exit Sub

                    End If
                    ' Status drives which single action is offered: 0 a new print job (only with
                    ' permission), 1 cancelling the job, 2 printing, 3 confirming, 4 resetting the
                    ' status when the job status is below 4. For 5, delete is switched off.
                    Select Case tnstatus
                        Case 0
                            mnuAgain.Enabled = berechtigt
                        Case 1
                            mnuDruckAbbruch.Enabled = True
                        Case 2
                            MnuDruck.Enabled = True
                        Case 3
                            MnuPrintBestaetigen.Enabled = True
                        Case 4
                            If Me.frmbla.get_druckjobstatus(tnalnr) < 4 Then
                                MNUStatuszurueck.Enabled = True
                            End If
                        Case 5
                            mnuDelete.Enabled = False
                    End Select
            End Select
            DokList.Enabled = True
        Catch ex As Exception
            TraceHelper.Msg("ElneVex.frmBLDossier.get_nodedata: ", ex.Message & " StackTrance: " & ex.StackTrace, System.Diagnostics.TraceLevel.Info)
        End Try

    End Sub

    ''' <summary>
    ''' Selects the node under the pointer on any mouse button, so a right-click acts on the node it
    ''' hits before the context menu opens, and remembers its tag for reselection after a reload. A
    ''' click on empty space clears the selection and keeps the old savetag.
    ''' </summary>
    Private Sub tvdossier_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvdossier.MouseDown
        Try
            Dim ee As System.Windows.Forms.MouseEventArgs = CType(e, System.Windows.Forms.MouseEventArgs)
            selectPoint.Y = ee.Y
            selectPoint.X = ee.X
            tvdossier.SelectedNode = tvdossier.GetNodeAt(selectPoint)
            If Not IsNothing(tvdossier.SelectedNode) Then
                Me.savetag = CType(tvdossier.SelectedNode.Tag, String)
            End If
        Catch ex As Exception
            TraceHelper.Msg("ElneVex.frmBLDossier.tvdossier_MouseDown: ", ex.Message & " StackTrance: " & ex.StackTrace, System.Diagnostics.TraceLevel.Info)
        End Try

    End Sub

    ''' <summary>
    ''' Runs get_nodedata unless a TDokart handler is moving this tree to its root. doupdate1 is
    ''' lowered while TDokart is reset, so TDokart_AfterSelect does not move this tree's selection
    ''' back.
    ''' </summary>
    Private Sub tvdossier_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvdossier.AfterSelect
        Me.Cursor = Cursors.WaitCursor
        If doupdate = True Then
            doupdate1 = False
            Me.TDokart.SelectedNode = TDokart.Nodes(0)
            doupdate1 = True
            Call get_nodedata()
        End If
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub mnuShowDoc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuShowDoc.Click
        ' tndokid and tnalnr in these handlers are the values get_nodedata last parsed from a
        ' delivery node's tag.
        frmbla.ShowDoc(Me.tndokid, Me)
    End Sub

    Private Sub mnuEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEdit.Click
        Me.frmbla.EditDok(Me.tnalnr)
    End Sub

    Private Sub mnuDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        ' The tree is rebuilt only when frmbla reports that the handout was deleted.
        If Me.frmbla.Delete_Aushaendigung(Me.tnalnr) Then
            Load_Data()
        End If
    End Sub

    Private Sub mnuDruckArchiv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDruckArchiv.Click
        frmbla.Print_And_Arch(Me.tndokid, Me, Me.tnalnr)
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDruck.Click
    End Sub

    Private Sub mnuPrintOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuPrintOK.Click
        ' Part index 0 addresses the first part; multi-part jobs get per-part entries from the
        ' popup handler instead.
        Me.frmbla.set_PrintOK(Me.tnalnr, 0)
        Load_Data()
    End Sub

    Private Sub mnuDruckAbbruch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDruckAbbruch.Click
        Me.frmbla.stop_druckauftrag(Me.tnalnr)
        Load_Data()
    End Sub

    Private Sub mnuAgain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAgain.Click
        Me.frmbla.neuer_druckauftrag(Me.tnalnr)
        Load_Data()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuPrintAll.Click
        Me.frmbla.PrintDocs(Me.tndokid, Me, Me.tnalnr, 0)
        Load_Data()
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuPrintAQ.Click
        Me.frmbla.PrintQuittung(Me.tndokid, Me, Me.tnalnr)
        Load_Data()
    End Sub

    ''' <summary>
    ''' Enables the grid context menu's print items according to btnDruck's visibility, and the
    ''' document items only when the grid's first split has rows. Errors leave the items as they
    ''' were.
    ''' </summary>
    Private Sub ContextMenu1_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu1.Popup
        Try
            If btnDruck.Visible = False Then
                mnuPrint.Enabled = False
                MenuItem7.Enabled = False
            Else
                mnuPrint.Enabled = True
                MenuItem7.Enabled = True
            End If
            If Me.DokList.Splits(0).Rows.Count = 0 Then
                Me.MnuShow.Enabled = False
                Me.MnuPartnerdossier.Enabled = False
                Me.MnuIndexInfo.Enabled = False
            Else
                Me.MnuShow.Enabled = True
                Me.MnuPartnerdossier.Enabled = True
                Me.MnuIndexInfo.Enabled = True
            End If
        Catch
        End Try

    End Sub

    Private Sub MnuPrintNOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuPrintNOK.Click
        Me.frmbla.set_PrintNOK(Me.tnalnr, 0)
        Load_Data()
    End Sub

    Private Sub MNUStatuszurueck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNUStatuszurueck.Click
        Me.frmbla.Aushaendigungsstatus_zuruecksetzen(Me.tnalnr)
        Load_Data()
    End Sub

    ''' <summary>
    ''' The second constructor argument is 0 for ids starting with "OFFEDK" (case-sensitive) and 1
    ''' for all others.
    ''' </summary>
    Private Sub MnuIndexInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuIndexInfo.Click

        If Microsoft.VisualBasic.Left(Me.DokList.Columns("dokumentid").Value, 6) = "OFFEDK" Then
            Dim Dokumentinformationen1 As New frmDokumentinformationen(CType(Me.DokList.Columns("dokumentid").Value, String), 0)
            Dokumentinformationen1.ShowDialog()

        Else
            Dim Dokumentinformationen As New frmDokumentinformationen(CType(Me.DokList.Columns("dokumentid").Value, String), 1)
            Dokumentinformationen.ShowDialog()
        End If

    End Sub
    ''' <summary>
    ''' bei MouseDown im DokList wird auf die selektierte Row ein Bookmark gesetzt
    ''' Das ist notwendig, damit beim Rechtsklick auf eine Zeile diese auch selektiert bleibt (Bug 9201)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DokList_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DokList.MouseDown
        DokList.Bookmark = DokList.RowContaining(e.Y)
    End Sub

    ''' <summary>
    ''' Repeats the TDokart_AfterSelect logic on mouse-up, because clicking the node that is already
    ''' selected raises no AfterSelect, yet should still reapply its filter and move the dossier
    ''' tree to its root.
    ''' </summary>
    Private Sub TDokart_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TDokart.MouseUp
        Try
            Select Case Me.TDokart.SelectedNode.Text
                Case "Banklagernd-Dossier"
                    Me.DokList.Columns("dokumentart").FilterText = ""
                Case "EDOKA-Verträge"
                    Me.DokList.Columns("dokumentart").FilterText = "EDOKA-Verträge"
                Case "EDOKA-BCK-Dokumente"
                    Me.DokList.Columns("dokumentart").FilterText = "EDOKA-BCK-Dokumente"
                Case "EDOKA-Korrespondenz"
                    Me.DokList.Columns("dokumentart").FilterText = "EDOKA-Korrespondenz"
                Case "HOST-Dokumente"
                    Me.DokList.Columns("dokumentart").FilterText = "HOST-Dokumente"
            End Select
            doupdate = False
            If doupdate1 = True Then
                Me.tvdossier.SelectedNode = Me.tvdossier.Nodes(0)
            End If
            doupdate = True
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Declaration und Initialisierung
    ''' </summary>
    ''' <remarks></remarks>
    Private tnstatus As Integer = -1
    ''' <summary>
    ''' Receipt document id of the selected delivery, taken from the third tag field.
    ''' </summary>
    Private tndokid As String
    ''' <summary>
    ''' Delivery number of the selected node; 0 after a fixed node is selected.
    ''' </summary>
    Private tnalnr As Integer
    ''' <summary>
    ''' Tag of the node last clicked or under the context menu; Load_Data searches for it to
    ''' reselect that node after a rebuild.
    ''' </summary>
    Private savetag As String
    Friend selectPoint As New System.Drawing.Point
    ''' <summary>
    ''' The tree's context-menu actions go through this instance's methods: printing, confirming,
    ''' cancelling, deleting, status reset, permission and job-status queries.
    ''' </summary>
    Private frmbla As New frmBLAuslieferungen
    ''' <summary>
    ''' beim MouseUp werden die Daten des selektierten Knotens geladen
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tvdossier_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvdossier.MouseUp
        Me.Cursor = Cursors.WaitCursor
        If doupdate = True Then
            doupdate1 = False
            Me.TDokart.SelectedNode = TDokart.Nodes(0)
            doupdate1 = True
            Call get_nodedata()
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub frmBLDossier_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Keeps btnfilter directly to the left of BtnHelp as the form is resized.
        Me.btnfilter.Left = Me.BtnHelp.Left - btnfilter.Width
    End Sub
    ''' <summary>
    ''' Result of Searchnode1: whether a matching node was found, and which one.
    ''' </summary>
    Private found As Boolean
    Private foundnode As TreeNode
    ''' <summary>
    ''' The Function SearchNode() searches for a node having the propertie specified
    ''' <value>SearchObject</value> within a TreeView.
    ''' </summary>
    ''' <param name="tv"></param>
    ''' <param name="SearchObject"></param>
    ''' <param name="imageindex"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Searchnode1(ByVal tv As TreeView, ByVal SearchObject As Object, ByVal imageindex As Integer) As Boolean
        Dim Node As TreeNode
        Searchnode1 = False
        found = False
        For Each Node In tv.Nodes
            If TranverseNodes1(tv, Node, SearchObject, imageindex) = True Then
                Exit For

            End If
        Next Node
    End Function
    ''' <summary>
    ''' Depth-first walk over the children of selectedNode. A child matches when its tag starts with
    ''' the search text; it is then expanded and stored in foundnode, and the loop at that level
    ''' stops. Matches at deeper levels set the same fields through the recursive calls.
    ''' </summary>
    Private Function TranverseNodes1(ByVal tv As TreeView, ByVal selectedNode As TreeNode, ByVal SearchObject As Object, ByVal imageindex As Integer) As Boolean
        For Each Node As TreeNode In selectedNode.Nodes
            Try
                ' Compares the tag prefix of the search text's length. For "42:" (three
                ' characters), "42:2:Q1" matches and "421:4:Q2" does not.
                If Microsoft.VisualBasic.Left(CType(Node.Tag, String), Microsoft.VisualBasic.Len(SearchObject.ToString)) = SearchObject Then
                    Node.Expand()

                    foundnode = Node
                    found = True
                    Return True
                Else
                    TranverseNodes1(tv, Node, SearchObject, imageindex)

                End If
            Catch
                ' If the tag comparison throws, the node text is compared with the search value
                ' converted by Str and trimmed instead.
                If Node.Text = Trim(Str(SearchObject)) Then
                    Node.Expand()
                    foundnode = Node
                    found = True
                    Return True
                Else
                    TranverseNodes1(tv, Node, SearchObject, imageindex)
                End If
            End Try

        Next Node


    End Function

    Private Sub BtnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHelp.Click
        HTMLHelp.ShowHelpToc("banklagernddossier")
    End Sub

    ''' <summary>
    ''' Queues documents for multiple printing. With no rows selected, only the current grid row is
    ''' queued, and each branch sends its request at once. With rows selected, each row is queued in
    ''' its own Try, so one failing row shows a message and the rest continue; a single request
    ''' carrying both collections is sent at the end.
    ''' </summary>
    Private Sub mnu_mfDruck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_mfDruck.Click

        Dim objMehrfachdruck_data As Collection = New Collection
        Dim objMehrfachdruck_OFFICE As Collection = New Collection

        If Me.DokList.SelectedRows.Count = 0 Then
            Try
                ' "OFFEDK" ids are checked with sp_check_dokument. A cold copy is preferred and
                ' queued as an EDOKA entry; otherwise an Office document is printed directly. When
                ' neither output flag is positive, nothing is printed.
                If Microsoft.VisualBasic.Left(Me.DokList.Columns("dokumentid").Value, 6) = "OFFEDK" Then

                    'Prüfen ob COLDDOC vorhanden
                    Dim aCmd As New SqlCommand
                    Dim DT As New DataTable
                    Dim DA As New SqlDataAdapter(aCmd)

                    aCmd.CommandText = "dbo.sp_check_dokument"
                    aCmd.CommandType = CommandType.StoredProcedure
                    Try
                        aCmd.Connection = conn.scoDBConnection
                        aCmd.Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Me.DokList.Columns("dokumentid").Value))
                        aCmd.Parameters.Add(New SqlParameter("@office", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))
                        aCmd.Parameters.Add(New SqlParameter("@cold", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))
                        DA.Fill(DT)

                        If aCmd.Parameters("@cold").Value > 0 Then
                            'Dokument als Edoka-Dokument hinzufügen
                            objMehrfachdruck_data.Add(New clsMehrfachdruck_Data(DivFnkt.get_colddokumentid(CType(Me.DokList.Columns("dokumentid").Value, String), 0), DivFnkt.Nova_Partnernr, clsMehrfachdruck_Data.Enum_Typ.EDOKA, False, "", "", "", ""))
                            fMehrfachdruck.DruckAnfrage(objMehrfachdruck_data, objMehrfachdruck_OFFICE)
                        Else
                            If aCmd.Parameters("@office").Value > 0 Then
                                DivFnkt.print_office(CType(Me.DokList.Columns("dokumentid").Value, String), Me, True)
                            End If
                        End If

                    Catch
                        ' Rethrown to the outer Catch, which shows the failure message.
                        Throw
                    End Try

                Else
                    ' Any other id is queued as a HOST document with its partner number, document
                    ' type number, the re-queried partner short name and the creation date.
                    objMehrfachdruck_data.Add(New clsMehrfachdruck_Data(Me.DokList.Columns("dokumentid").Text, Me.DokList.Columns("partnernr").Text, clsMehrfachdruck_Data.Enum_Typ.HOST, False, Me.DokList.Columns("dokumenttypnr").Text, "", Me.get_partnerkurzebezeichnung, Me.DokList.Columns("erstelltam").Text))
                    fMehrfachdruck.DruckAnfrage(objMehrfachdruck_data, objMehrfachdruck_OFFICE)
                    Return
                End If
            Catch ex As Exception
                MsgBox("Das Dokument konnte nicht in den Druckauftrag aufgenommen werden.")

            End Try

        Else
            Dim j As Integer
            Dim selrowcoll As C1.Win.C1TrueDBGrid.SelectedRowCollection = Me.DokList.SelectedRows
            ' Confirmation is asked only when more than one row is marked.
            If selrowcoll.Count > 1 Then
                If MsgBox("Alle markierten Dokumente (" & LTrim(Str(selrowcoll.Count)) & ") drucken?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Return
                End If
            End If
            Me.Cursor = Cursors.WaitCursor
            For j = 0 To selrowcoll.Count - 1
                Try
                    If Microsoft.VisualBasic.Left(Me.DokList.Columns("dokumentid").CellValue(selrowcoll(j)), 6) = "OFFEDK" Then
                        'Prüfen ob COLDDOC vorhanden
                        Dim aCmd As New SqlCommand
                        Dim DT As New DataTable
                        Dim DA As New SqlDataAdapter(aCmd)

                        aCmd.CommandText = "dbo.sp_check_dokument"
                        aCmd.CommandType = CommandType.StoredProcedure
                        Try
                            aCmd.Connection = conn.scoDBConnection
                            aCmd.Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Me.DokList.Columns("dokumentid").CellValue(selrowcoll(j))))
                            aCmd.Parameters.Add(New SqlParameter("@office", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))
                            aCmd.Parameters.Add(New SqlParameter("@cold", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))
                            DA.Fill(DT)

                            ' A cold copy goes into the data collection; an Office-only document
                            ' goes into the Office collection with the flag True, instead of being
                            ' printed directly as in the single-row path.
                            If aCmd.Parameters("@cold").Value > 0 Then
                                'Dokument als Edoka-Dokument hinzufügen
                                objMehrfachdruck_data.Add(New clsMehrfachdruck_Data(DivFnkt.get_colddokumentid(CType(Me.DokList.Columns("dokumentid").CellValue(selrowcoll(j)), String), 0), DivFnkt.Nova_Partnernr, clsMehrfachdruck_Data.Enum_Typ.EDOKA, False, "", "", "", ""))

                            Else
                                If aCmd.Parameters("@office").Value > 0 Then
                                    objMehrfachdruck_OFFICE.Add(New clsMehrfachdruck_Data(CType(Me.DokList.Columns("dokumentid").CellValue(selrowcoll(j)), String), DivFnkt.Nova_Partnernr, clsMehrfachdruck_Data.Enum_Typ.EDOKA, True, "", "", "", ""))
                                End If
                            End If

                        Catch
                            Throw
                        End Try

                    Else
                        objMehrfachdruck_data.Add(New clsMehrfachdruck_Data(CType(Me.DokList.Columns("dokumentid").CellValue(selrowcoll(j)), String), CType(Me.DokList.Columns("partnernr").CellValue(selrowcoll(j)), String), clsMehrfachdruck_Data.Enum_Typ.HOST, False, CType(Me.DokList.Columns("dokumenttypnr").CellValue(selrowcoll(j)), String), "", Me.get_partnerkurzebezeichnung, CType(Me.DokList.Columns("erstelltam").CellValue(selrowcoll(j)), String)))

                    End If
                Catch
                    MsgBox("Ein markiertes Dokument konnte nicht in den Druckauftrag aufgenommen werden.")
                End Try
            Next

            ' The cursor is reset in the Finally even if sending the request fails; that failure
            ' is swallowed without a message.
            Try
                fMehrfachdruck.DruckAnfrage(objMehrfachdruck_data, objMehrfachdruck_OFFICE)
            Catch ex As Exception
            Finally
                Me.Cursor = Cursors.Default
            End Try

        End If
    End Sub

End Class
