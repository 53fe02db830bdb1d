''' <summary>
''' Plain data holder that pairs display text with an integer id and an optional index. The
''' constructors assign those properties, and only the three-argument one sets Index.
''' </summary>
Public Class ImgGenericList
#Region "Properties"
    Private _Display As String
    Public Property Display() As String
        Get
            Return _Display
        End Get
        Set(ByVal Value As String)
            _Display = Value
        End Set
    End Property

    Private _ID As Integer
    Public Property ID() As Integer
        Get
            Return _ID
        End Get
        Set(ByVal Value As Integer)
            _ID = Value
        End Set
    End Property

    ''' <summary>
    ''' Index starts at -1, so objects built with the parameterless or two-argument constructor
    ''' report -1 until it is set, which keeps them apart from an index of 0.
    ''' </summary>
    Private _Index As Integer = -1
    Public Property Index() As Integer
        Get
            Return _Index
        End Get
        Set(ByVal Value As Integer)
            _Index = Value
        End Set
    End Property
#End Region

#Region "Constructor"
    Sub New()
    End Sub

    Sub New(ByVal display As String, ByVal id As Integer)
        Me.Display = display
        Me.ID = id
    End Sub

    Sub New(ByVal display As String, ByVal id As Integer, ByVal index As Integer)
        Me.Display = display
        Me.ID = id
        Me.Index = index
    End Sub
#End Region
End Class
