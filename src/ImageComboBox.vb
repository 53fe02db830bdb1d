''' <summary>
''' Draws a form's ComboBox with an image per entry: the ImageList image whose index is the
''' ImageIndexMember property of the item (ImgGenericList.Index; -1 = none), then the text.
''' Visible returns the value last set through this wrapper.
''' </summary>
Public Class ImageComboBox
    ''' <summary>
    ''' The form's own ComboBox; WithEvents lets the handlers below draw its entries and pass on its
    ''' selection event.
    ''' </summary>
    Private WithEvents m_Combo As ComboBox
    Private m_ImageList As ImageList
    Private m_ImageIndexMember As String = ""
    ''' <summary>
    ''' Kept apart from the combo's own Visible, which reads False while its form is hidden; the
    ''' getter returns the value last set through this wrapper.
    ''' </summary>
    Private m_Visible As Boolean

    Public Event SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs)

    Public Sub New(ByVal cb As ComboBox)
        m_Combo = cb
        m_Visible = cb.Visible
        ' Owner drawing makes the combo raise DrawItem for each entry, all at one fixed height.
        m_Combo.DrawMode = DrawMode.OwnerDrawFixed
    End Sub

    Public Property ImageList() As ImageList
        Get
            Return m_ImageList
        End Get
        Set(ByVal Value As ImageList)
            m_ImageList = Value
            ' Rows take the taller of image and font, so a 16-pixel image with a 13-pixel font
            ' gives 16-pixel rows; setting Nothing keeps the current height.
            If Not Value Is Nothing Then m_Combo.ItemHeight = Math.Max(Value.ImageSize.Height, m_Combo.Font.Height)
        End Set
    End Property

    Public Property ImageIndexMember() As String
        Get
            Return m_ImageIndexMember
        End Get
        Set(ByVal Value As String)
            m_ImageIndexMember = Value
            ' Invalidate redraws the combo so the images of the new member show at once.
            m_Combo.Invalidate()
        End Set
    End Property

    Public Property DataSource() As Object
        Get
            Return m_Combo.DataSource
        End Get
        Set(ByVal Value As Object)
            m_Combo.DataSource = Value
        End Set
    End Property

    Public Property DisplayMember() As String
        Get
            Return m_Combo.DisplayMember
        End Get
        Set(ByVal Value As String)
            m_Combo.DisplayMember = Value
        End Set
    End Property

    Public Property ValueMember() As String
        Get
            Return m_Combo.ValueMember
        End Get
        Set(ByVal Value As String)
            m_Combo.ValueMember = Value
        End Set
    End Property

    Public Property SelectedValue() As Object
        Get
            Return m_Combo.SelectedValue
        End Get
        Set(ByVal Value As Object)
            ' The value is converted with CInt, so it must be numeric: Nothing becomes 0 and the
            ' text "7" becomes 7.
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

    Public ReadOnly Property Items() As ComboBox.ObjectCollection
        Get
            Return m_Combo.Items
        End Get
    End Property

    Public Property Text() As String
        Get
            Return m_Combo.Text
        End Get
        Set(ByVal Value As String)
            m_Combo.Text = Value
        End Set
    End Property

    Public Property Visible() As Boolean
        Get
            Return m_Visible
        End Get
        Set(ByVal Value As Boolean)
            m_Visible = Value
            m_Combo.Visible = Value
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

    Public Sub BringToFront()
        m_Combo.BringToFront()
    End Sub

    Private Sub m_Combo_SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles m_Combo.SelectedValueChanged
        ' Passes the wrapper, not the ComboBox, as sender.
        RaiseEvent SelectedValueChanged(Me, e)
    End Sub

    Private Sub m_Combo_DrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs) Handles m_Combo.DrawItem
        ' The background is drawn before the index check, so an index of -1, as when nothing is
        ' selected, still gets a cleared area.
        e.DrawBackground()
        If e.Index < 0 OrElse e.Index >= m_Combo.Items.Count Then Exit Sub
        Dim item As Object = m_Combo.Items(e.Index)
        Dim x As Integer = e.Bounds.Left
        If Not m_ImageList Is Nothing Then
            Dim bild As Integer = -1
            If m_ImageIndexMember <> "" Then
                ' The image number is found by property name through TypeDescriptor, ignoring
                ' case, so any item type with that property works; an item without it gets no
                ' image.
                Dim pd As ComponentModel.PropertyDescriptor = ComponentModel.TypeDescriptor.GetProperties(item).Find(m_ImageIndexMember, True)
                If Not pd Is Nothing Then bild = CInt(pd.GetValue(item))
            End If
            ' Numbers outside the list, -1 included, draw no image but still leave the gap below,
            ' so all texts stay aligned.
            If bild >= 0 AndAlso bild < m_ImageList.Images.Count Then
                m_ImageList.Draw(e.Graphics, x, e.Bounds.Top, bild)
            End If
            ' With a 16-pixel image the text starts 18 pixels right of the row's left edge.
            x += m_ImageList.ImageSize.Width + 2
        End If
        ' GetItemText follows DisplayMember, so the text matches what the plain combo would show.
        TextRenderer.DrawText(e.Graphics, m_Combo.GetItemText(item), e.Font, New Point(x, e.Bounds.Top), e.ForeColor)
        e.DrawFocusRectangle()
    End Sub
End Class
