''' <summary>
''' Carries the descriptive fields of one document entry: an identifier, a partner number and name,
''' an order number, a document type, a creation date kept as text, an Office flag and an Enum_Typ
''' value. The constructor copies all eight arguments into the backing fields without checks, so
''' Nothing or empty strings are stored as given. Each property reads or replaces its own field
''' directly, and no member derives a value from another, so instances can be changed freely after
''' creation. Enum_Typ numbers its members 1 to 3, so a 0 cast to Enum_Typ matches none of them.
''' </summary>
Public Class clsMehrfachdruck_Data

    Dim m_DokumentId As String

    Public Property DokumentId() As String
        Get
            Return m_DokumentId
        End Get
        Set(ByVal Value As String)
            m_DokumentId = Value
        End Set
    End Property

    Dim m_PartnerNr As String

    Public Property PartnerNr() As String
        Get
            Return m_PartnerNr
        End Get
        Set(ByVal Value As String)
            m_PartnerNr = Value
        End Set
    End Property


    Dim m_Typ As Enum_Typ

    Public Property Typ() As Enum_Typ
        Get
            Return m_Typ
        End Get
        Set(ByVal Value As Enum_Typ)
            m_Typ = Value
        End Set
    End Property

    Dim m_OfficeDokument As Boolean

    Public Property OfficeDokument() As Boolean
        Get
            Return m_OfficeDokument
        End Get
        Set(ByVal Value As Boolean)
            m_OfficeDokument = Value
        End Set
    End Property

    Enum Enum_Typ
        EDOKA = 1
        HOST = 2
        ZV = 3
    End Enum


    Dim m_DokumentTyp As String

    Public Property DokumentTyp() As String
        Get
            Return m_DokumentTyp
        End Get
        Set(ByVal Value As String)
            m_DokumentTyp = Value
        End Set
    End Property

    Dim m_Auftragnr As String

    Public Property Auftragnr() As String
        Get
            Return m_Auftragnr
        End Get
        Set(ByVal Value As String)
            m_Auftragnr = Value
        End Set
    End Property

    Dim m_PartnerName As String

    Public Property PartnerName() As String
        Get
            Return m_PartnerName
        End Get
        Set(ByVal Value As String)
            m_PartnerName = Value
        End Set
    End Property

    Dim m_Erstellungsdatum As String

    Public Property Erstellungsdatum() As String
        Get
            Return m_Erstellungsdatum
        End Get
        Set(ByVal Value As String)
            m_Erstellungsdatum = Value
        End Set
    End Property

    Public Sub New(ByVal DokID As String, ByVal iPartnerNr As String, ByVal sTyp As Enum_Typ, _
    ByVal bOfficeDokument As Boolean, ByVal sDokTyp As String, ByVal sAuftragnr As String, _
    ByVal sPartnerName As String, ByVal sErstellungsdatum As String)

        m_DokumentId = DokID
        m_PartnerNr = iPartnerNr
        m_Typ = sTyp
        m_OfficeDokument = bOfficeDokument
        m_DokumentTyp = sDokTyp
        m_Auftragnr = sAuftragnr
        m_PartnerName = sPartnerName
        m_Erstellungsdatum = sErstellungsdatum

    End Sub

End Class
