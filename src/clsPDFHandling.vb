' Loads PDF print and display settings from a stored procedure when constructed, then uses them to
' open or print PDF files. Get_DB_params maps each result row, by its Eintragnr, onto a property
' or a private message field. ShowPDF and Print_ShowPDF hand the file to the shell, and PrintPDF
' prints it through the PdfPrint library using the duplex, scale and PrintWithAdobe settings.
' Settings missing from the result keep their defaults of zero, False or Nothing.
Imports PdfPrintingNet

Public Class clsPDFHandling

  Private m_Printtype_Serienbrief As enum_Printtype
  Private m_Printtype_Banklagernd As enum_Printtype
  Private m_Printtype_Mehrfachdruck As enum_Printtype
  Private m_DisplayType As Enum_DisplayType
  Private m_PDFPrint_SimplexDuplex As Enum_SimplexDuplex
  Private m_PDFPrint_UseAcrobat As Boolean
  Private m_scale As Integer

#Region "Enums"

  Enum enum_Printtype
    PDFPrintingNet = 1
    ShowAcrobat = 2
    EDOKA_Default = 3
  End Enum

  Enum Enum_DisplayType
    ShowAcrobat = 1
    EDOKA_Default = 2
  End Enum

  Enum Enum_SimplexDuplex
    Simplex = 1
    Duplex = 2
  End Enum

  Enum Printtype
    Serienbrief = 1
    Banklagernd = 2
    Mehrfachdruck = 3
  End Enum

#End Region

#Region "Konstruktor"

  ''' <summary>
  ''' Construction queries the database, so creating an instance throws the wrapped exception from
  ''' Get_DB_params if the query fails.
  ''' </summary>
  Sub New()
    Get_DB_params()
  End Sub

#End Region

#Region "Properties"
  Public Property Printtype_Serienbrief() As Integer
    Get
      Return m_Printtype_Serienbrief
    End Get
    Set(ByVal Value As Integer)
      m_Printtype_Serienbrief = Value
    End Set
  End Property

  Public Property Printtype_Banklagernd() As Integer
    Get
      Return m_Printtype_Banklagernd
    End Get
    Set(ByVal Value As Integer)
      m_Printtype_Banklagernd = Value
    End Set
  End Property

  Public Property Printtype_Mehrfachdruck() As Integer
    Get
      Return m_Printtype_Mehrfachdruck
    End Get
    Set(ByVal Value As Integer)
      m_Printtype_Mehrfachdruck = Value
    End Set
  End Property

  Public Property DisplayType() As Integer
    Get
      Return m_DisplayType
    End Get
    Set(ByVal Value As Integer)
      m_DisplayType = Value
    End Set
  End Property

  Public Property PDFPrint_Simplexduplex() As Integer
    Get
      Return m_PDFPrint_SimplexDuplex
    End Get
    Set(ByVal Value As Integer)
      m_PDFPrint_SimplexDuplex = Value
    End Set
  End Property

  Public Property PDFPrint_UseAcrobat() As Boolean
    Get
      Return m_PDFPrint_UseAcrobat
    End Get
    Set(ByVal Value As Boolean)
      m_PDFPrint_UseAcrobat = Value
    End Set
  End Property

  Public Property Scale() As Int32
    Get
      Return m_scale
    End Get
    Set(ByVal Value As Int32)
      m_scale = Value
    End Set
  End Property

#End Region

#Region "Methoden"

  ''' <summary>
  ''' Filled by entries 7 and 8 and read only by Print_ShowPDF.
  ''' </summary>
  Dim Message As String
  Dim ShowMessage As Boolean = False
  Public Sub Get_DB_params()

    Dim cmdByProx As New SqlClient.SqlCommand
    Dim dt As New DataTable
    Dim da As New SqlClient.SqlDataAdapter(cmdByProx)

    cmdByProx.CommandText = "dbo.sp_Get_PDFPrint_Params"
    cmdByProx.CommandType = CommandType.StoredProcedure
    cmdByProx.Connection = conn.scoDBConnection

    Try
      da.Fill(dt)
      For Each row As DataRow In dt.Rows
        ' Values arrive as Beschreibung text and are implicitly converted to each property's type,
        ' so a non-numeric value for entries 1 to 4 or 9 throws and is wrapped below.
        Select Case row("Eintragnr")
          Case 1
            Printtype_Serienbrief = row("Beschreibung")
          Case 2
            Printtype_Banklagernd = row("Beschreibung")
          Case 3
            Printtype_Mehrfachdruck = row("Beschreibung")
          Case 4
            DisplayType = row("Beschreibung")
          Case 5
            ' Any text other than Simplex, including empty text, selects 2, which PrintPDF treats
            ' as duplex.
            If row("Beschreibung") = "Simplex" Then
              PDFPrint_Simplexduplex = 1
            Else
              PDFPrint_Simplexduplex = 2
            End If
          Case 6
            ' Only text equal to True enables the option; anything else disables it.
            If row("Beschreibung") = "True" Then
              PDFPrint_UseAcrobat = True
            Else
              PDFPrint_UseAcrobat = False
            End If
          Case 7
            If row("Beschreibung") = "True" Then
              ShowMessage = True
            Else
              ShowMessage = False
            End If
          Case 8
            Message = row("Beschreibung")
          Case 9
            Me.Scale = row("Beschreibung")
        End Select
      Next

    Catch ex As Exception
      Throw New Exception("clsPDFHandling:Get_Print_Params::" _
      + cmdByProx.CommandText + "::Error occured." + ex.Message, ex)
    Finally
      ' Only the command and adapter are disposed; the connection object is left as it is.
      cmdByProx.Dispose()
      da.Dispose()
    End Try
  End Sub

  ''' <summary>
  ''' With UseShellExecute the path is opened by the program the shell associates with it, and an
  ''' empty name returns at once. Disposing the Process object releases its handle without ending
  ''' the started program.
  ''' </summary>
  Public Function ShowPDF(ByVal druckjobname As String)

    If druckjobname = "" Then
      Exit Function
    End If

    Dim myProcess As System.Diagnostics.Process
    Dim startinfo As System.Diagnostics.ProcessStartInfo
    myProcess = New System.Diagnostics.Process()
    startinfo = New System.Diagnostics.ProcessStartInfo(druckjobname)

    startinfo.UseShellExecute = True
    startinfo.WindowStyle = ProcessWindowStyle.Normal

    myProcess.StartInfo = startinfo
    Try
      myProcess.Start()
    Finally
      myProcess.Dispose()
    End Try

  End Function

  Public Function Print_ShowPDF(ByVal druckjobname As String)

    If druckjobname = "" Then
      Exit Function
    End If

    ' Shows the configured message first, blocking until the user closes it, then opens the file
    ' the same way as ShowPDF.
    If ShowMessage = True Then
      MsgBox(Message, MsgBoxStyle.Information)
    End If

    Dim myProcess As System.Diagnostics.Process
    Dim startinfo As System.Diagnostics.ProcessStartInfo
    myProcess = New System.Diagnostics.Process()
    startinfo = New System.Diagnostics.ProcessStartInfo(druckjobname)

    startinfo.UseShellExecute = True
    startinfo.WindowStyle = ProcessWindowStyle.Normal

    myProcess.StartInfo = startinfo
    Try
      myProcess.Start()
    Finally
      myProcess.Dispose()
    End Try

  End Function

  Public Function PrintPDF(ByVal Druckjobname As String, ByVal Type As Integer)

    ' The progress form is shown before the empty-name check, and the Finally closes it on every
    ' exit, including that early return and any printing error.
    Dim frm As New frmPDFPrintDialog

    frm.Show()
    frm.Refresh()

    Try
    If Druckjobname = "" Then
      Exit Function
    End If

    Dim printer As New PdfPrint("Example Licensee", "YOUR_PDFPRINTING_LICENSE_KEY")
    ' Any setting other than 1 prints duplex with vertical binding.
    If PDFPrint_Simplexduplex = 1 Then
      printer.DuplexType = Printing.Duplex.Simplex
    Else
      printer.DuplexType = Printing.Duplex.Vertical
    End If

    ' Scale values outside 1 to 3 leave the library's default scaling untouched.
    Select Case Scale
      Case 1
        printer.Scale = PdfPrint.ScaleTypes.Zoom
      Case 2
        printer.Scale = PdfPrint.ScaleTypes.Fit
      Case 3
        printer.Scale = PdfPrint.ScaleTypes.RespectPrinterMargins
    End Select

    ' The string True is converted to Boolean before the comparison, so this branch follows the
    ' property's value.
    If PDFPrint_UseAcrobat = "True" Then
      printer.PrintWithAdobe(Druckjobname)
    Else
      printer.Print(Druckjobname)
    End If
    Finally
      frm.Close()
    End Try
  End Function
#End Region

End Class
