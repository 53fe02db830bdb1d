' Serializable pair of strings, a name and a value, set together by the constructor and
' replaceable through the properties.
Option Strict Off
Option Explicit On


<Serializable()> _
Public Class AvaloqDokumentWert

    Private strName As String
    Private strValue As String

    ''' <summary>
    ''' Assigns through the properties, so both fields hold exactly the given strings, Nothing
    ''' included.
    ''' </summary>
    Public Sub New(ByVal name As String, ByVal value As String)
        MyBase.New()
        Me.name = name
        Me.value = value
    End Sub

    Public Property name() As String
        Get
            Return strName
        End Get
        Set(ByVal Value As String)
            strName = Value
        End Set
    End Property

    Public Property value() As String
        Get
            Return strValue
        End Get
        Set(ByVal Value As String)
            strValue = Value
        End Set
    End Property
End Class
