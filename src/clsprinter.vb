' Captures the Windows default printer's name, duplex mode and colour on construction and can push
' the duplex mode back later. Duplex and colour are held as text and converted to and from the
' printing types implicitly. Get_Default_Printer must run first, because the other reads address
' the printer by DefaultPrinterName. Reset_Douplex_Settings asks a stored procedure whether duplex
' should be restored and keeps the answer in the shared Reset_Printer_Duplex_Settings.
Imports System.Data.SqlClient
Imports System
Imports EDOKALib.DataAccess
Imports ElneVex.Globals
Imports EDOKALib.Common
Imports System.Drawing.Printing
Imports System.Data

Public Class clsprinter

    Private m_Defaultprintername As String
    Private m_duplexmode As String
    Private m_color As String

    Public Property DefaultPrinterName() As String
        Get
            Return Me.m_Defaultprintername
        End Get
        Set(ByVal Value As String)
            m_Defaultprintername = Value
        End Set
    End Property

    Public Property DuplexMode() As String
        Get
            Return Me.m_duplexmode
        End Get
        Set(ByVal Value As String)
            Me.m_duplexmode = Value
        End Set
    End Property

    Public Property Color() As String
        Get
            Return Me.m_color
        End Get
        Set(ByVal Value As String)
            Me.m_color = Value
        End Set
    End Property

    ''' <summary>
    ''' The order matters, because the last two reads use the name the first one stores.
    ''' </summary>
    Public Sub New()
        Get_Default_Printer()
        Get_Duplex_Mode()
        Get_Colormode()
    End Sub
    Public Sub Restore_Defaults()
        Set_Duplex_Mode()
    End Sub
    Public Function Get_Default_Printer() As String
        Dim objPrinterSettings As New PrinterSettings()
        Try
            ' A new PrinterSettings addresses the default printer, so its name is the default
            ' printer name.
            DefaultPrinterName = objPrinterSettings.PrinterName
            Get_Default_Printer = objPrinterSettings.PrinterName
        Catch ex As Exception
            Get_Default_Printer = ""
        Finally
            objPrinterSettings = Nothing
        End Try
    End Function

    Public Function Get_Colormode()
        Dim objPrintDocument As New PrintDocument()

        objPrintDocument.PrinterSettings.PrinterName = DefaultPrinterName

        'set the Color property
        Color = objPrintDocument.DefaultPageSettings.Color

    End Function
    Public Function Set_Colormode()
        Dim objPrintDocument As New PrintDocument()

        objPrintDocument.PrinterSettings.PrinterName = DefaultPrinterName

        'set the Color property
        objPrintDocument.DefaultPageSettings.Color = Color

    End Function
    Public Function Get_Duplex_Mode() As String
        Dim objPrinterSettings As New PrinterSettings()
        objPrinterSettings.PrinterName = DefaultPrinterName
        Try
            ' Also writes the duplex mode into the shared Globals.Duplexmode for code outside this
            ' class.
            Globals.Duplexmode = objPrinterSettings.Duplex
            DuplexMode = objPrinterSettings.Duplex
            Get_Duplex_Mode = objPrinterSettings.Duplex
        Catch ex As Exception
            Get_Duplex_Mode = Nothing
        Finally
            objPrinterSettings = Nothing
        End Try

    End Function
    Public Function Set_Duplex_Mode()
        Dim objPrintDocument As New PrintDocument()
        Dim objPageSettings As New PageSettings()
        ' Set duplex mode of the printer 
        With objPageSettings.PrinterSettings
            ' Converts the text in DuplexMode back to a Duplex value. Text that does not convert
            ' throws, since there is no handler here.
            .Duplex = DuplexMode
        End With
        objPrintDocument.DefaultPageSettings = objPageSettings
    End Function
    Public Function Reset_Douplex_Settings()
        ' Queries the database only while the shared value still equals Nothing; after that the
        ' stored answer is reused.
        If Reset_Printer_Duplex_Settings = Nothing Then
            Reset_Printer_Duplex_Settings = Get_Reset_Duplex_Settings()
        End If
        ' Example: a stored result of 1 reapplies the captured duplex mode, and any other value
        ' leaves the printer untouched.
        If Reset_Printer_Duplex_Settings = 1 Then
            Set_Duplex_Mode()
        End If
    End Function
    Public Function Get_Reset_Duplex_Settings() As Integer
        Dim cmd_reset_duplex_settings As New SqlCommand()

        With cmd_reset_duplex_settings
            Dim fres As Boolean = False
            .CommandText = "dbo.[sp_get_reset_duplex_settings]"
            .CommandType = CommandType.StoredProcedure
            .Connection = conn.scoDBConnection

            Try
                .Parameters.Add(New SqlParameter("@Resultat", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, 0))
                Try
                    ' Open errors are swallowed so that a shared connection which is already open
                    ' can still be used.
                    .Connection.Open()
                Catch ex As Exception
                End Try
                .ExecuteNonQuery()
                Get_Reset_Duplex_Settings = CInt(cmd_reset_duplex_settings.Parameters("@Resultat").Value)
            Catch ex As Exception
                ' Any failure is shown in a message box, and the function returns 0, the Integer
                ' default.
                MsgBox(ex.Message)
            Finally
                ' Closes the shared connection in every case, even if it was open before this
                ' call.
                .Connection.Close()
                .Dispose()
            End Try
        End With
    End Function

End Class
