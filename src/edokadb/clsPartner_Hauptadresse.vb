' Maps one record onto 64 Sql-typed fields and moves it between those fields and SQL Server
' through five stored procedures named dbo.[pr_Partner_Hauptadresse_...]. Callers set values
' through the properties and then call Insert or Update, which send every field as a parameter.
' Delete and SelectOne send only iNRPAR00, and SelectOne also copies the first returned row back
' into the fields, so the same object can be loaded, edited and saved. Each of the five database
' methods uses the same pattern. It opens and closes m_scoMainConnection itself when
' m_bMainConnectionIsCreatedLocal is set, and otherwise joins the provider's pending transaction.
' It then reads the @iErrorCode output and throws on any nonzero value.
Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Namespace edokadb

    ''' <summary>
    ''' Holds one record as Sql* structures, so a database NULL is kept as its own value, apart from
    ''' zero or an empty string. The overridden methods take no arguments and work on these fields
    ''' directly, so the object is stateful. After a SelectOne that finds a row, the fields are
    ''' exactly what a following Update would send back unless properties change them in between.
    ''' </summary>
    Public Class clsPartner_Hauptadresse
        Inherits clsDBInteractionBase
        
#Region "Local Fields"
        
        Private m_daValidto As SqlDateTime
        ''' <summary>
        ''' Sent as Decimal with precision 5 and scale 1, which allows four digits before the point
        ''' and one after. 1234.5 fits, but 12345.0 needs six digits and does not.
        ''' </summary>
        Private m_dcAZVRNHI As SqlDecimal
        ''' <summary>
        ''' The only parameter declared non-nullable, and the only value that Delete and SelectOne
        ''' send. Its setter refuses SqlInt32.Null, and SelectOne reads its column without a DBNull
        ''' check.
        ''' </summary>
        Private m_iNRPAR00 As SqlInt32
        ''' <summary>
        ''' One of two nullable 32-bit codes, together with m_iCDSTRPT. Both go out as Int with
        ''' precision 10.
        ''' </summary>
        Private m_iCDORTPT As SqlInt32
        Private m_iCDSTRPT As SqlInt32
        ''' <summary>
        ''' String fields go out as NVarChar with the sizes declared in Insert and Update. Most
        ''' allow 255 characters, and the narrower ones are noted next to them.
        ''' </summary>
        Private m_sBEORTZS As SqlString
        ''' <summary>
        ''' Its parameter size is 16 characters.
        ''' </summary>
        Private m_sNRPARVO As SqlString
        ''' <summary>
        ''' Its parameter size is 10 characters, the same as NRSTC00 and CDPLZ00.
        ''' </summary>
        Private m_sNRFCHPT As SqlString
        Private m_sBEWEI00 As SqlString
        Private m_sBENNMZ2 As SqlString
        Private m_sBEVNMZH As SqlString
        ''' <summary>
        ''' One of seven single-character fields, together with SAREC01, SAVRS00, SAKTRNA, CDPAW00,
        ''' BETRZNN and BETRZZH. Their parameters have size 1, so only the first character of a
        ''' longer string is sent.
        ''' </summary>
        Private m_sSAREC00 As SqlString
        Private m_sBETRZZH As SqlString
        Private m_sBENNMZ1 As SqlString
        Private m_sBESTR00 As SqlString
        Private m_sSAVRS00 As SqlString
        ''' <summary>
        ''' Its parameter size is 8 characters, the same as CDKTRNA.
        ''' </summary>
        Private m_sCDMUTER As SqlString
        ''' <summary>
        ''' BEBAN01 and BEBAN02 are limited to 150 characters when sent.
        ''' </summary>
        Private m_sBEBAN01 As SqlString
        Private m_sBEBAN02 As SqlString
        Private m_sBEDIS00 As SqlString
        Private m_sNRSTC00 As SqlString
        ''' <summary>
        ''' Its parameter size is 6 characters, the narrowest limit apart from the single-character
        ''' fields.
        ''' </summary>
        Private m_sNRHAU00 As SqlString
        Private m_sBEORTPT As SqlString
        Private m_sCDPLZ00 As SqlString
        Private m_sBENNM01 As SqlString
        Private m_sCDPAW00 As SqlString
        ''' <summary>
        ''' The one BENNM field whose parameter is 35 characters instead of 255.
        ''' </summary>
        Private m_sBENNM02 As SqlString
        Private m_sBEFCHPT As SqlString
        Private m_sBEVNM04 As SqlString
        Private m_sBEVNM01 As SqlString
        Private m_sSAREC01 As SqlString
        Private m_sBEVNM03 As SqlString
        Private m_sBEVNM02 As SqlString
        Private m_sSAKTRNA As SqlString
        Private m_sCDKTRNA As SqlString
        Private m_sBENAM03 As SqlString
        Private m_sBECOT02 As SqlString
        Private m_sBECOT01 As SqlString
        Private m_sBETTN00 As SqlString
        Private m_sBETRZNN As SqlString
        Private m_sBENAM02 As SqlString
        Private m_sBENAM01 As SqlString
        ''' <summary>
        ''' First of three SmallDateTime fields, together with TSMUT00 and DMKTRNA. SmallDateTime
        ''' keeps whole minutes and has a narrower range than DateTime, so these values can come
        ''' back rounded.
        ''' </summary>
        Private m_daDMERF00 As SqlDateTime
        Private m_daTSMUT00 As SqlDateTime
        Private m_daDMKTRNA As SqlDateTime

        ''' <summary>
        ''' The 19 SqlInt16 fields go out as SmallInt with precision 5. They hold values from -32768
        ''' to 32767, and each may be Null.
        ''' </summary>
        Private m_siNRFOG02 As SqlInt16
        Private m_siNRADR00 As SqlInt16
        Private m_siNRVRNRI As SqlInt16
        Private m_siNRNZUZH As SqlInt16
        Private m_siNRZHK00 As SqlInt16
        Private m_siNRARDZH As SqlInt16
        Private m_siNRTTVZH As SqlInt16
        Private m_siNRNZU00 As SqlInt16
        Private m_siNRARD00 As SqlInt16
        Private m_siNRTTV00 As SqlInt16
        Private m_siNRTTZ00 As SqlInt16
        Private m_siNRTTZZH As SqlInt16
        Private m_siNRUZG00 As SqlInt16
        Private m_siNRNGR00 As SqlInt16
        Private m_siNRFOG01 As SqlInt16
        Private m_siNRVRN00 As SqlInt16
        Private m_siNRVAZ00 As SqlInt16
        Private m_siNRLND00 As SqlInt16
        Private m_siNRAAT00 As SqlInt16
#End Region ' Local Fields
        
#Region "Constructors - Destructor"
        
        ''' <summary>
        ''' Only forwards to the base constructor. Every field keeps its structure default until a
        ''' property set or SelectOne assigns it.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub
#End Region ' Constructors - Destructor
        
#Region "Interface implementation"
        
        Public Overrides Function Insert() As Boolean
            
            ' Create Instance of Connection and Command Object
            Dim myCommand As New SqlCommand
            
            ' Mark the Command as a SPROC
            myCommand.CommandText = "dbo.[pr_Partner_Hauptadresse_Insert]"
            ' With StoredProcedure, SqlClient calls the procedure by name and binds each parameter
            ' by its name. The order of the Add calls below does not matter, but every name must
            ' match a parameter of the procedure.
            myCommand.CommandType = CommandType.StoredProcedure
            
            ' Add Parameters to SPROC
            myCommand.Connection = m_scoMainConnection
            
            ' Building the parameters, executing and reading @iErrorCode all sit inside the Try. A
            ' bad value, a lost connection or a nonzero code therefore all leave through the one
            ' Catch, and the Finally still releases the connection and the command.
            Try
                ' The ten-argument SqlParameter constructor takes name, type, size, direction,
                ' nullability, precision, scale, source column, row version and value, in that
                ' order. The value is the Sql structure itself, and a Null structure reaches the
                ' procedure as database NULL.
                myCommand.Parameters.Add(New SqlParameter("@iNRPAR00", SqlDbType.Int, 4, ParameterDirection.Input, _
                        False, (CType(10, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_iNRPAR00))
                ' SmallInt parameters use size 2 and precision 5. A SqlInt16 field cannot hold
                ' anything outside -32768 to 32767, so no range error can come from these values
                ' when they are sent.
                myCommand.Parameters.Add(New SqlParameter("@siNRADR00", SqlDbType.SmallInt, 2, ParameterDirection.Input, _
                        True, (CType(5, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_siNRADR00))
                myCommand.Parameters.Add(New SqlParameter("@siNRVRN00", SqlDbType.SmallInt, 2, ParameterDirection.Input, _
                        True, (CType(5, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_siNRVRN00))
                myCommand.Parameters.Add(New SqlParameter("@siNRAAT00", SqlDbType.SmallInt, 2, ParameterDirection.Input, _
                        True, (CType(5, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_siNRAAT00))
                ' NVarChar sizes count characters. For an input parameter SqlClient sends at most
                ' Size characters, so a 20-character NRPARVO reaches the procedure as its first 16
                ' characters, with no error raised.
                myCommand.Parameters.Add(New SqlParameter("@sNRPARVO", SqlDbType.NVarChar, 16, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sNRPARVO))
                myCommand.Parameters.Add(New SqlParameter("@siNRVAZ00", SqlDbType.SmallInt, 2, ParameterDirection.Input, _
                        True, (CType(5, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_siNRVAZ00))
                myCommand.Parameters.Add(New SqlParameter("@siNRARD00", SqlDbType.SmallInt, 2, ParameterDirection.Input, _
                        True, (CType(5, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_siNRARD00))
                myCommand.Parameters.Add(New SqlParameter("@siNRTTV00", SqlDbType.SmallInt, 2, ParameterDirection.Input, _
                        True, (CType(5, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_siNRTTV00))
                myCommand.Parameters.Add(New SqlParameter("@sBEVNM01", SqlDbType.NVarChar, 255, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sBEVNM01))
                myCommand.Parameters.Add(New SqlParameter("@sBEVNM02", SqlDbType.NVarChar, 255, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sBEVNM02))
                myCommand.Parameters.Add(New SqlParameter("@sBEVNM03", SqlDbType.NVarChar, 255, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sBEVNM03))
                myCommand.Parameters.Add(New SqlParameter("@sBEVNM04", SqlDbType.NVarChar, 255, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sBEVNM04))
                myCommand.Parameters.Add(New SqlParameter("@siNRTTZ00", SqlDbType.SmallInt, 2, ParameterDirection.Input, _
                        True, (CType(5, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_siNRTTZ00))
                myCommand.Parameters.Add(New SqlParameter("@sBENNM01", SqlDbType.NVarChar, 255, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sBENNM01))
                ' Size 1, so a value such as "AB" reaches the procedure as "A".
                myCommand.Parameters.Add(New SqlParameter("@sBETRZNN", SqlDbType.NVarChar, 1, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sBETRZNN))
                ' Only 35 characters are sent, so a 40-character value loses its last five.
                myCommand.Parameters.Add(New SqlParameter("@sBENNM02", SqlDbType.NVarChar, 35, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sBENNM02))
                myCommand.Parameters.Add(New SqlParameter("@siNRNZU00", SqlDbType.SmallInt, 2, ParameterDirection.Input, _
                        True, (CType(5, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_siNRNZU00))
                myCommand.Parameters.Add(New SqlParameter("@sBETTN00", SqlDbType.NVarChar, 255, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sBETTN00))
                myCommand.Parameters.Add(New SqlParameter("@sBENAM01", SqlDbType.NVarChar, 255, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sBENAM01))
                myCommand.Parameters.Add(New SqlParameter("@sBENAM02", SqlDbType.NVarChar, 255, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sBENAM02))
                myCommand.Parameters.Add(New SqlParameter("@sBENAM03", SqlDbType.NVarChar, 255, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sBENAM03))
                myCommand.Parameters.Add(New SqlParameter("@sBECOT01", SqlDbType.NVarChar, 255, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sBECOT01))
                myCommand.Parameters.Add(New SqlParameter("@sBECOT02", SqlDbType.NVarChar, 255, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sBECOT02))
                myCommand.Parameters.Add(New SqlParameter("@siNRZHK00", SqlDbType.SmallInt, 2, ParameterDirection.Input, _
                        True, (CType(5, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_siNRZHK00))
                myCommand.Parameters.Add(New SqlParameter("@siNRARDZH", SqlDbType.SmallInt, 2, ParameterDirection.Input, _
                        True, (CType(5, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_siNRARDZH))
                myCommand.Parameters.Add(New SqlParameter("@siNRTTVZH", SqlDbType.SmallInt, 2, ParameterDirection.Input, _
                        True, (CType(5, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_siNRTTVZH))
                myCommand.Parameters.Add(New SqlParameter("@sBEVNMZH", SqlDbType.NVarChar, 255, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sBEVNMZH))
                myCommand.Parameters.Add(New SqlParameter("@siNRTTZZH", SqlDbType.SmallInt, 2, ParameterDirection.Input, _
                        True, (CType(5, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_siNRTTZZH))
                myCommand.Parameters.Add(New SqlParameter("@sBENNMZ1", SqlDbType.NVarChar, 255, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sBENNMZ1))
                myCommand.Parameters.Add(New SqlParameter("@sBETRZZH", SqlDbType.NVarChar, 1, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sBETRZZH))
                myCommand.Parameters.Add(New SqlParameter("@sBENNMZ2", SqlDbType.NVarChar, 255, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sBENNMZ2))
                myCommand.Parameters.Add(New SqlParameter("@siNRNZUZH", SqlDbType.SmallInt, 2, ParameterDirection.Input, _
                        True, (CType(5, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_siNRNZUZH))
                myCommand.Parameters.Add(New SqlParameter("@sBEORTZS", SqlDbType.NVarChar, 255, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sBEORTZS))
                myCommand.Parameters.Add(New SqlParameter("@sBEWEI00", SqlDbType.NVarChar, 255, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sBEWEI00))
                myCommand.Parameters.Add(New SqlParameter("@sBEFCHPT", SqlDbType.NVarChar, 16, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sBEFCHPT))
                myCommand.Parameters.Add(New SqlParameter("@sNRFCHPT", SqlDbType.NVarChar, 10, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sNRFCHPT))
                myCommand.Parameters.Add(New SqlParameter("@sBESTR00", SqlDbType.NVarChar, 255, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sBESTR00))
                ' Six characters at most, so "123456789" is sent as "123456".
                myCommand.Parameters.Add(New SqlParameter("@sNRHAU00", SqlDbType.NVarChar, 6, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sNRHAU00))
                myCommand.Parameters.Add(New SqlParameter("@sNRSTC00", SqlDbType.NVarChar, 10, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sNRSTC00))
                myCommand.Parameters.Add(New SqlParameter("@siNRLND00", SqlDbType.SmallInt, 2, ParameterDirection.Input, _
                        True, (CType(5, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_siNRLND00))
                myCommand.Parameters.Add(New SqlParameter("@sCDPLZ00", SqlDbType.NVarChar, 10, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sCDPLZ00))
                myCommand.Parameters.Add(New SqlParameter("@sBEORTPT", SqlDbType.NVarChar, 255, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sBEORTPT))
                myCommand.Parameters.Add(New SqlParameter("@sBEDIS00", SqlDbType.NVarChar, 255, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sBEDIS00))
                myCommand.Parameters.Add(New SqlParameter("@iCDORTPT", SqlDbType.Int, 4, ParameterDirection.Input, _
                        True, (CType(10, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_iCDORTPT))
                myCommand.Parameters.Add(New SqlParameter("@iCDSTRPT", SqlDbType.Int, 4, ParameterDirection.Input, _
                        True, (CType(10, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_iCDSTRPT))
                myCommand.Parameters.Add(New SqlParameter("@sSAVRS00", SqlDbType.NVarChar, 1, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sSAVRS00))
                myCommand.Parameters.Add(New SqlParameter("@siNRUZG00", SqlDbType.SmallInt, 2, ParameterDirection.Input, _
                        True, (CType(5, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_siNRUZG00))
                myCommand.Parameters.Add(New SqlParameter("@siNRNGR00", SqlDbType.SmallInt, 2, ParameterDirection.Input, _
                        True, (CType(5, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_siNRNGR00))
                myCommand.Parameters.Add(New SqlParameter("@siNRFOG01", SqlDbType.SmallInt, 2, ParameterDirection.Input, _
                        True, (CType(5, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_siNRFOG01))
                ' BEBAN01 and BEBAN02 are each cut to 150 characters.
                myCommand.Parameters.Add(New SqlParameter("@sBEBAN01", SqlDbType.NVarChar, 150, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sBEBAN01))
                myCommand.Parameters.Add(New SqlParameter("@siNRFOG02", SqlDbType.SmallInt, 2, ParameterDirection.Input, _
                        True, (CType(5, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_siNRFOG02))
                myCommand.Parameters.Add(New SqlParameter("@sBEBAN02", SqlDbType.NVarChar, 150, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sBEBAN02))
                myCommand.Parameters.Add(New SqlParameter("@siNRVRNRI", SqlDbType.SmallInt, 2, ParameterDirection.Input, _
                        True, (CType(5, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_siNRVRNRI))
                myCommand.Parameters.Add(New SqlParameter("@sCDMUTER", SqlDbType.NVarChar, 8, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sCDMUTER))
                ' SmallDateTime stores whole minutes and rounds away the seconds. 10:15:20 is
                ' stored as 10:15 and 10:15:40 as 10:16, and a date outside the SmallDateTime
                ' range cannot be stored at all.
                myCommand.Parameters.Add(New SqlParameter("@daTSMUT00", SqlDbType.SmallDateTime, 4, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_daTSMUT00))
                ' The only parameter with a nonzero scale. Precision 5 and scale 1 leave four
                ' integer digits, so 9999.9 is the largest value that fits.
                myCommand.Parameters.Add(New SqlParameter("@dcAZVRNHI", SqlDbType.Decimal, 5, ParameterDirection.Input, _
                        True, (CType(5, Byte)), (CType(1, Byte)), "", DataRowVersion.Proposed, m_dcAZVRNHI))
                myCommand.Parameters.Add(New SqlParameter("@daDMERF00", SqlDbType.SmallDateTime, 4, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_daDMERF00))
                myCommand.Parameters.Add(New SqlParameter("@sSAREC00", SqlDbType.NVarChar, 1, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sSAREC00))
                myCommand.Parameters.Add(New SqlParameter("@daDMKTRNA", SqlDbType.SmallDateTime, 4, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_daDMKTRNA))
                myCommand.Parameters.Add(New SqlParameter("@sCDKTRNA", SqlDbType.NVarChar, 8, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sCDKTRNA))
                myCommand.Parameters.Add(New SqlParameter("@sSAKTRNA", SqlDbType.NVarChar, 1, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sSAKTRNA))
                myCommand.Parameters.Add(New SqlParameter("@sCDPAW00", SqlDbType.NVarChar, 1, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sCDPAW00))
                myCommand.Parameters.Add(New SqlParameter("@sSAREC01", SqlDbType.NVarChar, 1, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sSAREC01))
                ' The only date sent as DateTime of size 8, so it keeps the seconds that the three
                ' SmallDateTime parameters above would round away.
                myCommand.Parameters.Add(New SqlParameter("@davalidto", SqlDbType.DateTime, 8, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_daValidto))
                ' The only output parameter. It starts from m_iErrorCode, but the value the
                ' procedure assigns is the one read back after ExecuteNonQuery returns.
                myCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, _
                        True, (CType(10, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_iErrorCode))
                
                ' When this object owns the connection, it opens it here and closes it in Finally,
                ' so each call is one open, execute and close cycle. Otherwise the connection's
                ' state belongs to m_cpMainConnectionProvider, and this method neither opens nor
                ' closes it, so ExecuteNonQuery needs it already open.
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Open()
                Else
                    ' SqlClient refuses to run a command on a connection that has a pending local
                    ' transaction unless the command's Transaction is set. So the command is
                    ' enlisted whenever the provider reports one, and with none pending it runs on
                    ' its own.
                    If m_cpMainConnectionProvider.bIsTransactionPending = True _
                             Then
                        myCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If
                
                ' The rows-affected count is discarded. Success is judged only by @iErrorCode and
                ' by the absence of an exception.
                myCommand.ExecuteNonQuery()
                
                ' Keeps the procedure's code in m_iErrorCode, where it stays on the object whether
                ' this method then returns or throws.
                Me.m_iErrorCode = New SqlInt32(CType(myCommand.Parameters("@iErrorCode").Value, SqlInt32))
                ' Zero means success and any other value becomes an exception. A returned 5, for
                ' example, raises "...reported the ErrorCode: 5", which the Catch below then
                ' wraps.
                If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                    
                    Throw New Exception("Stored Procedure 'pr_Partner_Hauptadresse_Insert' reported the ErrorCode: " _
                                + m_iErrorCode.ToString)
                End If
                
                ' Reached only when the code is zero, so True is the only value this method ever
                ' returns.
                Return True
            
            Catch ex As Exception
                ' Wraps every failure, including the nonzero-code exception above, in a new
                ' Exception that names the class and method. The original, with the procedure's
                ' code or the SqlClient error, is in InnerException. For code 5 the caller sees
                ' "clsPartner_Hauptadresse::Insert::Error occured." on the outside and the
                ' ErrorCode message one level down.
                Throw New Exception("clsPartner_Hauptadresse::Insert::Error occured.", ex)
            Finally
                ' Closes only a connection this object owns, so a provider-owned connection stays
                ' open for later commands in the same transaction. This runs after Return True as
                ' well as after a throw.
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Close()
                End If
                ' Disposing the command releases it without changing whether the connection is
                ' open.
                myCommand.Dispose()
            End Try
        End Function
        
        ''' <summary>
        ''' Follows the same parameter list, sizes and flow as Insert, but calls
        ''' dbo.[pr_Partner_Hauptadresse_Update]. Every field is sent, a Null one as database NULL.
        ''' What the procedure stores therefore depends on all 64 values, not only on the properties
        ''' changed since the last SelectOne.
        ''' </summary>
        Public Overrides Function Update() As Boolean
            
            ' Create Instance of Connection and Command Object
            Dim myCommand As New SqlCommand
            
            ' Mark the Command as a SPROC
            myCommand.CommandText = "dbo.[pr_Partner_Hauptadresse_Update]"
            myCommand.CommandType = CommandType.StoredProcedure
            
            ' Add Parameters to SPROC
            myCommand.Connection = m_scoMainConnection
            
            Try
                ' iNRPAR00 is again the one parameter declared non-nullable, in line with its
                ' setter.
                myCommand.Parameters.Add(New SqlParameter("@iNRPAR00", SqlDbType.Int, 4, ParameterDirection.Input, _
                        False, (CType(10, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_iNRPAR00))
                myCommand.Parameters.Add(New SqlParameter("@siNRADR00", SqlDbType.SmallInt, 2, ParameterDirection.Input, _
                        True, (CType(5, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_siNRADR00))
                myCommand.Parameters.Add(New SqlParameter("@siNRVRN00", SqlDbType.SmallInt, 2, ParameterDirection.Input, _
                        True, (CType(5, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_siNRVRN00))
                myCommand.Parameters.Add(New SqlParameter("@siNRAAT00", SqlDbType.SmallInt, 2, ParameterDirection.Input, _
                        True, (CType(5, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_siNRAAT00))
                myCommand.Parameters.Add(New SqlParameter("@sNRPARVO", SqlDbType.NVarChar, 16, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sNRPARVO))
                myCommand.Parameters.Add(New SqlParameter("@siNRVAZ00", SqlDbType.SmallInt, 2, ParameterDirection.Input, _
                        True, (CType(5, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_siNRVAZ00))
                myCommand.Parameters.Add(New SqlParameter("@siNRARD00", SqlDbType.SmallInt, 2, ParameterDirection.Input, _
                        True, (CType(5, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_siNRARD00))
                myCommand.Parameters.Add(New SqlParameter("@siNRTTV00", SqlDbType.SmallInt, 2, ParameterDirection.Input, _
                        True, (CType(5, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_siNRTTV00))
                myCommand.Parameters.Add(New SqlParameter("@sBEVNM01", SqlDbType.NVarChar, 255, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sBEVNM01))
                myCommand.Parameters.Add(New SqlParameter("@sBEVNM02", SqlDbType.NVarChar, 255, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sBEVNM02))
                myCommand.Parameters.Add(New SqlParameter("@sBEVNM03", SqlDbType.NVarChar, 255, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sBEVNM03))
                myCommand.Parameters.Add(New SqlParameter("@sBEVNM04", SqlDbType.NVarChar, 255, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sBEVNM04))
                myCommand.Parameters.Add(New SqlParameter("@siNRTTZ00", SqlDbType.SmallInt, 2, ParameterDirection.Input, _
                        True, (CType(5, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_siNRTTZ00))
                myCommand.Parameters.Add(New SqlParameter("@sBENNM01", SqlDbType.NVarChar, 255, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sBENNM01))
                myCommand.Parameters.Add(New SqlParameter("@sBETRZNN", SqlDbType.NVarChar, 1, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sBETRZNN))
                myCommand.Parameters.Add(New SqlParameter("@sBENNM02", SqlDbType.NVarChar, 35, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sBENNM02))
                myCommand.Parameters.Add(New SqlParameter("@siNRNZU00", SqlDbType.SmallInt, 2, ParameterDirection.Input, _
                        True, (CType(5, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_siNRNZU00))
                myCommand.Parameters.Add(New SqlParameter("@sBETTN00", SqlDbType.NVarChar, 255, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sBETTN00))
                myCommand.Parameters.Add(New SqlParameter("@sBENAM01", SqlDbType.NVarChar, 255, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sBENAM01))
                myCommand.Parameters.Add(New SqlParameter("@sBENAM02", SqlDbType.NVarChar, 255, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sBENAM02))
                myCommand.Parameters.Add(New SqlParameter("@sBENAM03", SqlDbType.NVarChar, 255, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sBENAM03))
                myCommand.Parameters.Add(New SqlParameter("@sBECOT01", SqlDbType.NVarChar, 255, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sBECOT01))
                myCommand.Parameters.Add(New SqlParameter("@sBECOT02", SqlDbType.NVarChar, 255, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sBECOT02))
                myCommand.Parameters.Add(New SqlParameter("@siNRZHK00", SqlDbType.SmallInt, 2, ParameterDirection.Input, _
                        True, (CType(5, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_siNRZHK00))
                myCommand.Parameters.Add(New SqlParameter("@siNRARDZH", SqlDbType.SmallInt, 2, ParameterDirection.Input, _
                        True, (CType(5, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_siNRARDZH))
                myCommand.Parameters.Add(New SqlParameter("@siNRTTVZH", SqlDbType.SmallInt, 2, ParameterDirection.Input, _
                        True, (CType(5, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_siNRTTVZH))
                myCommand.Parameters.Add(New SqlParameter("@sBEVNMZH", SqlDbType.NVarChar, 255, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sBEVNMZH))
                myCommand.Parameters.Add(New SqlParameter("@siNRTTZZH", SqlDbType.SmallInt, 2, ParameterDirection.Input, _
                        True, (CType(5, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_siNRTTZZH))
                myCommand.Parameters.Add(New SqlParameter("@sBENNMZ1", SqlDbType.NVarChar, 255, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sBENNMZ1))
                myCommand.Parameters.Add(New SqlParameter("@sBETRZZH", SqlDbType.NVarChar, 1, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sBETRZZH))
                myCommand.Parameters.Add(New SqlParameter("@sBENNMZ2", SqlDbType.NVarChar, 255, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sBENNMZ2))
                myCommand.Parameters.Add(New SqlParameter("@siNRNZUZH", SqlDbType.SmallInt, 2, ParameterDirection.Input, _
                        True, (CType(5, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_siNRNZUZH))
                myCommand.Parameters.Add(New SqlParameter("@sBEORTZS", SqlDbType.NVarChar, 255, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sBEORTZS))
                myCommand.Parameters.Add(New SqlParameter("@sBEWEI00", SqlDbType.NVarChar, 255, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sBEWEI00))
                myCommand.Parameters.Add(New SqlParameter("@sBEFCHPT", SqlDbType.NVarChar, 16, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sBEFCHPT))
                myCommand.Parameters.Add(New SqlParameter("@sNRFCHPT", SqlDbType.NVarChar, 10, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sNRFCHPT))
                myCommand.Parameters.Add(New SqlParameter("@sBESTR00", SqlDbType.NVarChar, 255, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sBESTR00))
                myCommand.Parameters.Add(New SqlParameter("@sNRHAU00", SqlDbType.NVarChar, 6, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sNRHAU00))
                myCommand.Parameters.Add(New SqlParameter("@sNRSTC00", SqlDbType.NVarChar, 10, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sNRSTC00))
                myCommand.Parameters.Add(New SqlParameter("@siNRLND00", SqlDbType.SmallInt, 2, ParameterDirection.Input, _
                        True, (CType(5, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_siNRLND00))
                myCommand.Parameters.Add(New SqlParameter("@sCDPLZ00", SqlDbType.NVarChar, 10, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sCDPLZ00))
                myCommand.Parameters.Add(New SqlParameter("@sBEORTPT", SqlDbType.NVarChar, 255, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sBEORTPT))
                myCommand.Parameters.Add(New SqlParameter("@sBEDIS00", SqlDbType.NVarChar, 255, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sBEDIS00))
                myCommand.Parameters.Add(New SqlParameter("@iCDORTPT", SqlDbType.Int, 4, ParameterDirection.Input, _
                        True, (CType(10, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_iCDORTPT))
                myCommand.Parameters.Add(New SqlParameter("@iCDSTRPT", SqlDbType.Int, 4, ParameterDirection.Input, _
                        True, (CType(10, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_iCDSTRPT))
                myCommand.Parameters.Add(New SqlParameter("@sSAVRS00", SqlDbType.NVarChar, 1, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sSAVRS00))
                myCommand.Parameters.Add(New SqlParameter("@siNRUZG00", SqlDbType.SmallInt, 2, ParameterDirection.Input, _
                        True, (CType(5, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_siNRUZG00))
                myCommand.Parameters.Add(New SqlParameter("@siNRNGR00", SqlDbType.SmallInt, 2, ParameterDirection.Input, _
                        True, (CType(5, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_siNRNGR00))
                myCommand.Parameters.Add(New SqlParameter("@siNRFOG01", SqlDbType.SmallInt, 2, ParameterDirection.Input, _
                        True, (CType(5, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_siNRFOG01))
                myCommand.Parameters.Add(New SqlParameter("@sBEBAN01", SqlDbType.NVarChar, 150, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sBEBAN01))
                myCommand.Parameters.Add(New SqlParameter("@siNRFOG02", SqlDbType.SmallInt, 2, ParameterDirection.Input, _
                        True, (CType(5, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_siNRFOG02))
                myCommand.Parameters.Add(New SqlParameter("@sBEBAN02", SqlDbType.NVarChar, 150, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sBEBAN02))
                myCommand.Parameters.Add(New SqlParameter("@siNRVRNRI", SqlDbType.SmallInt, 2, ParameterDirection.Input, _
                        True, (CType(5, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_siNRVRNRI))
                myCommand.Parameters.Add(New SqlParameter("@sCDMUTER", SqlDbType.NVarChar, 8, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sCDMUTER))
                ' Nothing here stamps the current time. TSMUT00 carries whatever the caller or the
                ' last SelectOne left in daTSMUT00.
                myCommand.Parameters.Add(New SqlParameter("@daTSMUT00", SqlDbType.SmallDateTime, 4, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_daTSMUT00))
                myCommand.Parameters.Add(New SqlParameter("@dcAZVRNHI", SqlDbType.Decimal, 5, ParameterDirection.Input, _
                        True, (CType(5, Byte)), (CType(1, Byte)), "", DataRowVersion.Proposed, m_dcAZVRNHI))
                myCommand.Parameters.Add(New SqlParameter("@daDMERF00", SqlDbType.SmallDateTime, 4, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_daDMERF00))
                myCommand.Parameters.Add(New SqlParameter("@sSAREC00", SqlDbType.NVarChar, 1, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sSAREC00))
                myCommand.Parameters.Add(New SqlParameter("@daDMKTRNA", SqlDbType.SmallDateTime, 4, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_daDMKTRNA))
                myCommand.Parameters.Add(New SqlParameter("@sCDKTRNA", SqlDbType.NVarChar, 8, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sCDKTRNA))
                myCommand.Parameters.Add(New SqlParameter("@sSAKTRNA", SqlDbType.NVarChar, 1, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sSAKTRNA))
                myCommand.Parameters.Add(New SqlParameter("@sCDPAW00", SqlDbType.NVarChar, 1, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sCDPAW00))
                myCommand.Parameters.Add(New SqlParameter("@sSAREC01", SqlDbType.NVarChar, 1, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_sSAREC01))
                ' validto keeps full DateTime precision here as in Insert, while the three
                ' SmallDateTime values above are rounded to the minute.
                myCommand.Parameters.Add(New SqlParameter("@davalidto", SqlDbType.DateTime, 8, ParameterDirection.Input, _
                        True, (CType(0, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_daValidto))
                myCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, _
                        True, (CType(10, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_iErrorCode))
                
                ' Same ownership rule as in Insert: open and later close only a locally created
                ' connection, and otherwise enlist in any pending provider transaction.
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Open()
                Else
                    If m_cpMainConnectionProvider.bIsTransactionPending = True _
                             Then
                        myCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If
                
                myCommand.ExecuteNonQuery()
                
                ' Read after ExecuteNonQuery, because output values are available only once the
                ' procedure has finished.
                Me.m_iErrorCode = New SqlInt32(CType(myCommand.Parameters("@iErrorCode").Value, SqlInt32))
                If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                    
                    Throw New Exception("Stored Procedure 'pr_Partner_Hauptadresse_Update' reported the ErrorCode: " _
                                + m_iErrorCode.ToString)
                End If
                
                ' As in Insert, the method either returns True or throws.
                Return True
            
            Catch ex As Exception
                ' The method name in the message is the only thing that tells an Update failure
                ' apart from the near-identical Insert path.
                Throw New Exception("clsPartner_Hauptadresse::Update::Error occured.", ex)
            Finally
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Close()
                End If
                myCommand.Dispose()
            End Try
        End Function
        
        ''' <summary>
        ''' Sends only iNRPAR00 to dbo.[pr_Partner_Hauptadresse_Delete]. The other 63 fields are
        ''' neither sent nor cleared, so after a successful call the object still holds the old
        ''' values, and Insert could send them again.
        ''' </summary>
        Public Overrides Function Delete() As Boolean
            
            ' Create Instance of Connection and Command Object
            Dim myCommand As New SqlCommand
            
            ' Mark the Command as a SPROC
            myCommand.CommandText = "dbo.[pr_Partner_Hauptadresse_Delete]"
            myCommand.CommandType = CommandType.StoredProcedure
            
            ' Add Parameters to SPROC
            myCommand.Connection = m_scoMainConnection
            
            Try
                ' The value goes out as the field holds it. The setter's Null check does not help
                ' if iNRPAR00 was never assigned.
                myCommand.Parameters.Add(New SqlParameter("@iNRPAR00", SqlDbType.Int, 4, ParameterDirection.Input, _
                        False, (CType(10, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_iNRPAR00))
                myCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, _
                        True, (CType(10, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_iErrorCode))
                
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Open()
                Else
                    If m_cpMainConnectionProvider.bIsTransactionPending = True _
                             Then
                        myCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If
                
                ' The count of affected rows is discarded, so success does not depend on whether a
                ' matching row existed, only on @iErrorCode.
                myCommand.ExecuteNonQuery()
                
                Me.m_iErrorCode = New SqlInt32(CType(myCommand.Parameters("@iErrorCode").Value, SqlInt32))
                If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                    
                    Throw New Exception("Stored Procedure 'pr_Partner_Hauptadresse_Delete' reported the ErrorCode: " _
                                + m_iErrorCode.ToString)
                End If
                
                Return True
            
            Catch ex As Exception
                ' The procedure's code stays in m_iErrorCode and in the inner exception's message
                ' after this wrap.
                Throw New Exception("clsPartner_Hauptadresse::Delete::Error occured.", ex)
            Finally
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Close()
                End If
                myCommand.Dispose()
            End Try
        End Function
        
        ''' <summary>
        ''' Runs dbo.[pr_Partner_Hauptadresse_SelectOne] with iNRPAR00. It returns every row the
        ''' procedure produced in a DataTable named Partner_Hauptadresse and copies the first row
        ''' into the fields. With no row the fields keep their earlier values, so callers test the
        ''' returned table's row count, not the properties, to see whether anything was found.
        ''' </summary>
        Public Overrides Function SelectOne() As DataTable
            
            ' Create Instance of Connection and Command Object
            Dim myCommand As New SqlCommand
            
            ' Mark the Command as a SPROC
            myCommand.CommandText = "dbo.[pr_Partner_Hauptadresse_SelectOne]"
            myCommand.CommandType = CommandType.StoredProcedure
            
            ' Execute the command
            Dim result As New DataTable("Partner_Hauptadresse")
            ' The adapter keeps a reference to myCommand, so the connection, parameters and
            ' transaction set on the command afterwards are still the ones Fill uses.
            Dim myDA As New SqlDataAdapter(myCommand)
            
            ' Add Parameters to SPROC
            myCommand.Connection = m_scoMainConnection
            
            Try
                myCommand.Parameters.Add(New SqlParameter("@iNRPAR00", SqlDbType.Int, 4, ParameterDirection.Input, _
                        False, (CType(10, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_iNRPAR00))
                myCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, _
                        True, (CType(10, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_iErrorCode))
                
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Open()
                Else
                    If m_cpMainConnectionProvider.bIsTransactionPending = True _
                             Then
                        myCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If
                
                ' Fill runs the procedure and loads its rows. If the connection is closed at this
                ' point, Fill opens it for the call and closes it again afterwards.
                myDA.Fill(result)
                
                ' Read only after Fill, because SQL Server delivers output parameters after the
                ' result rows have been consumed.
                Me.m_iErrorCode = New SqlInt32(CType(myCommand.Parameters("@iErrorCode").Value, SqlInt32))
                If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                    
                    Throw New Exception("Stored Procedure 'pr_Partner_Hauptadresse_SelectOne' reported the ErrorCode: " _
                                + m_iErrorCode.ToString)
                End If
                
                
                ' Only row 0 is copied, so extra rows appear in the returned table but not in the
                ' fields. With zero rows the whole block is skipped without error.
                If (result.Rows.Count > 0) Then
                    ' Read without a DBNull check. A NULL here makes CType throw
                    ' InvalidCastException, which the Catch wraps like any other failure. A column
                    ' name missing from the table makes the row indexer throw ArgumentException,
                    ' for this and every lookup below.
                    m_iNRPAR00 = CType(result.Rows(0)("NRPAR00"), Int32)
                    ' Each nullable column follows the same pattern. DBNull becomes the Sql type's
                    ' Null, and anything else is cast to the CLR type and widened to the Sql
                    ' structure. Is works against System.DBNull.Value because DBNull has a single
                    ' instance.
                    If (result.Rows(0)("NRADR00") Is System.DBNull.Value) Then
                        m_siNRADR00 = SqlInt16.Null
                    Else
                        ' CType to Int16 converts the boxed column value and raises
                        ' OverflowException if it lies outside -32768 to 32767.
                        m_siNRADR00 = CType(result.Rows(0)("NRADR00"), Int16)
                    End If
                    If (result.Rows(0)("NRVRN00") Is System.DBNull.Value) Then
                        m_siNRVRN00 = SqlInt16.Null
                    Else
                        m_siNRVRN00 = CType(result.Rows(0)("NRVRN00"), Int16)
                    End If
                    If (result.Rows(0)("NRAAT00") Is System.DBNull.Value) Then
                        m_siNRAAT00 = SqlInt16.Null
                    Else
                        m_siNRAAT00 = CType(result.Rows(0)("NRAAT00"), Int16)
                    End If
                    If (result.Rows(0)("NRPARVO") Is System.DBNull.Value) Then
                        m_sNRPARVO = SqlString.Null
                    Else
                        ' Strings are copied as read, with no trimming or length check. The size
                        ' limits apply only when the value is sent again by Insert or Update.
                        m_sNRPARVO = CType(result.Rows(0)("NRPARVO"), String)
                    End If
                    If (result.Rows(0)("NRVAZ00") Is System.DBNull.Value) Then
                        m_siNRVAZ00 = SqlInt16.Null
                    Else
                        m_siNRVAZ00 = CType(result.Rows(0)("NRVAZ00"), Int16)
                    End If
                    If (result.Rows(0)("NRARD00") Is System.DBNull.Value) Then
                        m_siNRARD00 = SqlInt16.Null
                    Else
                        m_siNRARD00 = CType(result.Rows(0)("NRARD00"), Int16)
                    End If
                    If (result.Rows(0)("NRTTV00") Is System.DBNull.Value) Then
                        m_siNRTTV00 = SqlInt16.Null
                    Else
                        m_siNRTTV00 = CType(result.Rows(0)("NRTTV00"), Int16)
                    End If
                    If (result.Rows(0)("BEVNM01") Is System.DBNull.Value) Then
                        m_sBEVNM01 = SqlString.Null
                    Else
                        m_sBEVNM01 = CType(result.Rows(0)("BEVNM01"), String)
                    End If
                    If (result.Rows(0)("BEVNM02") Is System.DBNull.Value) Then
                        m_sBEVNM02 = SqlString.Null
                    Else
                        m_sBEVNM02 = CType(result.Rows(0)("BEVNM02"), String)
                    End If
                    If (result.Rows(0)("BEVNM03") Is System.DBNull.Value) Then
                        m_sBEVNM03 = SqlString.Null
                    Else
                        m_sBEVNM03 = CType(result.Rows(0)("BEVNM03"), String)
                    End If
                    If (result.Rows(0)("BEVNM04") Is System.DBNull.Value) Then
                        m_sBEVNM04 = SqlString.Null
                    Else
                        m_sBEVNM04 = CType(result.Rows(0)("BEVNM04"), String)
                    End If
                    If (result.Rows(0)("NRTTZ00") Is System.DBNull.Value) Then
                        m_siNRTTZ00 = SqlInt16.Null
                    Else
                        m_siNRTTZ00 = CType(result.Rows(0)("NRTTZ00"), Int16)
                    End If
                    If (result.Rows(0)("BENNM01") Is System.DBNull.Value) Then
                        m_sBENNM01 = SqlString.Null
                    Else
                        m_sBENNM01 = CType(result.Rows(0)("BENNM01"), String)
                    End If
                    If (result.Rows(0)("BETRZNN") Is System.DBNull.Value) Then
                        m_sBETRZNN = SqlString.Null
                    Else
                        m_sBETRZNN = CType(result.Rows(0)("BETRZNN"), String)
                    End If
                    If (result.Rows(0)("BENNM02") Is System.DBNull.Value) Then
                        m_sBENNM02 = SqlString.Null
                    Else
                        ' BENNM02 can be read back at any length the column holds, but Update
                        ' sends only 35 characters of it.
                        m_sBENNM02 = CType(result.Rows(0)("BENNM02"), String)
                    End If
                    If (result.Rows(0)("NRNZU00") Is System.DBNull.Value) Then
                        m_siNRNZU00 = SqlInt16.Null
                    Else
                        m_siNRNZU00 = CType(result.Rows(0)("NRNZU00"), Int16)
                    End If
                    If (result.Rows(0)("BETTN00") Is System.DBNull.Value) Then
                        m_sBETTN00 = SqlString.Null
                    Else
                        m_sBETTN00 = CType(result.Rows(0)("BETTN00"), String)
                    End If
                    If (result.Rows(0)("BENAM01") Is System.DBNull.Value) Then
                        m_sBENAM01 = SqlString.Null
                    Else
                        m_sBENAM01 = CType(result.Rows(0)("BENAM01"), String)
                    End If
                    If (result.Rows(0)("BENAM02") Is System.DBNull.Value) Then
                        m_sBENAM02 = SqlString.Null
                    Else
                        m_sBENAM02 = CType(result.Rows(0)("BENAM02"), String)
                    End If
                    If (result.Rows(0)("BENAM03") Is System.DBNull.Value) Then
                        m_sBENAM03 = SqlString.Null
                    Else
                        m_sBENAM03 = CType(result.Rows(0)("BENAM03"), String)
                    End If
                    If (result.Rows(0)("BECOT01") Is System.DBNull.Value) Then
                        m_sBECOT01 = SqlString.Null
                    Else
                        m_sBECOT01 = CType(result.Rows(0)("BECOT01"), String)
                    End If
                    If (result.Rows(0)("BECOT02") Is System.DBNull.Value) Then
                        m_sBECOT02 = SqlString.Null
                    Else
                        m_sBECOT02 = CType(result.Rows(0)("BECOT02"), String)
                    End If
                    If (result.Rows(0)("NRZHK00") Is System.DBNull.Value) Then
                        m_siNRZHK00 = SqlInt16.Null
                    Else
                        m_siNRZHK00 = CType(result.Rows(0)("NRZHK00"), Int16)
                    End If
                    If (result.Rows(0)("NRARDZH") Is System.DBNull.Value) Then
                        m_siNRARDZH = SqlInt16.Null
                    Else
                        m_siNRARDZH = CType(result.Rows(0)("NRARDZH"), Int16)
                    End If
                    If (result.Rows(0)("NRTTVZH") Is System.DBNull.Value) Then
                        m_siNRTTVZH = SqlInt16.Null
                    Else
                        m_siNRTTVZH = CType(result.Rows(0)("NRTTVZH"), Int16)
                    End If
                    If (result.Rows(0)("BEVNMZH") Is System.DBNull.Value) Then
                        m_sBEVNMZH = SqlString.Null
                    Else
                        m_sBEVNMZH = CType(result.Rows(0)("BEVNMZH"), String)
                    End If
                    If (result.Rows(0)("NRTTZZH") Is System.DBNull.Value) Then
                        m_siNRTTZZH = SqlInt16.Null
                    Else
                        m_siNRTTZZH = CType(result.Rows(0)("NRTTZZH"), Int16)
                    End If
                    If (result.Rows(0)("BENNMZ1") Is System.DBNull.Value) Then
                        m_sBENNMZ1 = SqlString.Null
                    Else
                        m_sBENNMZ1 = CType(result.Rows(0)("BENNMZ1"), String)
                    End If
                    If (result.Rows(0)("BETRZZH") Is System.DBNull.Value) Then
                        m_sBETRZZH = SqlString.Null
                    Else
                        m_sBETRZZH = CType(result.Rows(0)("BETRZZH"), String)
                    End If
                    If (result.Rows(0)("BENNMZ2") Is System.DBNull.Value) Then
                        m_sBENNMZ2 = SqlString.Null
                    Else
                        m_sBENNMZ2 = CType(result.Rows(0)("BENNMZ2"), String)
                    End If
                    If (result.Rows(0)("NRNZUZH") Is System.DBNull.Value) Then
                        m_siNRNZUZH = SqlInt16.Null
                    Else
                        m_siNRNZUZH = CType(result.Rows(0)("NRNZUZH"), Int16)
                    End If
                    If (result.Rows(0)("BEORTZS") Is System.DBNull.Value) Then
                        m_sBEORTZS = SqlString.Null
                    Else
                        m_sBEORTZS = CType(result.Rows(0)("BEORTZS"), String)
                    End If
                    If (result.Rows(0)("BEWEI00") Is System.DBNull.Value) Then
                        m_sBEWEI00 = SqlString.Null
                    Else
                        m_sBEWEI00 = CType(result.Rows(0)("BEWEI00"), String)
                    End If
                    If (result.Rows(0)("BEFCHPT") Is System.DBNull.Value) Then
                        m_sBEFCHPT = SqlString.Null
                    Else
                        m_sBEFCHPT = CType(result.Rows(0)("BEFCHPT"), String)
                    End If
                    If (result.Rows(0)("NRFCHPT") Is System.DBNull.Value) Then
                        m_sNRFCHPT = SqlString.Null
                    Else
                        m_sNRFCHPT = CType(result.Rows(0)("NRFCHPT"), String)
                    End If
                    If (result.Rows(0)("BESTR00") Is System.DBNull.Value) Then
                        m_sBESTR00 = SqlString.Null
                    Else
                        m_sBESTR00 = CType(result.Rows(0)("BESTR00"), String)
                    End If
                    If (result.Rows(0)("NRHAU00") Is System.DBNull.Value) Then
                        m_sNRHAU00 = SqlString.Null
                    Else
                        m_sNRHAU00 = CType(result.Rows(0)("NRHAU00"), String)
                    End If
                    If (result.Rows(0)("NRSTC00") Is System.DBNull.Value) Then
                        m_sNRSTC00 = SqlString.Null
                    Else
                        m_sNRSTC00 = CType(result.Rows(0)("NRSTC00"), String)
                    End If
                    If (result.Rows(0)("NRLND00") Is System.DBNull.Value) Then
                        m_siNRLND00 = SqlInt16.Null
                    Else
                        m_siNRLND00 = CType(result.Rows(0)("NRLND00"), Int16)
                    End If
                    If (result.Rows(0)("CDPLZ00") Is System.DBNull.Value) Then
                        m_sCDPLZ00 = SqlString.Null
                    Else
                        m_sCDPLZ00 = CType(result.Rows(0)("CDPLZ00"), String)
                    End If
                    If (result.Rows(0)("BEORTPT") Is System.DBNull.Value) Then
                        m_sBEORTPT = SqlString.Null
                    Else
                        m_sBEORTPT = CType(result.Rows(0)("BEORTPT"), String)
                    End If
                    If (result.Rows(0)("BEDIS00") Is System.DBNull.Value) Then
                        m_sBEDIS00 = SqlString.Null
                    Else
                        m_sBEDIS00 = CType(result.Rows(0)("BEDIS00"), String)
                    End If
                    ' CDORTPT and CDSTRPT are the two nullable 32-bit columns, and each becomes
                    ' SqlInt32.Null when the column is DBNull.
                    If (result.Rows(0)("CDORTPT") Is System.DBNull.Value) Then
                        m_iCDORTPT = SqlInt32.Null
                    Else
                        m_iCDORTPT = CType(result.Rows(0)("CDORTPT"), Int32)
                    End If
                    If (result.Rows(0)("CDSTRPT") Is System.DBNull.Value) Then
                        m_iCDSTRPT = SqlInt32.Null
                    Else
                        m_iCDSTRPT = CType(result.Rows(0)("CDSTRPT"), Int32)
                    End If
                    If (result.Rows(0)("SAVRS00") Is System.DBNull.Value) Then
                        m_sSAVRS00 = SqlString.Null
                    Else
                        m_sSAVRS00 = CType(result.Rows(0)("SAVRS00"), String)
                    End If
                    If (result.Rows(0)("NRUZG00") Is System.DBNull.Value) Then
                        m_siNRUZG00 = SqlInt16.Null
                    Else
                        m_siNRUZG00 = CType(result.Rows(0)("NRUZG00"), Int16)
                    End If
                    If (result.Rows(0)("NRNGR00") Is System.DBNull.Value) Then
                        m_siNRNGR00 = SqlInt16.Null
                    Else
                        m_siNRNGR00 = CType(result.Rows(0)("NRNGR00"), Int16)
                    End If
                    If (result.Rows(0)("NRFOG01") Is System.DBNull.Value) Then
                        m_siNRFOG01 = SqlInt16.Null
                    Else
                        m_siNRFOG01 = CType(result.Rows(0)("NRFOG01"), Int16)
                    End If
                    If (result.Rows(0)("BEBAN01") Is System.DBNull.Value) Then
                        m_sBEBAN01 = SqlString.Null
                    Else
                        m_sBEBAN01 = CType(result.Rows(0)("BEBAN01"), String)
                    End If
                    If (result.Rows(0)("NRFOG02") Is System.DBNull.Value) Then
                        m_siNRFOG02 = SqlInt16.Null
                    Else
                        m_siNRFOG02 = CType(result.Rows(0)("NRFOG02"), Int16)
                    End If
                    If (result.Rows(0)("BEBAN02") Is System.DBNull.Value) Then
                        m_sBEBAN02 = SqlString.Null
                    Else
                        m_sBEBAN02 = CType(result.Rows(0)("BEBAN02"), String)
                    End If
                    If (result.Rows(0)("NRVRNRI") Is System.DBNull.Value) Then
                        m_siNRVRNRI = SqlInt16.Null
                    Else
                        m_siNRVRNRI = CType(result.Rows(0)("NRVRNRI"), Int16)
                    End If
                    If (result.Rows(0)("CDMUTER") Is System.DBNull.Value) Then
                        m_sCDMUTER = SqlString.Null
                    Else
                        m_sCDMUTER = CType(result.Rows(0)("CDMUTER"), String)
                    End If
                    ' Dates arrive as DateTime and widen to SqlDateTime. A SmallDateTime column
                    ' already holds whole minutes, so the value read is the rounded one that
                    ' Insert or Update stored.
                    If (result.Rows(0)("TSMUT00") Is System.DBNull.Value) Then
                        m_daTSMUT00 = SqlDateTime.Null
                    Else
                        m_daTSMUT00 = CType(result.Rows(0)("TSMUT00"), Date)
                    End If
                    If (result.Rows(0)("AZVRNHI") Is System.DBNull.Value) Then
                        m_dcAZVRNHI = SqlDecimal.Null
                    Else
                        ' Arrives as Decimal and becomes a SqlDecimal. It fits the precision-5,
                        ' scale-1 shape that Update sends back.
                        m_dcAZVRNHI = CType(result.Rows(0)("AZVRNHI"), Decimal)
                    End If
                    If (result.Rows(0)("DMERF00") Is System.DBNull.Value) Then
                        m_daDMERF00 = SqlDateTime.Null
                    Else
                        m_daDMERF00 = CType(result.Rows(0)("DMERF00"), Date)
                    End If
                    If (result.Rows(0)("SAREC00") Is System.DBNull.Value) Then
                        m_sSAREC00 = SqlString.Null
                    Else
                        m_sSAREC00 = CType(result.Rows(0)("SAREC00"), String)
                    End If
                    If (result.Rows(0)("DMKTRNA") Is System.DBNull.Value) Then
                        m_daDMKTRNA = SqlDateTime.Null
                    Else
                        m_daDMKTRNA = CType(result.Rows(0)("DMKTRNA"), Date)
                    End If
                    If (result.Rows(0)("CDKTRNA") Is System.DBNull.Value) Then
                        m_sCDKTRNA = SqlString.Null
                    Else
                        m_sCDKTRNA = CType(result.Rows(0)("CDKTRNA"), String)
                    End If
                    If (result.Rows(0)("SAKTRNA") Is System.DBNull.Value) Then
                        m_sSAKTRNA = SqlString.Null
                    Else
                        m_sSAKTRNA = CType(result.Rows(0)("SAKTRNA"), String)
                    End If
                    If (result.Rows(0)("CDPAW00") Is System.DBNull.Value) Then
                        m_sCDPAW00 = SqlString.Null
                    Else
                        m_sCDPAW00 = CType(result.Rows(0)("CDPAW00"), String)
                    End If
                    If (result.Rows(0)("SAREC01") Is System.DBNull.Value) Then
                        m_sSAREC01 = SqlString.Null
                    Else
                        m_sSAREC01 = CType(result.Rows(0)("SAREC01"), String)
                    End If
                    ' The column is looked up as validto, matching the @davalidto parameter. It is
                    ' the last column copied.
                    If (result.Rows(0)("validto") Is System.DBNull.Value) Then
                        m_daValidto = SqlDateTime.Null
                    Else
                        m_daValidto = CType(result.Rows(0)("validto"), Date)
                    End If
                End If
                
                ' Returns the filled table even when it has no rows. It stays usable after the
                ' adapter and command are disposed.
                Return result
            
            Catch ex As Exception
                Throw New Exception("clsPartner_Hauptadresse::SelectOne::Error occured.", ex)
            Finally
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Close()
                End If
                myCommand.Dispose()
                ' Disposed together with the command. Neither holds the returned DataTable, which
                ' remains valid.
                myDA.Dispose()
            End Try
        End Function
        
        ''' <summary>
        ''' Runs dbo.[pr_Partner_Hauptadresse_SelectAll] with no inputs and returns every row it
        ''' yields. Unlike SelectOne, it leaves every field untouched, so the object's state after
        ''' the call is the same as before.
        ''' </summary>
        Public Overrides Function SelectAll() As DataTable
            
            ' Create Instance of Connection and Command Object
            Dim myCommand As New SqlCommand
            
            ' Mark the Command as a SPROC
            myCommand.CommandText = "dbo.[pr_Partner_Hauptadresse_SelectAll]"
            myCommand.CommandType = CommandType.StoredProcedure
            
            ' Execute the command
            Dim result As New DataTable("Partner_Hauptadresse")
            Dim myDA As New SqlDataAdapter(myCommand)
            
            ' Add Parameters to SPROC
            myCommand.Connection = m_scoMainConnection
            
            Try
                ' @iErrorCode is the only parameter, so which rows come back depends entirely on
                ' the procedure.
                myCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, _
                        True, (CType(10, Byte)), (CType(0, Byte)), "", DataRowVersion.Proposed, m_iErrorCode))
                
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Open()
                Else
                    If m_cpMainConnectionProvider.bIsTransactionPending = True _
                             Then
                        myCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If
                
                ' Loads rows into result in the order the procedure returns them. Opening and
                ' closing the connection follows the same ownership rule as the other methods.
                myDA.Fill(result)
                
                Me.m_iErrorCode = New SqlInt32(CType(myCommand.Parameters("@iErrorCode").Value, SqlInt32))
                If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                    
                    Throw New Exception("Stored Procedure 'pr_Partner_Hauptadresse_SelectAll' reported the ErrorCode: " _
                                + m_iErrorCode.ToString)
                End If
                
                ' Returned only when the code is zero; any other code ends in the wrapped
                ' exception below.
                Return result
            
            Catch ex As Exception
                ' The message names SelectAll, so a caller can tell which of the five procedures
                ' failed.
                Throw New Exception("clsPartner_Hauptadresse::SelectAll::Error occured.", ex)
            Finally
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Close()
                End If
                myCommand.Dispose()
                myDA.Dispose()
            End Try
        End Function
#End Region ' Interface implementation
        
#Region "Propertywrites for all Columns"
        
        ''' <summary>
        ''' The only setter that validates. SqlInt32.Null is rejected with
        ''' ArgumentOutOfRangeException, so a value assigned here is never Null when Insert, Update,
        ''' Delete or SelectOne send it. SelectOne writes the field directly and does not pass
        ''' through this check.
        ''' </summary>
        Public Property iNRPAR00() As SqlInt32
            Get
                Return m_iNRPAR00
            End Get
            Set(ByVal Value As SqlInt32)
                If (Value.IsNull = True) Then
                    Throw New ArgumentOutOfRangeException("iNRPAR00", "iNRPAR00 can't be NULL")
                End If
                m_iNRPAR00 = Value
            End Set
        End Property
        
        ''' <summary>
        ''' Like every other setter except iNRPAR00, this one stores the value unchecked. Null is
        ''' accepted and sent as database NULL.
        ''' </summary>
        Public Property siNRADR00() As SqlInt16
            Get
                Return m_siNRADR00
            End Get
            Set(ByVal Value As SqlInt16)
                m_siNRADR00 = Value
            End Set
        End Property
        
        Public Property siNRVRN00() As SqlInt16
            Get
                Return m_siNRVRN00
            End Get
            Set(ByVal Value As SqlInt16)
                m_siNRVRN00 = Value
            End Set
        End Property
        
        Public Property siNRAAT00() As SqlInt16
            Get
                Return m_siNRAAT00
            End Get
            Set(ByVal Value As SqlInt16)
                m_siNRAAT00 = Value
            End Set
        End Property
        
        ''' <summary>
        ''' Accepts any length, but Insert and Update send at most 16 characters.
        ''' </summary>
        Public Property sNRPARVO() As SqlString
            Get
                Return m_sNRPARVO
            End Get
            Set(ByVal Value As SqlString)
                m_sNRPARVO = Value
            End Set
        End Property
        
        Public Property siNRVAZ00() As SqlInt16
            Get
                Return m_siNRVAZ00
            End Get
            Set(ByVal Value As SqlInt16)
                m_siNRVAZ00 = Value
            End Set
        End Property
        
        Public Property siNRARD00() As SqlInt16
            Get
                Return m_siNRARD00
            End Get
            Set(ByVal Value As SqlInt16)
                m_siNRARD00 = Value
            End Set
        End Property
        
        Public Property siNRTTV00() As SqlInt16
            Get
                Return m_siNRTTV00
            End Get
            Set(ByVal Value As SqlInt16)
                m_siNRTTV00 = Value
            End Set
        End Property
        
        ''' <summary>
        ''' One of the 255-character NVarChar values.
        ''' </summary>
        Public Property sBEVNM01() As SqlString
            Get
                Return m_sBEVNM01
            End Get
            Set(ByVal Value As SqlString)
                m_sBEVNM01 = Value
            End Set
        End Property
        
        Public Property sBEVNM02() As SqlString
            Get
                Return m_sBEVNM02
            End Get
            Set(ByVal Value As SqlString)
                m_sBEVNM02 = Value
            End Set
        End Property
        
        Public Property sBEVNM03() As SqlString
            Get
                Return m_sBEVNM03
            End Get
            Set(ByVal Value As SqlString)
                m_sBEVNM03 = Value
            End Set
        End Property
        
        Public Property sBEVNM04() As SqlString
            Get
                Return m_sBEVNM04
            End Get
            Set(ByVal Value As SqlString)
                m_sBEVNM04 = Value
            End Set
        End Property
        
        Public Property siNRTTZ00() As SqlInt16
            Get
                Return m_siNRTTZ00
            End Get
            Set(ByVal Value As SqlInt16)
                m_siNRTTZ00 = Value
            End Set
        End Property
        
        Public Property sBENNM01() As SqlString
            Get
                Return m_sBENNM01
            End Get
            Set(ByVal Value As SqlString)
                m_sBENNM01 = Value
            End Set
        End Property
        
        ''' <summary>
        ''' Accepts longer strings, but only the first character reaches the database because the
        ''' parameter size is 1.
        ''' </summary>
        Public Property sBETRZNN() As SqlString
            Get
                Return m_sBETRZNN
            End Get
            Set(ByVal Value As SqlString)
                m_sBETRZNN = Value
            End Set
        End Property
        
        ''' <summary>
        ''' Holds any length, but only 35 characters are sent.
        ''' </summary>
        Public Property sBENNM02() As SqlString
            Get
                Return m_sBENNM02
            End Get
            Set(ByVal Value As SqlString)
                m_sBENNM02 = Value
            End Set
        End Property
        
        Public Property siNRNZU00() As SqlInt16
            Get
                Return m_siNRNZU00
            End Get
            Set(ByVal Value As SqlInt16)
                m_siNRNZU00 = Value
            End Set
        End Property
        
        Public Property sBETTN00() As SqlString
            Get
                Return m_sBETTN00
            End Get
            Set(ByVal Value As SqlString)
                m_sBETTN00 = Value
            End Set
        End Property
        
        Public Property sBENAM01() As SqlString
            Get
                Return m_sBENAM01
            End Get
            Set(ByVal Value As SqlString)
                m_sBENAM01 = Value
            End Set
        End Property
        
        Public Property sBENAM02() As SqlString
            Get
                Return m_sBENAM02
            End Get
            Set(ByVal Value As SqlString)
                m_sBENAM02 = Value
            End Set
        End Property
        
        Public Property sBENAM03() As SqlString
            Get
                Return m_sBENAM03
            End Get
            Set(ByVal Value As SqlString)
                m_sBENAM03 = Value
            End Set
        End Property
        
        Public Property sBECOT01() As SqlString
            Get
                Return m_sBECOT01
            End Get
            Set(ByVal Value As SqlString)
                m_sBECOT01 = Value
            End Set
        End Property
        
        Public Property sBECOT02() As SqlString
            Get
                Return m_sBECOT02
            End Get
            Set(ByVal Value As SqlString)
                m_sBECOT02 = Value
            End Set
        End Property
        
        Public Property siNRZHK00() As SqlInt16
            Get
                Return m_siNRZHK00
            End Get
            Set(ByVal Value As SqlInt16)
                m_siNRZHK00 = Value
            End Set
        End Property
        
        Public Property siNRARDZH() As SqlInt16
            Get
                Return m_siNRARDZH
            End Get
            Set(ByVal Value As SqlInt16)
                m_siNRARDZH = Value
            End Set
        End Property
        
        Public Property siNRTTVZH() As SqlInt16
            Get
                Return m_siNRTTVZH
            End Get
            Set(ByVal Value As SqlInt16)
                m_siNRTTVZH = Value
            End Set
        End Property
        
        Public Property sBEVNMZH() As SqlString
            Get
                Return m_sBEVNMZH
            End Get
            Set(ByVal Value As SqlString)
                m_sBEVNMZH = Value
            End Set
        End Property
        
        Public Property siNRTTZZH() As SqlInt16
            Get
                Return m_siNRTTZZH
            End Get
            Set(ByVal Value As SqlInt16)
                m_siNRTTZZH = Value
            End Set
        End Property
        
        Public Property sBENNMZ1() As SqlString
            Get
                Return m_sBENNMZ1
            End Get
            Set(ByVal Value As SqlString)
                m_sBENNMZ1 = Value
            End Set
        End Property
        
        ''' <summary>
        ''' Another single-character value: "XY" would be sent as "X".
        ''' </summary>
        Public Property sBETRZZH() As SqlString
            Get
                Return m_sBETRZZH
            End Get
            Set(ByVal Value As SqlString)
                m_sBETRZZH = Value
            End Set
        End Property
        
        Public Property sBENNMZ2() As SqlString
            Get
                Return m_sBENNMZ2
            End Get
            Set(ByVal Value As SqlString)
                m_sBENNMZ2 = Value
            End Set
        End Property
        
        Public Property siNRNZUZH() As SqlInt16
            Get
                Return m_siNRNZUZH
            End Get
            Set(ByVal Value As SqlInt16)
                m_siNRNZUZH = Value
            End Set
        End Property
        
        Public Property sBEORTZS() As SqlString
            Get
                Return m_sBEORTZS
            End Get
            Set(ByVal Value As SqlString)
                m_sBEORTZS = Value
            End Set
        End Property
        
        Public Property sBEWEI00() As SqlString
            Get
                Return m_sBEWEI00
            End Get
            Set(ByVal Value As SqlString)
                m_sBEWEI00 = Value
            End Set
        End Property
        
        ''' <summary>
        ''' Its parameter allows 16 characters.
        ''' </summary>
        Public Property sBEFCHPT() As SqlString
            Get
                Return m_sBEFCHPT
            End Get
            Set(ByVal Value As SqlString)
                m_sBEFCHPT = Value
            End Set
        End Property
        
        ''' <summary>
        ''' Its parameter allows 10 characters.
        ''' </summary>
        Public Property sNRFCHPT() As SqlString
            Get
                Return m_sNRFCHPT
            End Get
            Set(ByVal Value As SqlString)
                m_sNRFCHPT = Value
            End Set
        End Property
        
        Public Property sBESTR00() As SqlString
            Get
                Return m_sBESTR00
            End Get
            Set(ByVal Value As SqlString)
                m_sBESTR00 = Value
            End Set
        End Property
        
        ''' <summary>
        ''' At most six characters reach the database.
        ''' </summary>
        Public Property sNRHAU00() As SqlString
            Get
                Return m_sNRHAU00
            End Get
            Set(ByVal Value As SqlString)
                m_sNRHAU00 = Value
            End Set
        End Property
        
        ''' <summary>
        ''' Its parameter allows 10 characters, like NRFCHPT and CDPLZ00.
        ''' </summary>
        Public Property sNRSTC00() As SqlString
            Get
                Return m_sNRSTC00
            End Get
            Set(ByVal Value As SqlString)
                m_sNRSTC00 = Value
            End Set
        End Property
        
        ''' <summary>
        ''' Sent as SmallInt, and Null is allowed.
        ''' </summary>
        Public Property siNRLND00() As SqlInt16
            Get
                Return m_siNRLND00
            End Get
            Set(ByVal Value As SqlInt16)
                m_siNRLND00 = Value
            End Set
        End Property
        
        ''' <summary>
        ''' Its parameter allows 10 characters.
        ''' </summary>
        Public Property sCDPLZ00() As SqlString
            Get
                Return m_sCDPLZ00
            End Get
            Set(ByVal Value As SqlString)
                m_sCDPLZ00 = Value
            End Set
        End Property
        
        Public Property sBEORTPT() As SqlString
            Get
                Return m_sBEORTPT
            End Get
            Set(ByVal Value As SqlString)
                m_sBEORTPT = Value
            End Set
        End Property
        
        Public Property sBEDIS00() As SqlString
            Get
                Return m_sBEDIS00
            End Get
            Set(ByVal Value As SqlString)
                m_sBEDIS00 = Value
            End Set
        End Property
        
        ''' <summary>
        ''' Sent as Int with precision 10, and Null is allowed.
        ''' </summary>
        Public Property iCDORTPT() As SqlInt32
            Get
                Return m_iCDORTPT
            End Get
            Set(ByVal Value As SqlInt32)
                m_iCDORTPT = Value
            End Set
        End Property
        
        Public Property iCDSTRPT() As SqlInt32
            Get
                Return m_iCDSTRPT
            End Get
            Set(ByVal Value As SqlInt32)
                m_iCDSTRPT = Value
            End Set
        End Property
        
        ''' <summary>
        ''' Single-character parameter, so longer input is cut to its first character.
        ''' </summary>
        Public Property sSAVRS00() As SqlString
            Get
                Return m_sSAVRS00
            End Get
            Set(ByVal Value As SqlString)
                m_sSAVRS00 = Value
            End Set
        End Property
        
        Public Property siNRUZG00() As SqlInt16
            Get
                Return m_siNRUZG00
            End Get
            Set(ByVal Value As SqlInt16)
                m_siNRUZG00 = Value
            End Set
        End Property
        
        Public Property siNRNGR00() As SqlInt16
            Get
                Return m_siNRNGR00
            End Get
            Set(ByVal Value As SqlInt16)
                m_siNRNGR00 = Value
            End Set
        End Property
        
        Public Property siNRFOG01() As SqlInt16
            Get
                Return m_siNRFOG01
            End Get
            Set(ByVal Value As SqlInt16)
                m_siNRFOG01 = Value
            End Set
        End Property
        
        ''' <summary>
        ''' Its parameter allows 150 characters.
        ''' </summary>
        Public Property sBEBAN01() As SqlString
            Get
                Return m_sBEBAN01
            End Get
            Set(ByVal Value As SqlString)
                m_sBEBAN01 = Value
            End Set
        End Property
        
        Public Property siNRFOG02() As SqlInt16
            Get
                Return m_siNRFOG02
            End Get
            Set(ByVal Value As SqlInt16)
                m_siNRFOG02 = Value
            End Set
        End Property
        
        Public Property sBEBAN02() As SqlString
            Get
                Return m_sBEBAN02
            End Get
            Set(ByVal Value As SqlString)
                m_sBEBAN02 = Value
            End Set
        End Property
        
        Public Property siNRVRNRI() As SqlInt16
            Get
                Return m_siNRVRNRI
            End Get
            Set(ByVal Value As SqlInt16)
                m_siNRVRNRI = Value
            End Set
        End Property
        
        ''' <summary>
        ''' Its parameter allows 8 characters.
        ''' </summary>
        Public Property sCDMUTER() As SqlString
            Get
                Return m_sCDMUTER
            End Get
            Set(ByVal Value As SqlString)
                m_sCDMUTER = Value
            End Set
        End Property
        
        ''' <summary>
        ''' Sent as SmallDateTime, so the seconds are rounded to the nearest minute on storage.
        ''' </summary>
        Public Property daTSMUT00() As SqlDateTime
            Get
                Return m_daTSMUT00
            End Get
            Set(ByVal Value As SqlDateTime)
                m_daTSMUT00 = Value
            End Set
        End Property
        
        ''' <summary>
        ''' Must fit precision 5 and scale 1, so 9999.9 is the largest value that fits.
        ''' </summary>
        Public Property dcAZVRNHI() As SqlDecimal
            Get
                Return m_dcAZVRNHI
            End Get
            Set(ByVal Value As SqlDecimal)
                m_dcAZVRNHI = Value
            End Set
        End Property
        
        ''' <summary>
        ''' Sent as SmallDateTime like daTSMUT00, so it is rounded to the minute.
        ''' </summary>
        Public Property daDMERF00() As SqlDateTime
            Get
                Return m_daDMERF00
            End Get
            Set(ByVal Value As SqlDateTime)
                m_daDMERF00 = Value
            End Set
        End Property
        
        ''' <summary>
        ''' Single-character parameter.
        ''' </summary>
        Public Property sSAREC00() As SqlString
            Get
                Return m_sSAREC00
            End Get
            Set(ByVal Value As SqlString)
                m_sSAREC00 = Value
            End Set
        End Property
        
        ''' <summary>
        ''' The third SmallDateTime value, rounded to the minute when stored.
        ''' </summary>
        Public Property daDMKTRNA() As SqlDateTime
            Get
                Return m_daDMKTRNA
            End Get
            Set(ByVal Value As SqlDateTime)
                m_daDMKTRNA = Value
            End Set
        End Property
        
        ''' <summary>
        ''' Its parameter allows 8 characters, like sCDMUTER.
        ''' </summary>
        Public Property sCDKTRNA() As SqlString
            Get
                Return m_sCDKTRNA
            End Get
            Set(ByVal Value As SqlString)
                m_sCDKTRNA = Value
            End Set
        End Property
        
        ''' <summary>
        ''' Single-character parameter.
        ''' </summary>
        Public Property sSAKTRNA() As SqlString
            Get
                Return m_sSAKTRNA
            End Get
            Set(ByVal Value As SqlString)
                m_sSAKTRNA = Value
            End Set
        End Property
        
        ''' <summary>
        ''' Single-character parameter, so "AB" would be sent as "A".
        ''' </summary>
        Public Property sCDPAW00() As SqlString
            Get
                Return m_sCDPAW00
            End Get
            Set(ByVal Value As SqlString)
                m_sCDPAW00 = Value
            End Set
        End Property
        
        ''' <summary>
        ''' Single-character parameter, the last of the seven.
        ''' </summary>
        Public Property sSAREC01() As SqlString
            Get
                Return m_sSAREC01
            End Get
            Set(ByVal Value As SqlString)
                m_sSAREC01 = Value
            End Set
        End Property
        
        ''' <summary>
        ''' Sent as full DateTime, so unlike the three SmallDateTime properties it keeps its
        ''' seconds.
        ''' </summary>
        Public Property daValidto() As SqlDateTime
            Get
                Return m_daValidto
            End Get
            Set(ByVal Value As SqlDateTime)
                m_daValidto = Value
            End Set
        End Property
#End Region ' Propertywrites for all Columns
        
    End Class
End Namespace
