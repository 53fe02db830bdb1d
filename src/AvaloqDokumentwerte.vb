' Reads an XML import file into a serializable set of document values: header elements become
' typed properties, every action/dokwerte/parameter element becomes a name/value entry, and
' parameters whose names carry an external-reference prefix are also copied into a three-column
' DataTable. init drives the work, calling HeaderInfo first and then filling both the entry list
' and the table. The lookup methods read the list that init filled. init never empties that list
' itself, so entries from earlier files remain unless clearAvaloqDokumentWerte is called between
' loads.
Imports System.Xml
Imports EdokaLib.Common
Imports QUAVARELLib

<Serializable()> _
Public Class AvaloqDokumentWerte

  Private m_Partnernr As Int32
  Private m_Personnr As Int32
  Private m_fanummer3 As String
  Private m_ordernr As String
  Private m_dokumenttypnr As String
  Private m_direkteErstellung As String
  Private m_dokumentpaket As String
  Private m_Postzustellung As String
  Private m_Zustaendig As String
  Private m_uslinks As String
  Private m_usrechts As String
  Private m_BCFrage As String
  Private m_statuswechsel As String
  Private m_dokumentdatum As String
  Private m_Verantwortlich As String
  ''' <summary>
  ''' After init has seen at least one parameter, this holds the same ArrayList object as
  ''' arrDoukmentWerte; until then it is Nothing unless a caller sets it.
  ''' </summary>
  Private m_adokumentwerte As ArrayList
  Private m_Dokumentid As String
  Private m_Avq_auth_extl_ref1 As String
  Private m_Avq_auth_extl_ref2 As String
  ''' <summary>
  ''' Rebuilt by init with the columns Doktype, RefNr and avq_auth_extl_ref, holding one row per
  ''' reference parameter.
  ''' </summary>
  Private m_avq_auth_extl_ref_dt As New DataTable

  ''' <summary>
  ''' Shared store for every parsed entry, read by the one-argument lookup and emptied only by
  ''' clearAvaloqDokumentWerte.
  ''' </summary>
  Private arrDoukmentWerte As New ArrayList
  Private objDokumentWert As AvaloqDokumentWert

  Public Property Partnernr() As Int32
    Get
      Return m_Partnernr
    End Get
    Set(ByVal Value As Int32)
      m_Partnernr = Value
    End Set
  End Property

  Public Property PersonNr() As Int32
    Get
      Return m_Personnr
    End Get
    Set(ByVal Value As Int32)
      m_Personnr = Value
    End Set
  End Property

  Public Property FANummer3() As String
    Get
      Return m_fanummer3
    End Get
    Set(ByVal Value As String)
      m_fanummer3 = Value
    End Set
  End Property

  Public Property Ordernr() As String
    Get
      Return m_ordernr
    End Get
    Set(ByVal Value As String)
      m_ordernr = Value
    End Set
  End Property

  Public Property Dokumenttypnr() As String
    Get
      Return m_dokumenttypnr
    End Get
    Set(ByVal Value As String)
      m_dokumenttypnr = Value
    End Set
  End Property

  Public Property Direkteerstellung() As String
    Get
      Return m_direkteErstellung
    End Get
    Set(ByVal Value As String)
      m_direkteErstellung = Value
    End Set
  End Property

  Public Property Dokumentpaket() As String
    Get
      Return m_dokumentpaket
    End Get
    Set(ByVal Value As String)
      m_dokumentpaket = Value
    End Set
  End Property

  Public Property Postzustellung() As String
    Get
      Return m_Postzustellung
    End Get
    Set(ByVal Value As String)
      m_Postzustellung = Value
    End Set
  End Property

  Public Property Zustaendig() As String
    Get
      Return m_Zustaendig
    End Get
    Set(ByVal Value As String)
      m_Zustaendig = Value
    End Set
  End Property

  Public Property USLinks() As String
    Get
      Return m_uslinks
    End Get
    Set(ByVal Value As String)
      m_uslinks = Value
    End Set
  End Property

  Public Property USRechts() As String
    Get
      Return m_usrechts
    End Get
    Set(ByVal Value As String)
      m_usrechts = Value
    End Set
  End Property


  Public Property BCFrage() As String
    Get
      Return m_BCFrage
    End Get
    Set(ByVal Value As String)
      m_BCFrage = Value
    End Set
  End Property

  Public Property Statuswechsel() As String
    Get
      Return m_statuswechsel
    End Get
    Set(ByVal Value As String)
      m_statuswechsel = Value
    End Set
  End Property

  Public Property Dokumentdatum() As String
    Get
      Return m_dokumentdatum
    End Get
    Set(ByVal Value As String)
      m_dokumentdatum = Value
    End Set
  End Property

  Public Property Verantwortlich() As String
    Get
      Return m_Verantwortlich
    End Get
    Set(ByVal Value As String)
      m_Verantwortlich = Value
    End Set
  End Property

  Public Property ADokumentwerte() As ArrayList
    Get
      Return m_adokumentwerte
    End Get
    Set(ByVal Value As ArrayList)
      m_adokumentwerte = Value
    End Set
  End Property

  Public Property Dokumentid() As String
    Get
      Return Me.m_Dokumentid
    End Get
    Set(ByVal Value As String)
      Me.m_Dokumentid = Value
    End Set

  End Property

  Public Property Avq_auth_extl_ref1() As String
    Get
      Return Me.m_Avq_auth_extl_ref1
    End Get
    Set(ByVal Value As String)
      Me.m_Avq_auth_extl_ref1 = Value
    End Set
  End Property

  Public Property Avq_auth_extl_ref2() As String
    Get
      Return Me.m_Avq_auth_extl_ref2
    End Get
    Set(ByVal Value As String)
      Me.m_Avq_auth_extl_ref2 = Value
    End Set
  End Property

  Public Property Avq_extl_ref_dt() As DataTable
    Get
      Return Me.m_avq_auth_extl_ref_dt
    End Get
    Set(ByVal value As DataTable)
      Me.m_avq_auth_extl_ref_dt = value
    End Set
  End Property

  ''' <summary>
  ''' Looks only two levels deep, at each top-level node of the document and its direct children, so
  ''' header fields must be direct children of the root element. Names are matched
  ''' case-insensitively through UCase. ACTIONID and CREATORTG are recognised but ignored, and
  ''' unknown names are skipped. A repeated element overwrites the earlier value.
  ''' </summary>
  Public Function HeaderInfo(ByRef doc As XmlDocument, ByVal xmlfile As String)
    For Each node As XmlNode In doc.ChildNodes
      For Each ctlNode As XmlNode In node.ChildNodes

        Select Case (UCase(ctlNode.Name))
          Case "ACTIONID"
          Case "CREATORTG"
          Case "PARTNERNR"
            ' Text is implicitly converted to Int32, so empty or non-numeric text throws, and init
            ' logs and rethrows it.
            Me.Partnernr = ctlNode.InnerText
          Case "PERSONNR"
            Me.PersonNr = ctlNode.InnerText
          Case "FANUMMER3"
            Me.FANummer3 = ctlNode.InnerText
          Case "ORDERNR"
            Me.Ordernr = ctlNode.InnerText.ToString
          Case "DOKUMENTTYPNR"
            Me.Dokumenttypnr = ctlNode.InnerText
          Case "DIREKTEERSTELLUNG"
            Me.Direkteerstellung = ctlNode.InnerText
          Case "DOKUMENTPAKET"
            Me.Dokumentpaket = ctlNode.InnerText
          Case "POSTZUSTELLUNG"
            Me.Postzustellung = ctlNode.InnerText
          Case "USLINKS"
            Me.USLinks = ctlNode.InnerText
          Case "USRECHTS"
            Me.USRechts = ctlNode.InnerText
          Case "ZUSTAENDIG"
            Me.Zustaendig = ctlNode.InnerText
          Case "VERANTWORTLICH"
            Me.Verantwortlich = ctlNode.InnerText
          Case "DOKUMENTDATUM"
            Me.Dokumentdatum = ctlNode.InnerText
          Case "BC"
            Me.BCFrage = ctlNode.InnerText
          Case "STATUSWECHSEL"
            Me.Statuswechsel = ctlNode.InnerText
          Case "DOKUMENTID"
            Me.Dokumentid = ctlNode.InnerText

        End Select

      Next
    Next
  End Function


  ''' <summary>
  ''' Each parameter is handled in its own Try, so one malformed parameter is logged and skipped
  ''' while the rest continue. A failure while loading the file or inside HeaderInfo is logged and
  ''' rethrown to the caller.
  ''' </summary>
  Public Function init(ByVal xmlImportFile As System.IO.FileInfo)
    Try
      Dim _xmlReadDoc = New XmlDocument
      _xmlReadDoc.Load(xmlImportFile.FullName)
      Me.HeaderInfo(_xmlReadDoc, xmlImportFile.FullName)

      Dim pNodelist As XmlNodeList = _xmlReadDoc.SelectNodes("action/dokwerte/parameter")
      Dim ctlCount As Integer = pNodelist.Count
      Dim pNode As XmlNode
      Dim name, Value As String

      ' Clearing rows and columns before re-adding the three columns lets init run again on the
      ' same instance without a duplicate column name error.
      Avq_extl_ref_dt.Rows.Clear()
      Avq_extl_ref_dt.Columns.Clear()

      Avq_extl_ref_dt.Columns.Add("Doktype")
      Avq_extl_ref_dt.Columns.Add("RefNr")
      Avq_extl_ref_dt.Columns.Add("avq_auth_extl_ref")

      If ctlCount > 0 Then
        Dim i As Integer = 0
        For Each pNode In pNodelist
          Try
            ' For a parameter without a name or value child, SelectSingleNode returns Nothing and
            ' reading InnerText throws. The inner Catch logs it, and no entry is added.
            name = pNode.SelectSingleNode("name").InnerText
            Value = pNode.SelectSingleNode("value").InnerText

            objDokumentWert = New AvaloqDokumentWert(name, Value)
            arrDoukmentWerte.Add(objDokumentWert)

            ' For ordinary parameters strVal stays as the raw name, so the Select below matches
            ' nothing and only the list entry is kept.
            Dim strVal As String = name
            Dim bytVal As String = ""
            ' The suffix is cut from the uppercased name at a fixed offset, so the prefix is
            ' expected at the start. For example, AVQ_AUTH_EXTL_REF1_ABC lacks the REF_ form,
            ' matches REF1_, and cutting 19 characters leaves ABC, giving the row (ABC, 1, value).
            ' AVQ_AUTH_EXTL_REF_12 cuts 18 characters and gives (12, 1, value).
            If (UCase(name).IndexOf("AVQ_AUTH_EXTL_REF_") > -1 Or UCase(name).IndexOf("AVQ_AUTH_EXTL_REF1_") > -1 Or UCase(name).IndexOf("AVQ_AUTH_EXTL_REF2_") > -1) Then
              If UCase(name).IndexOf("AVQ_AUTH_EXTL_REF_") > -1 Then
                strVal = "AVQ_AUTH_EXTL_REF"
                bytVal = UCase(name).Substring(18, Len(name) - 18)
              End If
              If UCase(name).IndexOf("AVQ_AUTH_EXTL_REF1_") > -1 Then
                strVal = "AVQ_AUTH_EXTL_REF1"
                bytVal = UCase(name).Substring(19, Len(name) - 19)
              End If

              If UCase(name).IndexOf("AVQ_AUTH_EXTL_REF2_") > -1 Then
                strVal = "AVQ_AUTH_EXTL_REF2"
                bytVal = UCase(name).Substring(19, Len(name) - 19)
              End If
            End If

            ' Plain REF and REF1 both map to RefNr 1, and REF2 maps to RefNr 2.
            Select Case UCase(strVal)
              Case "AVQ_AUTH_EXTL_REF", "AVQ_AUTH_EXTL_REF1"
                Dim row1 As DataRow = Avq_extl_ref_dt.NewRow
                row1(0) = bytVal
                row1(1) = 1
                row1(2) = Value
                Avq_extl_ref_dt.Rows.Add(row1)
              Case "AVQ_AUTH_EXTL_REF2"
                Dim row1 As DataRow = Avq_extl_ref_dt.NewRow
                row1(0) = bytVal
                row1(1) = 2
                row1(2) = Value
                Avq_extl_ref_dt.Rows.Add(row1)
            End Select

          Catch ex As Exception
            Errorhandling.TraceHelper.Msg("EdokaLib.Common.Action.Load", ex.Message + ex.StackTrace, TraceLevel.[Error])
          End Try
          i = i + 1

        Next
        ' This assigns the same list object, not a copy, so later clears or additions show through
        ' ADokumentwerte. With no parameters the property keeps its previous value.
        Me.ADokumentwerte = arrDoukmentWerte
      End If
    Catch ex As Exception
      Errorhandling.TraceHelper.Msg("EdokaLib.Common.Action.Load", ex.Message + ex.StackTrace, TraceLevel.[Error])
      Throw ex

    End Try

  End Function

  ''' <summary>
  ''' Scans the whole list and keeps overwriting its result, so with duplicate names the last match
  ''' wins. It returns Nothing when none match or the list is empty.
  ''' </summary>
  Public Function getAvaloqDokumentWertByName(ByVal name As String) As AvaloqDokumentWert
    Dim dok As AvaloqDokumentWert = Nothing
    Dim i As Integer
    For i = 0 To arrDoukmentWerte.Count - 1
      If Me.arrDoukmentWerte(i).name = name Then
        dok = CType(arrDoukmentWerte(i), AvaloqDokumentWert)
      End If
    Next
    Return dok
  End Function


  ''' <summary>
  ''' Searches the caller's list rather than the instance's and returns the first element whose name
  ''' equals either name or Techname. Any exception, such as a Nothing list, is swallowed, and the
  ''' function then returns Nothing.
  ''' </summary>
  Public Function getAvaloqDokumentWertByName(ByVal aDokumentwerte As ArrayList, ByVal name As String, ByVal Techname As String) As AvaloqDokumentWert
    Dim dok As AvaloqDokumentWert = Nothing
    Try
      Dim dokw As AvaloqDokumentWert
      Dim i As Integer
      For i = 0 To aDokumentwerte.Count - 1
        dokw = CType(aDokumentwerte(i), AvaloqDokumentWert)
        If aDokumentwerte(i).name = name Or aDokumentwerte(i).name = Techname Then
          Return dokw
        End If
      Next
      Return dok
    Catch
    End Try
  End Function

  ''' <summary>
  ''' Because ADokumentwerte points at the same object after init, it is emptied as well.
  ''' </summary>
  Public Sub clearAvaloqDokumentWerte()
    Me.arrDoukmentWerte.Clear()
  End Sub

End Class
