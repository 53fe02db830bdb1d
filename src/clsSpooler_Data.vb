''' <summary>
''' Holds the state of one spooler job: a numeric ID, an order number, a type, a status text and
''' status ID, a quantity kept as text, a Collection of data, a creation time and a file name. The
''' constructor copies its arguments into the fields, except the creation date, which arrives as a
''' string and is converted with CDate under the current culture. Text that cannot be read as a date
''' throws InvalidCastException, so no object is built. Because Collection is a reference type, the
''' object shares the caller's instance, and later changes on either side are visible to both. All
''' properties read and write their fields without checks.
''' </summary>
Public Class clsSpooler_Data

    Private m_JobID As Integer
    Public Property JobID() As Integer
        Get
            Return m_JobID
        End Get
        Set(ByVal Value As Integer)
            m_JobID = Value
        End Set
    End Property

    Private m_AuftragNR As String
    Public Property AuftragNr() As String
        Get
            Return m_AuftragNR
        End Get
        Set(ByVal Value As String)
            m_AuftragNR = Value
        End Set
    End Property

    Private m_Typ As String
    Public Property Typ() As String
        Get
            Return m_Typ
        End Get
        Set(ByVal Value As String)
            m_Typ = Value
        End Set
    End Property

    Private m_Status As String
    Public Property Status() As String
        Get
            Return m_Status
        End Get
        Set(ByVal Value As String)
            m_Status = Value
        End Set
    End Property

    Private m_StatusID As Integer
    Public Property StatusID() As Integer
        Get
            Return m_StatusID
        End Get
        Set(ByVal Value As Integer)
            m_StatusID = Value
        End Set
    End Property

    Private m_Anzahl As String
    Public Property Anzahl() As String
        Get
            Return m_Anzahl
        End Get
        Set(ByVal Value As String)
            m_Anzahl = Value
        End Set
    End Property

    Private m_Data As Collection
    Public Property Data() As Collection
        Get
            Return m_Data
        End Get
        Set(ByVal Value As Collection)
            m_Data = Value
        End Set
    End Property

    Private m_ErstelltAm As DateTime
    Public Property ErstelltAm() As DateTime
        Get
            Return m_ErstelltAm
        End Get
        Set(ByVal Value As DateTime)
            m_ErstelltAm = Value
        End Set
    End Property

    Dim m_DateiName As String
    Public Property DateiName() As String
        Get
            Return m_DateiName
        End Get
        Set(ByVal Value As String)
            m_DateiName = Value
        End Set
    End Property

    Public Sub New(ByVal JobID As Integer, ByVal sAuftragNr As String, ByVal sTyp As String, ByVal sStatus As String, ByVal sAnzahl As String, ByVal sData As Collection, ByVal sErstellungsdatum As String, ByVal iStatusID As Integer, ByVal sDateiName As String)
        m_JobID = JobID
        m_AuftragNR = sAuftragNr
        m_Typ = sTyp
        m_Status = sStatus
        m_Anzahl = sAnzahl
        m_Data = sData
        m_ErstelltAm = CDate(sErstellungsdatum)
        m_StatusID = iStatusID
        m_DateiName = sDateiName
    End Sub
End Class
