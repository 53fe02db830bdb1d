<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDatumSelect
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows Form Designer erforderlich
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    Friend WithEvents lbl As System.Windows.Forms.Label
    Friend WithEvents cboAnzTageBis As C1.Win.C1List.C1Combo
    Friend WithEvents cboAnzTageVon As C1.Win.C1List.C1Combo
    Friend WithEvents cboDateRange As C1.Win.C1List.C1Combo
    Friend WithEvents dpBis As System.Windows.Forms.DateTimePicker
    Friend WithEvents dpVon As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblAuswahlVon As System.Windows.Forms.Label
    Friend WithEvents lblAuswahlBis As System.Windows.Forms.Label
    Friend WithEvents lblVonDatum As System.Windows.Forms.Label
    Friend WithEvents lblBisDatum As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Style1 As C1.Win.C1List.Style = New C1.Win.C1List.Style()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDatumSelect))
        Dim Style2 As C1.Win.C1List.Style = New C1.Win.C1List.Style()
        Dim Style3 As C1.Win.C1List.Style = New C1.Win.C1List.Style()
        Dim Style4 As C1.Win.C1List.Style = New C1.Win.C1List.Style()
        Dim Style5 As C1.Win.C1List.Style = New C1.Win.C1List.Style()
        Dim Style6 As C1.Win.C1List.Style = New C1.Win.C1List.Style()
        Dim Style7 As C1.Win.C1List.Style = New C1.Win.C1List.Style()
        Dim Style8 As C1.Win.C1List.Style = New C1.Win.C1List.Style()
        Dim Style9 As C1.Win.C1List.Style = New C1.Win.C1List.Style()
        Dim Style10 As C1.Win.C1List.Style = New C1.Win.C1List.Style()
        Dim Style11 As C1.Win.C1List.Style = New C1.Win.C1List.Style()
        Dim Style12 As C1.Win.C1List.Style = New C1.Win.C1List.Style()
        Dim Style13 As C1.Win.C1List.Style = New C1.Win.C1List.Style()
        Dim Style14 As C1.Win.C1List.Style = New C1.Win.C1List.Style()
        Dim Style15 As C1.Win.C1List.Style = New C1.Win.C1List.Style()
        Dim Style16 As C1.Win.C1List.Style = New C1.Win.C1List.Style()
        Dim Style17 As C1.Win.C1List.Style = New C1.Win.C1List.Style()
        Dim Style18 As C1.Win.C1List.Style = New C1.Win.C1List.Style()
        Dim Style19 As C1.Win.C1List.Style = New C1.Win.C1List.Style()
        Dim Style20 As C1.Win.C1List.Style = New C1.Win.C1List.Style()
        Dim Style21 As C1.Win.C1List.Style = New C1.Win.C1List.Style()
        Dim Style22 As C1.Win.C1List.Style = New C1.Win.C1List.Style()
        Dim Style23 As C1.Win.C1List.Style = New C1.Win.C1List.Style()
        Dim Style24 As C1.Win.C1List.Style = New C1.Win.C1List.Style()
        Me.lbl = New System.Windows.Forms.Label()
        Me.cboAnzTageBis = New C1.Win.C1List.C1Combo()
        Me.cboAnzTageVon = New C1.Win.C1List.C1Combo()
        Me.cboDateRange = New C1.Win.C1List.C1Combo()
        Me.dpBis = New System.Windows.Forms.DateTimePicker()
        Me.dpVon = New System.Windows.Forms.DateTimePicker()
        Me.lblAuswahlVon = New System.Windows.Forms.Label()
        Me.lblAuswahlBis = New System.Windows.Forms.Label()
        Me.lblVonDatum = New System.Windows.Forms.Label()
        Me.lblBisDatum = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        CType(Me.cboAnzTageBis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboAnzTageVon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboDateRange, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl
        '
        Me.lbl.Location = New System.Drawing.Point(18, 11)
        Me.lbl.Name = "lbl"
        Me.lbl.Size = New System.Drawing.Size(80, 16)
        Me.lbl.TabIndex = 80
        Me.lbl.Text = "Datumbereich"
        Me.lbl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboAnzTageBis
        '
        Me.cboAnzTageBis.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cboAnzTageBis.Caption = ""
        Me.cboAnzTageBis.CaptionHeight = 17
        Me.cboAnzTageBis.CaptionStyle = Style1
        Me.cboAnzTageBis.CaptionVisible = False
        Me.cboAnzTageBis.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cboAnzTageBis.ColumnCaptionHeight = 17
        Me.cboAnzTageBis.ColumnFooterHeight = 17
        Me.cboAnzTageBis.ColumnHeaders = False
        Me.cboAnzTageBis.ContentHeight = 15
        Me.cboAnzTageBis.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.cboAnzTageBis.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.cboAnzTageBis.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cboAnzTageBis.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cboAnzTageBis.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cboAnzTageBis.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cboAnzTageBis.EditorHeight = 15
        Me.cboAnzTageBis.EvenRowStyle = Style2
        Me.cboAnzTageBis.FooterStyle = Style3
        Me.cboAnzTageBis.HeadingStyle = Style4
        Me.cboAnzTageBis.HighLightRowStyle = Style5
        Me.cboAnzTageBis.Images.Add(CType(resources.GetObject("cboAnzTageBis.Images"), System.Drawing.Image))
        Me.cboAnzTageBis.ItemHeight = 15
        Me.cboAnzTageBis.Location = New System.Drawing.Point(296, 32)
        Me.cboAnzTageBis.MatchEntryTimeout = CType(100, Long)
        Me.cboAnzTageBis.MaxDropDownItems = CType(5, Short)
        Me.cboAnzTageBis.MaxLength = 32767
        Me.cboAnzTageBis.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cboAnzTageBis.Name = "cboAnzTageBis"
        Me.cboAnzTageBis.OddRowStyle = Style6
        Me.cboAnzTageBis.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cboAnzTageBis.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cboAnzTageBis.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cboAnzTageBis.SelectedStyle = Style7
        Me.cboAnzTageBis.Size = New System.Drawing.Size(98, 21)
        Me.cboAnzTageBis.Style = Style8
        Me.cboAnzTageBis.TabIndex = 5
        Me.cboAnzTageBis.TabStop = False
        Me.cboAnzTageBis.Text = "1"
        Me.cboAnzTageBis.PropBag = resources.GetString("cboAnzTageBis.PropBag")
        '
        'cboAnzTageVon
        '
        Me.cboAnzTageVon.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cboAnzTageVon.Caption = ""
        Me.cboAnzTageVon.CaptionHeight = 17
        Me.cboAnzTageVon.CaptionStyle = Style9
        Me.cboAnzTageVon.CaptionVisible = False
        Me.cboAnzTageVon.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cboAnzTageVon.ColumnCaptionHeight = 17
        Me.cboAnzTageVon.ColumnFooterHeight = 17
        Me.cboAnzTageVon.ColumnHeaders = False
        Me.cboAnzTageVon.ContentHeight = 15
        Me.cboAnzTageVon.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.cboAnzTageVon.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.cboAnzTageVon.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cboAnzTageVon.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cboAnzTageVon.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cboAnzTageVon.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cboAnzTageVon.EditorHeight = 15
        Me.cboAnzTageVon.EvenRowStyle = Style10
        Me.cboAnzTageVon.FooterStyle = Style11
        Me.cboAnzTageVon.HeadingStyle = Style12
        Me.cboAnzTageVon.HighLightRowStyle = Style13
        Me.cboAnzTageVon.Images.Add(CType(resources.GetObject("cboAnzTageVon.Images"), System.Drawing.Image))
        Me.cboAnzTageVon.ItemHeight = 15
        Me.cboAnzTageVon.Location = New System.Drawing.Point(296, 8)
        Me.cboAnzTageVon.MatchEntryTimeout = CType(100, Long)
        Me.cboAnzTageVon.MaxDropDownItems = CType(5, Short)
        Me.cboAnzTageVon.MaxLength = 32767
        Me.cboAnzTageVon.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cboAnzTageVon.Name = "cboAnzTageVon"
        Me.cboAnzTageVon.OddRowStyle = Style14
        Me.cboAnzTageVon.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cboAnzTageVon.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cboAnzTageVon.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cboAnzTageVon.SelectedStyle = Style15
        Me.cboAnzTageVon.Size = New System.Drawing.Size(98, 21)
        Me.cboAnzTageVon.Style = Style16
        Me.cboAnzTageVon.TabIndex = 4
        Me.cboAnzTageVon.Text = "1"
        Me.cboAnzTageVon.PropBag = resources.GetString("cboAnzTageVon.PropBag")
        '
        'cboDateRange
        '
        Me.cboDateRange.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cboDateRange.AutoCompletion = True
        Me.cboDateRange.AutoDropDown = True
        Me.cboDateRange.Caption = ""
        Me.cboDateRange.CaptionHeight = 17
        Me.cboDateRange.CaptionStyle = Style17
        Me.cboDateRange.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cboDateRange.ColumnCaptionHeight = 17
        Me.cboDateRange.ColumnFooterHeight = 17
        Me.cboDateRange.ColumnHeaders = False
        Me.cboDateRange.ContentHeight = 15
        Me.cboDateRange.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.cboDateRange.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.cboDateRange.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cboDateRange.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cboDateRange.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cboDateRange.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cboDateRange.EditorHeight = 15
        Me.cboDateRange.EvenRowStyle = Style18
        Me.cboDateRange.FooterStyle = Style19
        Me.cboDateRange.HeadingStyle = Style20
        Me.cboDateRange.HighLightRowStyle = Style21
        Me.cboDateRange.Images.Add(CType(resources.GetObject("cboDateRange.Images"), System.Drawing.Image))
        Me.cboDateRange.ItemHeight = 15
        Me.cboDateRange.Location = New System.Drawing.Point(101, 8)
        Me.cboDateRange.MatchEntryTimeout = CType(100, Long)
        Me.cboDateRange.MaxDropDownItems = CType(5, Short)
        Me.cboDateRange.MaxLength = 32767
        Me.cboDateRange.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cboDateRange.Name = "cboDateRange"
        Me.cboDateRange.OddRowStyle = Style22
        Me.cboDateRange.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cboDateRange.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cboDateRange.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cboDateRange.SelectedStyle = Style23
        Me.cboDateRange.Size = New System.Drawing.Size(167, 21)
        Me.cboDateRange.Style = Style24
        Me.cboDateRange.TabIndex = 1
        Me.cboDateRange.Text = "Von_Bis"
        Me.cboDateRange.PropBag = resources.GetString("cboDateRange.PropBag")
        '
        'dpBis
        '
        Me.dpBis.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dpBis.Location = New System.Drawing.Point(101, 71)
        Me.dpBis.Name = "dpBis"
        Me.dpBis.Size = New System.Drawing.Size(168, 20)
        Me.dpBis.TabIndex = 3
        '
        'dpVon
        '
        Me.dpVon.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dpVon.Location = New System.Drawing.Point(101, 40)
        Me.dpVon.Name = "dpVon"
        Me.dpVon.Size = New System.Drawing.Size(168, 20)
        Me.dpVon.TabIndex = 2
        '
        'lblAuswahlVon
        '
        Me.lblAuswahlVon.Location = New System.Drawing.Point(18, 39)
        Me.lblAuswahlVon.Name = "lblAuswahlVon"
        Me.lblAuswahlVon.Size = New System.Drawing.Size(60, 16)
        Me.lblAuswahlVon.TabIndex = 75
        Me.lblAuswahlVon.Text = "Datum von"
        Me.lblAuswahlVon.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAuswahlBis
        '
        Me.lblAuswahlBis.Location = New System.Drawing.Point(18, 72)
        Me.lblAuswahlBis.Name = "lblAuswahlBis"
        Me.lblAuswahlBis.Size = New System.Drawing.Size(63, 16)
        Me.lblAuswahlBis.TabIndex = 74
        Me.lblAuswahlBis.Text = "Datum bis"
        Me.lblAuswahlBis.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVonDatum
        '
        Me.lblVonDatum.Location = New System.Drawing.Point(273, 43)
        Me.lblVonDatum.Name = "lblVonDatum"
        Me.lblVonDatum.Size = New System.Drawing.Size(63, 16)
        Me.lblVonDatum.TabIndex = 69
        Me.lblVonDatum.Text = "01.01.2003"
        Me.lblVonDatum.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBisDatum
        '
        Me.lblBisDatum.Location = New System.Drawing.Point(274, 74)
        Me.lblBisDatum.Name = "lblBisDatum"
        Me.lblBisDatum.Size = New System.Drawing.Size(63, 16)
        Me.lblBisDatum.TabIndex = 68
        Me.lblBisDatum.Text = "31.12.2003"
        Me.lblBisDatum.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(101, 100)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(67, 23)
        Me.cmdCancel.TabIndex = 7
        Me.cmdCancel.Text = "Abbrechen"
        '
        'cmdOK
        '
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Location = New System.Drawing.Point(264, 100)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(67, 23)
        Me.cmdOK.TabIndex = 6
        Me.cmdOK.Text = "OK"
        '
        'frmDatumSelect
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(410, 138)
        Me.Controls.Add(Me.lbl)
        Me.Controls.Add(Me.cboAnzTageVon)
        Me.Controls.Add(Me.cboDateRange)
        Me.Controls.Add(Me.dpBis)
        Me.Controls.Add(Me.dpVon)
        Me.Controls.Add(Me.lblAuswahlVon)
        Me.Controls.Add(Me.lblAuswahlBis)
        Me.Controls.Add(Me.lblVonDatum)
        Me.Controls.Add(Me.lblBisDatum)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cboAnzTageBis)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmDatumSelect"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Datum Selektion"
        CType(Me.cboAnzTageBis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboAnzTageVon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboDateRange, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
