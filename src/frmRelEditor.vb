Namespace EDOKA

    ''' <summary>
    ''' Base form of the link editors of the system administration: TBLeft and TBRight show the two
    ''' master tables, TBBottom the link table filtered by the focused side (FokusLeft/FokusRight).
    ''' The subclass loads the grids, connects (BtnConnect), saves and asks on closing; links are
    ''' removed by deleting or deactivating rows in TBBottom.
    ''' </summary>
    Public Class frmRelEditor

        Private m_TableNameLeft As String
        Private m_TableNameRight As String
        Private m_TableNameBottom As String
        ''' <summary>
        ''' Number of the sysadmin function record that holds the saved window geometry. A value of
        ''' 0 makes FormSize skip that lookup.
        ''' </summary>
        Private m_Eintragnr As Long
        ''' <summary>
        ''' Used as the window and menu caption. An empty value keeps the designer caption.
        ''' </summary>
        Private m_Eintrag As String

        Public Property TableNameLeft() As String
            Get
                Return m_TableNameLeft
            End Get
            Set(ByVal Value As String)
                m_TableNameLeft = Value
            End Set
        End Property

        Public Property TableNameRight() As String
            Get
                Return m_TableNameRight
            End Get
            Set(ByVal Value As String)
                m_TableNameRight = Value
            End Set
        End Property

        Public Property TableNameBottom() As String
            Get
                Return m_TableNameBottom
            End Get
            Set(ByVal Value As String)
                m_TableNameBottom = Value
            End Set
        End Property

        ''' <summary>
        ''' Must be set before Load, because FormSize reads it there.
        ''' </summary>
        Public Property Eintrag() As String
            Get
                Return m_Eintrag
            End Get
            Set(ByVal Value As String)
                m_Eintrag = Value
            End Set
        End Property

        ''' <summary>
        ''' Must be set before Load, because FormSize reads it there.
        ''' </summary>
        Public Property Eintragnr() As Long
            Get
                Return m_Eintragnr
            End Get
            Set(ByVal Value As Long)
                m_Eintragnr = Value
            End Set
        End Property

        ''' <summary>
        ''' tblnr selects the grid: 1 left, 2 right, 3 bottom. Captions, widths, locks and check
        ''' boxes come from table Spalten; a column without a caption is hidden.
        ''' </summary>
        Public Sub SpaltenTitel_Aktualisieren(ByVal tblnr As Integer, ByVal tblname As String, ByVal ds As DataSet)
            ' The grid is chosen once so that one loop serves all three grids. Any tblnr other
            ' than 1 or 2, not only 3, formats TBBottom.
            Dim grid As C1.Win.C1TrueDBGrid.C1TrueDBGrid
            Select Case tblnr
                Case 1
                    grid = TBLeft
                Case 2
                    grid = TBRight
                Case Else
                    grid = TBBottom
            End Select
            ' One Tabellenspalte object is reused for every column. Its spaltenname, ColWith,
            ' locked and AlsHacken are read after each getspalte call for the current Feld.
            Dim meineSpalte As New EDOKA.Tabellenspalte
            meineSpalte.Tabelle = tblname
            Dim i As Integer
            For i = 0 To grid.Columns.Count - 1
                meineSpalte.Feld = grid.Columns.Item(i).DataField
                meineSpalte.getspalte()
                If meineSpalte.spaltenname <> "" Then
                    grid.Columns.Item(i).Caption = meineSpalte.spaltenname
                    grid.Splits(0).DisplayColumns(i).Width = meineSpalte.ColWith
                    ' This method only ever adds locks, so a column locked once stays locked over
                    ' repeated calls.
                    If meineSpalte.locked = True Then
                        grid.Splits(0).DisplayColumns(i).Locked = True
                    End If
                    If meineSpalte.AlsHacken = True Then
                        grid.Columns.Item(i).ValueItems.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.CheckBox
                    End If
                    ' aktiv becomes a check box even when its settings do not ask for one, and its
                    ' filter text is preset to True.
                    If grid.Columns.Item(i).DataField = "aktiv" Then
                        grid.Columns.Item(i).ValueItems.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.CheckBox
                        grid.Columns.Item(i).ValueItems.DefaultItem = -1
                        grid.Columns.Item(i).DefaultValue = True
                        grid.Columns.Item(i).FilterText = True
                    End If
                    If grid.Columns.Item(i).DataField = "erstellt_am" Then
                        ' Now() is taken once here, so each row added later defaults to the time
                        ' the captions were set, not to its own creation time.
                        grid.Columns.Item(i).DefaultValue = Now()
                    End If
                Else
                    grid.Splits(0).DisplayColumns(i).Width = 0
                End If
            Next
        End Sub

        ''' <summary>
        ''' aktiv stays editable (a link is switched off there); zwingend shows as a check box.
        ''' </summary>
        Public Sub TBBottom_Format()
            ' Must run after SpaltenTitel_Aktualisieren for the bottom grid, which can lock aktiv
            ' from the column settings. Run before it, that lock would win.
            Dim i As Integer
            For i = 0 To TBBottom.Columns.Count - 1
                If TBBottom.Columns.Item(i).DataField = "aktiv" Then
                    TBBottom.Columns.Item(i).ValueItems.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.CheckBox
                    TBBottom.Columns.Item(i).DefaultValue = True
                    TBBottom.Splits(0).DisplayColumns(i).Locked = False
                End If
                If TBBottom.Columns.Item(i).DataField = "zwingend" Then
                    TBBottom.Columns.Item(i).ValueItems.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.CheckBox
                    ' New link rows start with zwingend set to True.
                    TBBottom.Columns.Item(i).ValueItems.DefaultItem = -1
                    TBBottom.Columns.Item(i).DefaultValue = True
                End If
            Next
        End Sub

        Public Sub UpdateGrpText(ByVal w1 As Integer, ByVal w2 As Integer, ByVal w3 As Integer)
            ' w1 to w3 are text numbers that MyTxt resolves into the three group captions.
            GrpLeft.Text = MyTxt.gettext(w1)
            GrpRight.Text = MyTxt.gettext(w2)
            GrpBottom.Text = MyTxt.gettext(w3)
        End Sub

        ''' <summary>
        ''' Window geometry from the sysadmin function Eintragnr (a stored 0 keeps the designer
        ''' value), the caption from Eintrag, the position saved by WinPos; focus on the left side.
        ''' </summary>
        Private Sub FormSize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            ' 0 means no function record is assigned, so the window keeps its designer geometry.
            If m_Eintragnr <> 0 Then
                Dim clsSysFktn As New edokadb.clsSysadminfunktion
                Try
                    clsSysFktn.cpMainConnectionProvider = conn
                    clsSysFktn.iSysadminfnktnr = New SqlTypes.SqlInt32(CInt(m_Eintragnr))
                    clsSysFktn.SelectOne()
                    ' Each dimension is taken on its own, and a NULL or 0 value keeps only that
                    ' one. For example, a record with width 800 and height 0 sets only the width.
                    If Not clsSysFktn.iFleft.IsNull AndAlso clsSysFktn.iFleft.Value <> 0 Then Left = clsSysFktn.iFleft.Value
                    If Not clsSysFktn.iFtop.IsNull AndAlso clsSysFktn.iFtop.Value <> 0 Then Top = clsSysFktn.iFtop.Value
                    If Not clsSysFktn.iFwidth.IsNull AndAlso clsSysFktn.iFwidth.Value <> 0 Then Width = clsSysFktn.iFwidth.Value
                    If Not clsSysFktn.iFheight.IsNull AndAlso clsSysFktn.iFheight.Value <> 0 Then Height = clsSysFktn.iFheight.Value
                Catch
                Finally
                    ' Disposed in Finally, so a failed lookup still releases the object. The error
                    ' itself is swallowed and the form opens with designer geometry.
                    clsSysFktn.Dispose()
                End Try
            End If
            If m_Eintrag <> "" Then
                Text = m_Eintrag
                MenuItem1.Text = m_Eintrag
            End If
            Try
                ' Runs after the record values, so a position stored by WinPos overrides them. Any
                ' error here is ignored.
                WinPos.Get_Position(Me)
            Catch
            End Try
            ' The two master grids and the link grid share the height.
            Panel1.Height = CInt((ClientSize.Height - ToolBar1.Height - Panel2.Height) / 2)
            ' The left side starts focused, so the bottom grid first follows the left grid's
            ' current row.
            FokusLeft.Checked = True
            FokusRight.Checked = False
        End Sub

        Private Sub frmRelEditor_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
            Try
                ' Stores the position that Get_Position reads at the next load. A failure does not
                ' block closing.
                WinPos.Set_Position(Me)
            Catch
            End Try
        End Sub

        ''' <summary>
        ''' The left group takes half the width; focus buttons and BtnConnect sit centred under the
        ''' splitter.
        ''' </summary>
        Private Sub frmRelEditor_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles Me.Layout
            ' Recomputed on every layout pass. For example, a 900-pixel client makes GrpLeft 450
            ' wide.
            GrpLeft.Width = CInt(Me.ClientSize.Width / 2)
            ' Centres on the splitter's left edge. With the splitter at 450 and GrpFocus 120 wide,
            ' Left becomes 390.
            GrpFocus.Left = CInt(Splitter1.Left - (GrpFocus.Width / 2))
            BtnConnect.Left = CInt(Splitter1.Left - (BtnConnect.Width / 2))
        End Sub

        Private Sub frmRelEditor_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
            GrpLeft.Width = CInt(Me.ClientSize.Width / 2)
            GrpFocus.Left = CInt(Splitter1.Left - (GrpFocus.Width / 2))
            BtnConnect.Left = CInt(Splitter1.Left - (BtnConnect.Width / 2))
        End Sub

        ''' <summary>
        ''' Only re-centres the two controls on the splitter's new position. GrpLeft's width is not
        ''' recomputed here.
        ''' </summary>
        Private Sub Splitter1_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles Splitter1.SplitterMoved
            GrpFocus.Left = CInt(Splitter1.Left - (GrpFocus.Width / 2))
            BtnConnect.Left = CInt(Splitter1.Left - (BtnConnect.Width / 2))
        End Sub

    End Class

End Namespace
