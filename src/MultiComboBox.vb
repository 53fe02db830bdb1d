''' <summary>
''' Wraps a ComboBox of a form: fills it from a DataTable (DisplayColumnName shown, ValueColumnName
''' as value) with GenericList items and passes its selection, state and events through.
''' </summary>
Public Class MultiComboBox
    ''' <summary>
    ''' Either a given form control or a new one from the parameterless constructor; every member
    ''' below acts on it.
    ''' </summary>
    Private WithEvents m_Combo As ComboBox

    Public Event SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs)
    Public Event SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
    Public Event Leave(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' Both names must be columns of the table passed to Fill_Data, set before it is called; the
    ''' DataRow lookup throws on a name the table lacks.
    ''' </summary>
    Public Property DisplayColumnName As String
    Public Property ValueColumnName As String
    ''' <summary>When set, leaving the combo with text that is no entry shows NullValueMessage.</summary>
    Public Property CheckNullValue As Boolean
    ''' <summary>
    ''' Shown in an exclamation message box by the Leave handler.
    ''' </summary>
    Public Property NullValueMessage As String

    ''' <summary>
    ''' A combo created here belongs to no form until the caller adds it, for example through the
    ''' widening conversion below.
    ''' </summary>
    Public Sub New()
        m_Combo = New ComboBox
    End Sub

    Public Sub New(ByVal cb As ComboBox)
        m_Combo = cb
    End Sub

    ''' <summary>Where a control is asked for (e.g. ToolTip.SetToolTip), the wrapped ComboBox.</summary>
    Public Shared Widening Operator CType(ByVal m As MultiComboBox) As Control
        Return m.m_Combo
    End Operator

    ''' <summary>Fills the list from dt; with addEmpty an empty entry with value 0 comes first.</summary>
    Public Sub Fill_Data(ByVal dt As DataTable, Optional ByVal addEmpty As Boolean = True)
        Dim liste As New ArrayList
        ' The empty entry has id 0 and position 0, so SelectedValue = 0 selects it.
        If addEmpty Then liste.Add(New GenericList("", 0, 0))
        For Each r As DataRow In dt.Rows
            Dim text As String = ""
            Dim id As Integer = 0
            ' DBNull text becomes "" and a DBNull value becomes 0, so such a row has the same
            ' value as the empty entry.
            If Not r(DisplayColumnName) Is DBNull.Value Then text = CStr(r(DisplayColumnName))
            If Not r(ValueColumnName) Is DBNull.Value Then id = CInt(r(ValueColumnName))
            ' liste.Count before the Add is the item's position: with the empty entry the first
            ' data row gets 1, without it 0.
            liste.Add(New GenericList(text, id, liste.Count))
        Next
        ' The source is removed first because Items.Clear throws while a DataSource is bound;
        ' DisplayMember and ValueMember are set before the new source so the binding uses them at
        ' once.
        m_Combo.DataSource = Nothing
        m_Combo.Items.Clear()
        m_Combo.DisplayMember = "Display"
        m_Combo.ValueMember = "ID"
        m_Combo.DataSource = liste
    End Sub

    Public Property SelectedValue() As Object
        Get
            Return m_Combo.SelectedValue
        End Get
        Set(ByVal Value As Object)
            ' Without a source there is nothing to match, so a value set before Fill_Data has no
            ' effect.
            If m_Combo.DataSource Is Nothing Then Exit Property
            ' CInt turns the value into an Integer like the ids Fill_Data passes; Nothing becomes
            ' 0 and selects the empty entry.
            m_Combo.SelectedValue = CInt(Value)
        End Set
    End Property

    Public Property SelectedIndex() As Integer
        Get
            Return m_Combo.SelectedIndex
        End Get
        Set(ByVal Value As Integer)
            m_Combo.SelectedIndex = Value
        End Set
    End Property

    Public Property SelectedItem() As Object
        Get
            Return m_Combo.SelectedItem
        End Get
        Set(ByVal Value As Object)
            m_Combo.SelectedItem = Value
        End Set
    End Property

    Public Property SelectedText() As String
        Get
            Return m_Combo.SelectedText
        End Get
        Set(ByVal Value As String)
            m_Combo.SelectedText = Value
        End Set
    End Property

    Public ReadOnly Property Items() As ComboBox.ObjectCollection
        Get
            Return m_Combo.Items
        End Get
    End Property

    Public Property DataSource() As Object
        Get
            Return m_Combo.DataSource
        End Get
        Set(ByVal Value As Object)
            m_Combo.DataSource = Value
        End Set
    End Property

    Public Property Text() As String
        Get
            Return m_Combo.Text
        End Get
        Set(ByVal Value As String)
            m_Combo.Text = Value
        End Set
    End Property

    Public Property Enabled() As Boolean
        Get
            Return m_Combo.Enabled
        End Get
        Set(ByVal Value As Boolean)
            m_Combo.Enabled = Value
        End Set
    End Property

    Public Property Visible() As Boolean
        Get
            Return m_Combo.Visible
        End Get
        Set(ByVal Value As Boolean)
            m_Combo.Visible = Value
        End Set
    End Property

    Public Function Focus() As Boolean
        Return m_Combo.Focus()
    End Function

    Public Sub BringToFront()
        m_Combo.BringToFront()
    End Sub

    Public Sub SelectAll()
        m_Combo.SelectAll()
    End Sub

    Public Sub BeginUpdate()
        m_Combo.BeginUpdate()
    End Sub

    Public Sub EndUpdate()
        m_Combo.EndUpdate()
    End Sub

    Private Sub m_Combo_SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles m_Combo.SelectedValueChanged
        ' Passes the wrapper, not the ComboBox, as sender; the handler below does the same.
        RaiseEvent SelectedValueChanged(Me, e)
    End Sub

    Private Sub m_Combo_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles m_Combo.SelectedIndexChanged
        RaiseEvent SelectedIndexChanged(Me, e)
    End Sub

    Private Sub m_Combo_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles m_Combo.Leave
        ' Mono drops the selection on any key in the text, Escape too, while the text still shows the entry.
        If m_Combo.SelectedIndex = -1 AndAlso m_Combo.Text <> "" Then m_Combo.SelectedIndex = m_Combo.FindStringExact(m_Combo.Text)
        ' Example: with CheckNullValue set and the text "Xy" that no entry has, FindStringExact
        ' returned -1 above, so the message shows and the text is cleared.
        If CheckNullValue AndAlso m_Combo.SelectedIndex = -1 AndAlso m_Combo.Text <> "" Then
            MsgBox(NullValueMessage, MsgBoxStyle.Exclamation)
            m_Combo.Text = ""
        End If
        ' Raised last, so listeners see the restored selection or the cleared text.
        RaiseEvent Leave(Me, e)
    End Sub
End Class
