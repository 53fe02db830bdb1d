' Maps one row of the edoka_etpar0 table onto typed fields and moves it to and from SQL Server
' through five stored procedures. Callers fill the fields through the properties, whose setters
' refuse SqlTypes Null on every column except eight nullable ones, then call Insert, Update or
' Delete. SelectOne reads by the iNRPAR00 key and copies the first returned row back into the
' fields, while SelectAll only returns a table. Each method builds its own SqlCommand on the
' shared connection field; it opens and closes that connection only when this object created it,
' and otherwise joins the provider's pending transaction. Every procedure reports through an
' @iErrorCode output parameter, and a nonzero code or any other failure reaches the caller as an
' Exception that wraps the cause.
Imports System.Data.SqlClient
Imports System.Data.SqlTypes


Namespace edokadb
''' <summary>
''' Row object for [dbo].[edoka_etpar0]. Its five data methods override members of
''' clsDBInteractionBase. The connection, connection provider and error-code fields they use are
''' declared outside this class.
''' </summary>
Public Class clsEdoka_etpar0
    Inherits clsDBInteractionBase

#Region " Members for表 [dbo].[edoka_etpar0] "

    ''' <summary>
    ''' The backing fields hold one row's column values as SqlTypes so that a column can carry SQL
    ''' NULL. A field that was never set holds its structure's default, which is Null. A fresh
    ''' object therefore sends NULL for every column it was not given, even for columns whose
    ''' setters refuse Null.
    ''' </summary>
    Private m_sCDDOMKT As System.Data.SqlTypes.SqlString

    ''' <summary>
    ''' Written by the sSAREC00 setter and by SelectOne, and read only when Insert and Update build
    ''' their parameters. The same holds for every field below.
    ''' </summary>
    Private m_sSAREC00 As System.Data.SqlTypes.SqlString

    Private m_sCDMUTER As System.Data.SqlTypes.SqlString

    Private m_sSAINT00 As System.Data.SqlTypes.SqlString

    Private m_sSAKTRNA As System.Data.SqlTypes.SqlString

    Private m_sSAWBG00 As System.Data.SqlTypes.SqlString

    Private m_sCDKTRNA As System.Data.SqlTypes.SqlString

    Private m_sCDPAW00 As System.Data.SqlTypes.SqlString

    ''' <summary>
    ''' Non-nullable date that nothing in this class fills on its own. Until a caller sets it or
    ''' SelectOne loads a row, Insert and Update send the default Null here.
    ''' </summary>
    Private m_daTSMUT00 As System.Data.SqlTypes.SqlDateTime

    Private m_daValidto As System.Data.SqlTypes.SqlDateTime

    Private m_daDMERF00 As System.Data.SqlTypes.SqlDateTime

    Private m_daDMPAREO As System.Data.SqlTypes.SqlDateTime

    Private m_daDMPARVN As System.Data.SqlTypes.SqlDateTime

    Private m_daDMKTRNA As System.Data.SqlTypes.SqlDateTime

    Private m_daDMPARBI As System.Data.SqlTypes.SqlDateTime

    Private m_daDMPARZZ As System.Data.SqlTypes.SqlDateTime

    ''' <summary>
    ''' With m_iNRBEU02, the only Int32 fields whose properties accept Null. The other two Int32
    ''' fields, m_iNRBEE00 and m_iNRPAR00, are guarded by their setters.
    ''' </summary>
    Private m_iNRBEU01 As System.Data.SqlTypes.SqlInt32

    Private m_iNRBEE00 As System.Data.SqlTypes.SqlInt32

    Private m_iNRBEU02 As System.Data.SqlTypes.SqlInt32

    ''' <summary>
    ''' The only data input of Delete and SelectOne. SelectOne overwrites it with the NRPAR00 value
    ''' of the row it loads.
    ''' </summary>
    Private m_iNRPAR00 As System.Data.SqlTypes.SqlInt32

    ''' <summary>
    ''' Thirteen SmallInt fields start here. The setters of all of them refuse Null, and SelectOne
    ''' reads each of them back without a DBNull check.
    ''' </summary>
    Private m_siNRSPA00 As System.Data.SqlTypes.SqlInt16

    Private m_siNRGSR00 As System.Data.SqlTypes.SqlInt16

    Private m_siNRDOM00 As System.Data.SqlTypes.SqlInt16

    Private m_siNRRST00 As System.Data.SqlTypes.SqlInt16

    Private m_siNRERF00 As System.Data.SqlTypes.SqlInt16

    Private m_siNRAFG00 As System.Data.SqlTypes.SqlInt16

    Private m_siNRVRN00 As System.Data.SqlTypes.SqlInt16

    Private m_siNRDOMGE As System.Data.SqlTypes.SqlInt16

    Private m_siNRNAT02 As System.Data.SqlTypes.SqlInt16

    Private m_siNRNAT01 As System.Data.SqlTypes.SqlInt16

    Private m_siNRBON00 As System.Data.SqlTypes.SqlInt16

    Private m_siNRDOMRI As System.Data.SqlTypes.SqlInt16

    Private m_siNRBBG00 As System.Data.SqlTypes.SqlInt16

    ''' <summary>
    ''' Together with m_sBKPARSQ and m_sBKPAR00, this field is sent as VarChar(255). Every other
    ''' string field goes out as a fixed Char of length 1, 2 or 8.
    ''' </summary>
    Private m_sCDPARSQ As System.Data.SqlTypes.SqlString

    Private m_sBKPARSQ As System.Data.SqlTypes.SqlString

    Private m_sBKPAR00 As System.Data.SqlTypes.SqlString


#End Region ' [edoka_etpar0 member property] 

#Region " public Properties for表 [dbo].[edoka_etpar0] "

    ''' <summary>
    ''' Key used by Delete and SelectOne. The setter refuses SqlInt32.Null with
    ''' ArgumentOutOfRangeException, not ArgumentNullException, and names the property. The same
    ''' pattern guards every property marked NOT NULLABLE below.
    ''' </summary>
    Public Property iNRPAR00() As System.Data.SqlTypes.SqlInt32
        Get
            Return m_iNRPAR00
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlInt32)
            ' Only the Null state is checked, never the range. Zero and negative numbers pass.
            If Value.IsNull Then
                'NOT NULLABLE
                Throw New ArgumentOutOfRangeException("iNRPAR00", "iNRPAR00 can't be NULL")
            End If
            ' Stored as given. Insert, Update, Delete and SelectOne read the field directly when
            ' they build parameters, so the value is used unchanged on the next call.
            m_iNRPAR00 = Value
        End Set
    End Property ' iNRPAR00

    ''' <summary>
    ''' Non-nullable SmallInt. The value is sent with precision 5, matching SqlInt16's range of
    ''' -32768 to 32767.
    ''' </summary>
    Public Property siNRVRN00() As System.Data.SqlTypes.SqlInt16
        Get
            Return m_siNRVRN00
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlInt16)
            If Value.IsNull Then
                'NOT NULLABLE
                Throw New ArgumentOutOfRangeException("siNRVRN00", "siNRVRN00 can't be NULL")
            End If
            m_siNRVRN00 = Value
        End Set
    End Property ' siNRVRN00

    ''' <summary>
    ''' Only Null is refused. The length is not checked here, although Insert and Update declare
    ''' this parameter as Char(1).
    ''' </summary>
    Public Property sCDPAW00() As System.Data.SqlTypes.SqlString
        Get
            Return m_sCDPAW00
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlString)
            If Value.IsNull Then
                'NOT NULLABLE
                Throw New ArgumentOutOfRangeException("sCDPAW00", "sCDPAW00 can't be NULL")
            End If
            m_sCDPAW00 = Value
        End Set
    End Property ' sCDPAW00

    ''' <summary>
    ''' Length is not checked here either. Insert and Update declare the parameter as VarChar(255).
    ''' </summary>
    Public Property sBKPAR00() As System.Data.SqlTypes.SqlString
        Get
            Return m_sBKPAR00
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlString)
            If Value.IsNull Then
                'NOT NULLABLE
                Throw New ArgumentOutOfRangeException("sBKPAR00", "sBKPAR00 can't be NULL")
            End If
            m_sBKPAR00 = Value
        End Set
    End Property ' sBKPAR00

    ''' <summary>
    ''' Non-nullable date. SqlDateTime itself only holds dates from 1753-01-01 to 9999-12-31, so an
    ''' earlier date fails when the caller builds the SqlDateTime, before this setter runs.
    ''' </summary>
    Public Property daDMPAREO() As System.Data.SqlTypes.SqlDateTime
        Get
            Return m_daDMPAREO
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlDateTime)
            If Value.IsNull Then
                'NOT NULLABLE
                Throw New ArgumentOutOfRangeException("daDMPAREO", "daDMPAREO can't be NULL")
            End If
            m_daDMPAREO = Value
        End Set
    End Property ' daDMPAREO

    ''' <summary>
    ''' Non-nullable SmallInt. It is separate from the date property daDMERF00, which has its own
    ''' setter.
    ''' </summary>
    Public Property siNRERF00() As System.Data.SqlTypes.SqlInt16
        Get
            Return m_siNRERF00
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlInt16)
            If Value.IsNull Then
                'NOT NULLABLE
                Throw New ArgumentOutOfRangeException("siNRERF00", "siNRERF00 can't be NULL")
            End If
            m_siNRERF00 = Value
        End Set
    End Property ' siNRERF00

    ''' <summary>
    ''' Nullable column. Any value, including SqlDateTime.Null, is stored, and Insert or Update then
    ''' pass DB NULL for it.
    ''' </summary>
    Public Property daDMPARVN() As System.Data.SqlTypes.SqlDateTime
        Get
            Return m_daDMPARVN
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlDateTime)
            'NULLABLE
            m_daDMPARVN = Value
        End Set
    End Property ' daDMPARVN

    ''' <summary>
    ''' Nullable in the same way as daDMPARVN. SelectOne maps a DBNull column back to
    ''' SqlDateTime.Null, so a Null set here survives a save and reload.
    ''' </summary>
    Public Property daDMPARBI() As System.Data.SqlTypes.SqlDateTime
        Get
            Return m_daDMPARBI
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlDateTime)
            'NULLABLE
            m_daDMPARBI = Value
        End Set
    End Property ' daDMPARBI

    ''' <summary>
    ''' Non-nullable SmallInt, placed between two nullable dates in the parameter order.
    ''' </summary>
    Public Property siNRAFG00() As System.Data.SqlTypes.SqlInt16
        Get
            Return m_siNRAFG00
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlInt16)
            If Value.IsNull Then
                'NOT NULLABLE
                Throw New ArgumentOutOfRangeException("siNRAFG00", "siNRAFG00 can't be NULL")
            End If
            m_siNRAFG00 = Value
        End Set
    End Property ' siNRAFG00

    ''' <summary>
    ''' Nullable date with the same Null round trip as daDMPARVN and daDMPARBI.
    ''' </summary>
    Public Property daDMPARZZ() As System.Data.SqlTypes.SqlDateTime
        Get
            Return m_daDMPARZZ
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlDateTime)
            'NULLABLE
            m_daDMPARZZ = Value
        End Set
    End Property ' daDMPARZZ

    ''' <summary>
    ''' Non-nullable SmallInt. Like each guarded setter, it leaves the old field value untouched
    ''' when it throws.
    ''' </summary>
    Public Property siNRRST00() As System.Data.SqlTypes.SqlInt16
        Get
            Return m_siNRRST00
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlInt16)
            If Value.IsNull Then
                'NOT NULLABLE
                Throw New ArgumentOutOfRangeException("siNRRST00", "siNRRST00 can't be NULL")
            End If
            m_siNRRST00 = Value
        End Set
    End Property ' siNRRST00

    Public Property siNRSPA00() As System.Data.SqlTypes.SqlInt16
        Get
            Return m_siNRSPA00
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlInt16)
            If Value.IsNull Then
                'NOT NULLABLE
                Throw New ArgumentOutOfRangeException("siNRSPA00", "siNRSPA00 can't be NULL")
            End If
            m_siNRSPA00 = Value
        End Set
    End Property ' siNRSPA00

    Public Property siNRGSR00() As System.Data.SqlTypes.SqlInt16
        Get
            Return m_siNRGSR00
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlInt16)
            If Value.IsNull Then
                'NOT NULLABLE
                Throw New ArgumentOutOfRangeException("siNRGSR00", "siNRGSR00 can't be NULL")
            End If
            m_siNRGSR00 = Value
        End Set
    End Property ' siNRGSR00

    ''' <summary>
    ''' Non-nullable SmallInt. No cross-field rule ties it to any other property; each setter checks
    ''' only its own value.
    ''' </summary>
    Public Property siNRBON00() As System.Data.SqlTypes.SqlInt16
        Get
            Return m_siNRBON00
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlInt16)
            If Value.IsNull Then
                'NOT NULLABLE
                Throw New ArgumentOutOfRangeException("siNRBON00", "siNRBON00 can't be NULL")
            End If
            m_siNRBON00 = Value
        End Set
    End Property ' siNRBON00

    Public Property siNRBBG00() As System.Data.SqlTypes.SqlInt16
        Get
            Return m_siNRBBG00
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlInt16)
            If Value.IsNull Then
                'NOT NULLABLE
                Throw New ArgumentOutOfRangeException("siNRBBG00", "siNRBBG00 can't be NULL")
            End If
            m_siNRBBG00 = Value
        End Set
    End Property ' siNRBBG00

    ''' <summary>
    ''' Non-nullable SmallInt. It is read back from the column NRDOMGE, which has no "00" suffix.
    ''' </summary>
    Public Property siNRDOMGE() As System.Data.SqlTypes.SqlInt16
        Get
            Return m_siNRDOMGE
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlInt16)
            If Value.IsNull Then
                'NOT NULLABLE
                Throw New ArgumentOutOfRangeException("siNRDOMGE", "siNRDOMGE can't be NULL")
            End If
            m_siNRDOMGE = Value
        End Set
    End Property ' siNRDOMGE

    ''' <summary>
    ''' Sent as Char(2), the only two-character fixed string column. SQL Server pads a shorter
    ''' value, so a one-character value comes back from SelectOne with a trailing space.
    ''' </summary>
    Public Property sCDDOMKT() As System.Data.SqlTypes.SqlString
        Get
            Return m_sCDDOMKT
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlString)
            If Value.IsNull Then
                'NOT NULLABLE
                Throw New ArgumentOutOfRangeException("sCDDOMKT", "sCDDOMKT can't be NULL")
            End If
            m_sCDDOMKT = Value
        End Set
    End Property ' sCDDOMKT

    Public Property siNRDOM00() As System.Data.SqlTypes.SqlInt16
        Get
            Return m_siNRDOM00
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlInt16)
            If Value.IsNull Then
                'NOT NULLABLE
                Throw New ArgumentOutOfRangeException("siNRDOM00", "siNRDOM00 can't be NULL")
            End If
            m_siNRDOM00 = Value
        End Set
    End Property ' siNRDOM00

    ''' <summary>
    ''' Non-nullable SmallInt, read back from the column NRDOMRI.
    ''' </summary>
    Public Property siNRDOMRI() As System.Data.SqlTypes.SqlInt16
        Get
            Return m_siNRDOMRI
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlInt16)
            If Value.IsNull Then
                'NOT NULLABLE
                Throw New ArgumentOutOfRangeException("siNRDOMRI", "siNRDOMRI can't be NULL")
            End If
            m_siNRDOMRI = Value
        End Set
    End Property ' siNRDOMRI

    Public Property siNRNAT01() As System.Data.SqlTypes.SqlInt16
        Get
            Return m_siNRNAT01
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlInt16)
            If Value.IsNull Then
                'NOT NULLABLE
                Throw New ArgumentOutOfRangeException("siNRNAT01", "siNRNAT01 can't be NULL")
            End If
            m_siNRNAT01 = Value
        End Set
    End Property ' siNRNAT01

    Public Property siNRNAT02() As System.Data.SqlTypes.SqlInt16
        Get
            Return m_siNRNAT02
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlInt16)
            If Value.IsNull Then
                'NOT NULLABLE
                Throw New ArgumentOutOfRangeException("siNRNAT02", "siNRNAT02 can't be NULL")
            End If
            m_siNRNAT02 = Value
        End Set
    End Property ' siNRNAT02

    ''' <summary>
    ''' Non-nullable Char(1). Only the Null check happens here, as with the other single-character
    ''' fields.
    ''' </summary>
    Public Property sSAWBG00() As System.Data.SqlTypes.SqlString
        Get
            Return m_sSAWBG00
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlString)
            If Value.IsNull Then
                'NOT NULLABLE
                Throw New ArgumentOutOfRangeException("sSAWBG00", "sSAWBG00 can't be NULL")
            End If
            m_sSAWBG00 = Value
        End Set
    End Property ' sSAWBG00

    ''' <summary>
    ''' Non-nullable Int32, unlike iNRBEU01 and iNRBEU02 below.
    ''' </summary>
    Public Property iNRBEE00() As System.Data.SqlTypes.SqlInt32
        Get
            Return m_iNRBEE00
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlInt32)
            If Value.IsNull Then
                'NOT NULLABLE
                Throw New ArgumentOutOfRangeException("iNRBEE00", "iNRBEE00 can't be NULL")
            End If
            m_iNRBEE00 = Value
        End Set
    End Property ' iNRBEE00

    Public Property sSAINT00() As System.Data.SqlTypes.SqlString
        Get
            Return m_sSAINT00
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlString)
            If Value.IsNull Then
                'NOT NULLABLE
                Throw New ArgumentOutOfRangeException("sSAINT00", "sSAINT00 can't be NULL")
            End If
            m_sSAINT00 = Value
        End Set
    End Property ' sSAINT00

    ''' <summary>
    ''' Nullable. SqlInt32.Null is accepted here, sent as DB NULL, and restored by SelectOne's
    ''' DBNull check.
    ''' </summary>
    Public Property iNRBEU01() As System.Data.SqlTypes.SqlInt32
        Get
            Return m_iNRBEU01
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlInt32)
            'NULLABLE
            m_iNRBEU01 = Value
        End Set
    End Property ' iNRBEU01

    ''' <summary>
    ''' Nullable in the same way as iNRBEU01.
    ''' </summary>
    Public Property iNRBEU02() As System.Data.SqlTypes.SqlInt32
        Get
            Return m_iNRBEU02
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlInt32)
            'NULLABLE
            m_iNRBEU02 = Value
        End Set
    End Property ' iNRBEU02

    ''' <summary>
    ''' Non-nullable VarChar(255). It shares the size of sCDPARSQ and sBKPAR00.
    ''' </summary>
    Public Property sBKPARSQ() As System.Data.SqlTypes.SqlString
        Get
            Return m_sBKPARSQ
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlString)
            If Value.IsNull Then
                'NOT NULLABLE
                Throw New ArgumentOutOfRangeException("sBKPARSQ", "sBKPARSQ can't be NULL")
            End If
            m_sBKPARSQ = Value
        End Set
    End Property ' sBKPARSQ

    Public Property sCDPARSQ() As System.Data.SqlTypes.SqlString
        Get
            Return m_sCDPARSQ
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlString)
            If Value.IsNull Then
                'NOT NULLABLE
                Throw New ArgumentOutOfRangeException("sCDPARSQ", "sCDPARSQ can't be NULL")
            End If
            m_sCDPARSQ = Value
        End Set
    End Property ' sCDPARSQ

    ''' <summary>
    ''' Non-nullable Char(8). SQL Server pads a shorter value to eight characters, so SelectOne may
    ''' return it with trailing spaces.
    ''' </summary>
    Public Property sCDMUTER() As System.Data.SqlTypes.SqlString
        Get
            Return m_sCDMUTER
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlString)
            If Value.IsNull Then
                'NOT NULLABLE
                Throw New ArgumentOutOfRangeException("sCDMUTER", "sCDMUTER can't be NULL")
            End If
            m_sCDMUTER = Value
        End Set
    End Property ' sCDMUTER

    ''' <summary>
    ''' Must be set before the first Insert, because nothing else in this class fills it. SelectOne
    ''' replaces it with the stored value of the TSMUT00 column.
    ''' </summary>
    Public Property daTSMUT00() As System.Data.SqlTypes.SqlDateTime
        Get
            Return m_daTSMUT00
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlDateTime)
            If Value.IsNull Then
                'NOT NULLABLE
                Throw New ArgumentOutOfRangeException("daTSMUT00", "daTSMUT00 can't be NULL")
            End If
            m_daTSMUT00 = Value
        End Set
    End Property ' daTSMUT00

    ''' <summary>
    ''' Non-nullable date. It is distinct from siNRERF00, which holds a SmallInt.
    ''' </summary>
    Public Property daDMERF00() As System.Data.SqlTypes.SqlDateTime
        Get
            Return m_daDMERF00
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlDateTime)
            If Value.IsNull Then
                'NOT NULLABLE
                Throw New ArgumentOutOfRangeException("daDMERF00", "daDMERF00 can't be NULL")
            End If
            m_daDMERF00 = Value
        End Set
    End Property ' daDMERF00

    ''' <summary>
    ''' Non-nullable Char(1).
    ''' </summary>
    Public Property sSAREC00() As System.Data.SqlTypes.SqlString
        Get
            Return m_sSAREC00
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlString)
            If Value.IsNull Then
                'NOT NULLABLE
                Throw New ArgumentOutOfRangeException("sSAREC00", "sSAREC00 can't be NULL")
            End If
            m_sSAREC00 = Value
        End Set
    End Property ' sSAREC00

    ''' <summary>
    ''' Nullable date. Its companion sCDKTRNA is also nullable, while sSAKTRNA is not.
    ''' </summary>
    Public Property daDMKTRNA() As System.Data.SqlTypes.SqlDateTime
        Get
            Return m_daDMKTRNA
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlDateTime)
            'NULLABLE
            m_daDMKTRNA = Value
        End Set
    End Property ' daDMKTRNA

    ''' <summary>
    ''' The only nullable string property. Its parameter is the only string parameter declared with
    ''' isNullable True.
    ''' </summary>
    Public Property sCDKTRNA() As System.Data.SqlTypes.SqlString
        Get
            Return m_sCDKTRNA
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlString)
            'NULLABLE
            m_sCDKTRNA = Value
        End Set
    End Property ' sCDKTRNA

    ''' <summary>
    ''' Non-nullable Char(1), even though the neighbouring DMKTRNA and CDKTRNA columns accept NULL.
    ''' </summary>
    Public Property sSAKTRNA() As System.Data.SqlTypes.SqlString
        Get
            Return m_sSAKTRNA
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlString)
            If Value.IsNull Then
                'NOT NULLABLE
                Throw New ArgumentOutOfRangeException("sSAKTRNA", "sSAKTRNA can't be NULL")
            End If
            m_sSAKTRNA = Value
        End Set
    End Property ' sSAKTRNA

    Public Property daValidto() As System.Data.SqlTypes.SqlDateTime
        Get
            Return m_daValidto
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlDateTime)
            'NULLABLE
            m_daValidto = Value
        End Set
    End Property ' daValidto


#End Region ' public Properties for表 [dbo].[edoka_etpar0] " 

#Region " Methods for表 [dbo].[edoka_etpar0] "

    Public Overrides Function Insert() As Boolean
        ' A new command is created on each call and disposed in Finally, so parameters never carry
        ' over from one call to the next.
        Dim scmInsert As SqlCommand = New SqlCommand()

        ' The schema-qualified, bracketed name is passed to SQL Server as is.
        scmInsert.CommandText = "dbo.[pr_edoka_etpar0_Insert]"

        ' With StoredProcedure, CommandText is a procedure name and SqlClient binds parameters by
        ' name, so the order of the Add calls need not follow the procedure's declaration.
        scmInsert.CommandType = CommandType.StoredProcedure
        ' The connection object is shared by all five methods. Whether this call opens it depends
        ' on m_bMainConnectionIsCreatedLocal.
        scmInsert.Connection = m_scoMainConnection

        ' Everything in this block is caught below, including the Exception thrown for a nonzero
        ' error code. It is rethrown as a new Exception whose message names the class and method,
        ' with the original as InnerException.
        Try
            ' Add parameters for "@iNRPAR00, siNRVRN00, sCDPAW00, sBKPAR00, daDMPAREO, siNRERF00, daDMPARVN, daDMPARBI, "
            ' "siNRAFG00, daDMPARZZ, siNRRST00, siNRSPA00, siNRGSR00, siNRBON00, siNRBBG00, siNRDOMGE, sCDDOMKT, "
            ' "siNRDOM00, siNRDOMRI, siNRNAT01, siNRNAT02, sSAWBG00, iNRBEE00, sSAINT00, iNRBEU01, iNRBEU02, sBKPARSQ, "
            ' "sCDPARSQ, sCDMUTER, daTSMUT00, daDMERF00, sSAREC00, daDMKTRNA, sCDKTRNA, sSAKTRNA, davalidto"
            scmInsert.Parameters.Add(New SqlParameter("@iNRPAR00", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iNRPAR00))
            ' The constructor arguments are name, SQL type, size, direction, isNullable,
            ' precision, scale, source column, row version and value. SmallInt takes 2 bytes with
            ' precision 5, Int takes 4 bytes with precision 10, and DateTime takes 8 bytes. The
            ' empty source column and the Proposed version only matter when a DataAdapter maps
            ' DataRow values, so the value comes straight from the field.
            scmInsert.Parameters.Add(New SqlParameter("@siNRVRN00", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, 5, 0, "", DataRowVersion.Proposed, m_siNRVRN00))
            ' Char with Size 1. For string types SqlClient sends at most Size characters, so a
            ' longer value is cut rather than rejected.
            scmInsert.Parameters.Add(New SqlParameter("@sCDPAW00", SqlDbType.Char, 1, ParameterDirection.Input, False, 0, 0, "", DataRowVersion.Proposed, m_sCDPAW00))
            ' VarChar(255). Values longer than 255 characters are cut to Size in the same way.
            scmInsert.Parameters.Add(New SqlParameter("@sBKPAR00", SqlDbType.VarChar, 255, ParameterDirection.Input, False, 0, 0, "", DataRowVersion.Proposed, m_sBKPAR00))
            scmInsert.Parameters.Add(New SqlParameter("@daDMPAREO", SqlDbType.DateTime, 8, ParameterDirection.Input, False, 0, 0, "", DataRowVersion.Proposed, m_daDMPAREO))
            scmInsert.Parameters.Add(New SqlParameter("@siNRERF00", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, 5, 0, "", DataRowVersion.Proposed, m_siNRERF00))
            ' isNullable True marks the columns whose setters accept Null. The flag does not
            ' validate anything: SqlClient sends a Null SqlDateTime as DB NULL whatever it says.
            scmInsert.Parameters.Add(New SqlParameter("@daDMPARVN", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_daDMPARVN))
            scmInsert.Parameters.Add(New SqlParameter("@daDMPARBI", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_daDMPARBI))
            scmInsert.Parameters.Add(New SqlParameter("@siNRAFG00", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, 5, 0, "", DataRowVersion.Proposed, m_siNRAFG00))
            scmInsert.Parameters.Add(New SqlParameter("@daDMPARZZ", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_daDMPARZZ))
            scmInsert.Parameters.Add(New SqlParameter("@siNRRST00", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, 5, 0, "", DataRowVersion.Proposed, m_siNRRST00))
            scmInsert.Parameters.Add(New SqlParameter("@siNRSPA00", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, 5, 0, "", DataRowVersion.Proposed, m_siNRSPA00))
            scmInsert.Parameters.Add(New SqlParameter("@siNRGSR00", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, 5, 0, "", DataRowVersion.Proposed, m_siNRGSR00))
            scmInsert.Parameters.Add(New SqlParameter("@siNRBON00", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, 5, 0, "", DataRowVersion.Proposed, m_siNRBON00))
            scmInsert.Parameters.Add(New SqlParameter("@siNRBBG00", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, 5, 0, "", DataRowVersion.Proposed, m_siNRBBG00))
            scmInsert.Parameters.Add(New SqlParameter("@siNRDOMGE", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, 5, 0, "", DataRowVersion.Proposed, m_siNRDOMGE))
            ' Char(2), the only parameter of that length.
            scmInsert.Parameters.Add(New SqlParameter("@sCDDOMKT", SqlDbType.Char, 2, ParameterDirection.Input, False, 0, 0, "", DataRowVersion.Proposed, m_sCDDOMKT))
            scmInsert.Parameters.Add(New SqlParameter("@siNRDOM00", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, 5, 0, "", DataRowVersion.Proposed, m_siNRDOM00))
            scmInsert.Parameters.Add(New SqlParameter("@siNRDOMRI", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, 5, 0, "", DataRowVersion.Proposed, m_siNRDOMRI))
            scmInsert.Parameters.Add(New SqlParameter("@siNRNAT01", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, 5, 0, "", DataRowVersion.Proposed, m_siNRNAT01))
            scmInsert.Parameters.Add(New SqlParameter("@siNRNAT02", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, 5, 0, "", DataRowVersion.Proposed, m_siNRNAT02))
            scmInsert.Parameters.Add(New SqlParameter("@sSAWBG00", SqlDbType.Char, 1, ParameterDirection.Input, False, 0, 0, "", DataRowVersion.Proposed, m_sSAWBG00))
            scmInsert.Parameters.Add(New SqlParameter("@iNRBEE00", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iNRBEE00))
            scmInsert.Parameters.Add(New SqlParameter("@sSAINT00", SqlDbType.Char, 1, ParameterDirection.Input, False, 0, 0, "", DataRowVersion.Proposed, m_sSAINT00))
            ' The first of two nullable Int parameters. A Null field here becomes DB NULL.
            scmInsert.Parameters.Add(New SqlParameter("@iNRBEU01", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iNRBEU01))
            scmInsert.Parameters.Add(New SqlParameter("@iNRBEU02", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iNRBEU02))
            scmInsert.Parameters.Add(New SqlParameter("@sBKPARSQ", SqlDbType.VarChar, 255, ParameterDirection.Input, False, 0, 0, "", DataRowVersion.Proposed, m_sBKPARSQ))
            scmInsert.Parameters.Add(New SqlParameter("@sCDPARSQ", SqlDbType.VarChar, 255, ParameterDirection.Input, False, 0, 0, "", DataRowVersion.Proposed, m_sCDPARSQ))
            ' Char(8). The same size is used for sCDKTRNA below.
            scmInsert.Parameters.Add(New SqlParameter("@sCDMUTER", SqlDbType.Char, 8, ParameterDirection.Input, False, 0, 0, "", DataRowVersion.Proposed, m_sCDMUTER))
            ' Sends the field as is. An object that never had daTSMUT00 set sends NULL here
            ' despite isNullable False.
            scmInsert.Parameters.Add(New SqlParameter("@daTSMUT00", SqlDbType.DateTime, 8, ParameterDirection.Input, False, 0, 0, "", DataRowVersion.Proposed, m_daTSMUT00))
            scmInsert.Parameters.Add(New SqlParameter("@daDMERF00", SqlDbType.DateTime, 8, ParameterDirection.Input, False, 0, 0, "", DataRowVersion.Proposed, m_daDMERF00))
            scmInsert.Parameters.Add(New SqlParameter("@sSAREC00", SqlDbType.Char, 1, ParameterDirection.Input, False, 0, 0, "", DataRowVersion.Proposed, m_sSAREC00))
            scmInsert.Parameters.Add(New SqlParameter("@daDMKTRNA", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_daDMKTRNA))
            ' The only string parameter flagged nullable, matching the setter that accepts Null.
            scmInsert.Parameters.Add(New SqlParameter("@sCDKTRNA", SqlDbType.Char, 8, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sCDKTRNA))
            scmInsert.Parameters.Add(New SqlParameter("@sSAKTRNA", SqlDbType.Char, 1, ParameterDirection.Input, False, 0, 0, "", DataRowVersion.Proposed, m_sSAKTRNA))
            ' The parameter name is written in lower case, unlike the field. It must stay spelled
            ' as pr_edoka_etpar0_Insert declares it.
            scmInsert.Parameters.Add(New SqlParameter("@davalidto", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_daValidto))
            ' The only Output parameter. ExecuteNonQuery fills its Value, which is read back after
            ' the call.
            scmInsert.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))


            ' A local connection belongs to this call, so it opens here and Finally closes it. A
            ' provider connection is used as the provider left it, and only a pending transaction
            ' is attached.
            If (m_bMainConnectionIsCreatedLocal) Then
                ' open SQLConnection
                m_scoMainConnection.Open()
            Else
                ' check if we have a pending transaction involving the serverconnection
                ' if so then assign the transaction to this command
                '
                If (m_cpMainConnectionProvider.bIsTransactionPending) Then
                    ' SqlClient refuses to run a command on a connection with a pending local
                    ' transaction unless the command's Transaction is set. Without a pending
                    ' transaction, the command runs in autocommit mode.
                    scmInsert.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' run query
            scmInsert.ExecuteNonQuery()

            ' retrieve output parameters                
            m_iErrorCode = New SqlInt32(CInt(CType(scmInsert.Parameters("@iErrorCode").Value, SqlInt32)))


            ' check the value of the Errorcode
            If m_iErrorCode.Equals(New SqlInt32(0)) = False Then
                ' database returened an error code different from 0
                ' throw an application error with the ErrorCode 
                Throw New Exception("Stored Procedure 'pr_edoka_etpar0_Insert' reported the ErrorCode: " + m_iErrorCode.ToString())
            End If

            ' Reached only after ExecuteNonQuery succeeded and the output code equalled 0.
            ' Converting the output to Integer and back throws if the procedure left the code
            ' NULL, and the Catch wraps that like any other failure.
            Return True

        Catch exc As Exception

            ' Errorhandling of general errors
            Throw New Exception("clsEdoka_etpar0::Insert::Error occured.", exc)

        Finally

            ' Runs on success and on failure. Only a connection this object created is closed; a
            ' provider-owned connection stays under the provider's control.
            If (m_bMainConnectionIsCreatedLocal) Then
                ' Close SQLConnection
                m_scoMainConnection.Close()
            End If

            ' Disposes the command even when the Catch has rethrown.
            scmInsert.Dispose()

        End Try
    End Function


    Public Overrides Function Update() As Boolean
        ' A fresh command per call, disposed in Finally, as in Insert.
        Dim scmUpdate As SqlCommand = New SqlCommand()

        ' Only the procedure name differs from Insert. Connection and command type are set the
        ' same way.
        scmUpdate.CommandText = "dbo.[pr_edoka_etpar0_Update]"

        scmUpdate.CommandType = CommandType.StoredProcedure
        ' Shares the same connection field as the other methods, so an open provider connection
        ' and its transaction are reused.
        scmUpdate.Connection = m_scoMainConnection

        ' As in Insert, any exception here comes back wrapped, with a message naming Update.
        Try
            ' Add parameters for "@iNRPAR00, siNRVRN00, sCDPAW00, sBKPAR00, daDMPAREO, siNRERF00, daDMPARVN, daDMPARBI, "
            ' "siNRAFG00, daDMPARZZ, siNRRST00, siNRSPA00, siNRGSR00, siNRBON00, siNRBBG00, siNRDOMGE, sCDDOMKT, "
            ' "siNRDOM00, siNRDOMRI, siNRNAT01, siNRNAT02, sSAWBG00, iNRBEE00, sSAINT00, iNRBEU01, iNRBEU02, sBKPARSQ, "
            ' "sCDPARSQ, sCDMUTER, daTSMUT00, daDMERF00, sSAREC00, daDMKTRNA, sCDKTRNA, sSAKTRNA, davalidto"
            scmUpdate.Parameters.Add(New SqlParameter("@iNRPAR00", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iNRPAR00))
            ' This parameter list mirrors Insert's entry for entry. A column added to one list
            ' must be added to the other with the same type, size and nullability.
            scmUpdate.Parameters.Add(New SqlParameter("@siNRVRN00", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, 5, 0, "", DataRowVersion.Proposed, m_siNRVRN00))
            scmUpdate.Parameters.Add(New SqlParameter("@sCDPAW00", SqlDbType.Char, 1, ParameterDirection.Input, False, 0, 0, "", DataRowVersion.Proposed, m_sCDPAW00))
            scmUpdate.Parameters.Add(New SqlParameter("@sBKPAR00", SqlDbType.VarChar, 255, ParameterDirection.Input, False, 0, 0, "", DataRowVersion.Proposed, m_sBKPAR00))
            scmUpdate.Parameters.Add(New SqlParameter("@daDMPAREO", SqlDbType.DateTime, 8, ParameterDirection.Input, False, 0, 0, "", DataRowVersion.Proposed, m_daDMPAREO))
            scmUpdate.Parameters.Add(New SqlParameter("@siNRERF00", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, 5, 0, "", DataRowVersion.Proposed, m_siNRERF00))
            ' Nullable dates keep isNullable True here, as in Insert.
            scmUpdate.Parameters.Add(New SqlParameter("@daDMPARVN", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_daDMPARVN))
            scmUpdate.Parameters.Add(New SqlParameter("@daDMPARBI", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_daDMPARBI))
            scmUpdate.Parameters.Add(New SqlParameter("@siNRAFG00", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, 5, 0, "", DataRowVersion.Proposed, m_siNRAFG00))
            scmUpdate.Parameters.Add(New SqlParameter("@daDMPARZZ", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_daDMPARZZ))
            scmUpdate.Parameters.Add(New SqlParameter("@siNRRST00", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, 5, 0, "", DataRowVersion.Proposed, m_siNRRST00))
            scmUpdate.Parameters.Add(New SqlParameter("@siNRSPA00", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, 5, 0, "", DataRowVersion.Proposed, m_siNRSPA00))
            scmUpdate.Parameters.Add(New SqlParameter("@siNRGSR00", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, 5, 0, "", DataRowVersion.Proposed, m_siNRGSR00))
            scmUpdate.Parameters.Add(New SqlParameter("@siNRBON00", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, 5, 0, "", DataRowVersion.Proposed, m_siNRBON00))
            scmUpdate.Parameters.Add(New SqlParameter("@siNRBBG00", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, 5, 0, "", DataRowVersion.Proposed, m_siNRBBG00))
            scmUpdate.Parameters.Add(New SqlParameter("@siNRDOMGE", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, 5, 0, "", DataRowVersion.Proposed, m_siNRDOMGE))
            ' Char(2), as in Insert.
            scmUpdate.Parameters.Add(New SqlParameter("@sCDDOMKT", SqlDbType.Char, 2, ParameterDirection.Input, False, 0, 0, "", DataRowVersion.Proposed, m_sCDDOMKT))
            scmUpdate.Parameters.Add(New SqlParameter("@siNRDOM00", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, 5, 0, "", DataRowVersion.Proposed, m_siNRDOM00))
            scmUpdate.Parameters.Add(New SqlParameter("@siNRDOMRI", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, 5, 0, "", DataRowVersion.Proposed, m_siNRDOMRI))
            scmUpdate.Parameters.Add(New SqlParameter("@siNRNAT01", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, 5, 0, "", DataRowVersion.Proposed, m_siNRNAT01))
            scmUpdate.Parameters.Add(New SqlParameter("@siNRNAT02", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, 5, 0, "", DataRowVersion.Proposed, m_siNRNAT02))
            scmUpdate.Parameters.Add(New SqlParameter("@sSAWBG00", SqlDbType.Char, 1, ParameterDirection.Input, False, 0, 0, "", DataRowVersion.Proposed, m_sSAWBG00))
            scmUpdate.Parameters.Add(New SqlParameter("@iNRBEE00", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iNRBEE00))
            scmUpdate.Parameters.Add(New SqlParameter("@sSAINT00", SqlDbType.Char, 1, ParameterDirection.Input, False, 0, 0, "", DataRowVersion.Proposed, m_sSAINT00))
            scmUpdate.Parameters.Add(New SqlParameter("@iNRBEU01", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iNRBEU01))
            scmUpdate.Parameters.Add(New SqlParameter("@iNRBEU02", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iNRBEU02))
            scmUpdate.Parameters.Add(New SqlParameter("@sBKPARSQ", SqlDbType.VarChar, 255, ParameterDirection.Input, False, 0, 0, "", DataRowVersion.Proposed, m_sBKPARSQ))
            scmUpdate.Parameters.Add(New SqlParameter("@sCDPARSQ", SqlDbType.VarChar, 255, ParameterDirection.Input, False, 0, 0, "", DataRowVersion.Proposed, m_sCDPARSQ))
            ' Char(8) without the nullable flag, unlike @sCDKTRNA below.
            scmUpdate.Parameters.Add(New SqlParameter("@sCDMUTER", SqlDbType.Char, 8, ParameterDirection.Input, False, 0, 0, "", DataRowVersion.Proposed, m_sCDMUTER))
            scmUpdate.Parameters.Add(New SqlParameter("@daTSMUT00", SqlDbType.DateTime, 8, ParameterDirection.Input, False, 0, 0, "", DataRowVersion.Proposed, m_daTSMUT00))
            scmUpdate.Parameters.Add(New SqlParameter("@daDMERF00", SqlDbType.DateTime, 8, ParameterDirection.Input, False, 0, 0, "", DataRowVersion.Proposed, m_daDMERF00))
            scmUpdate.Parameters.Add(New SqlParameter("@sSAREC00", SqlDbType.Char, 1, ParameterDirection.Input, False, 0, 0, "", DataRowVersion.Proposed, m_sSAREC00))
            scmUpdate.Parameters.Add(New SqlParameter("@daDMKTRNA", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_daDMKTRNA))
            scmUpdate.Parameters.Add(New SqlParameter("@sCDKTRNA", SqlDbType.Char, 8, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sCDKTRNA))
            scmUpdate.Parameters.Add(New SqlParameter("@sSAKTRNA", SqlDbType.Char, 1, ParameterDirection.Input, False, 0, 0, "", DataRowVersion.Proposed, m_sSAKTRNA))
            ' Lower-case name, as in Insert. It must match pr_edoka_etpar0_Update's declaration.
            scmUpdate.Parameters.Add(New SqlParameter("@davalidto", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_daValidto))
            ' Output code, read back after ExecuteNonQuery and checked against 0.
            scmUpdate.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            ' Same ownership rule as Insert: open only when this object created the connection.
            If (m_bMainConnectionIsCreatedLocal) Then
                ' open SQLConnection
                m_scoMainConnection.Open()
            Else
                ' check if we have a pending transaction involving the serverconnection
                ' if so then assign the transaction to this command
                '
                If (m_cpMainConnectionProvider.bIsTransactionPending) Then
                    ' Enlists the command in the provider's transaction. Without this, SqlClient
                    ' throws while a local transaction is pending on the connection.
                    scmUpdate.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' run query
            scmUpdate.ExecuteNonQuery()

            ' retrieve output parameters                
            m_iErrorCode = New SqlInt32(CInt(CType(scmUpdate.Parameters("@iErrorCode").Value, SqlInt32)))

            ' check the value of the Errorcode
            If m_iErrorCode.Equals(New SqlInt32(0)) = False Then
                ' database returened an error code different from 0
                ' throw an application error with the ErrorCode 
                Throw New Exception("Stored Procedure 'pr_edoka_etpar0_Update' reported the ErrorCode: " + m_iErrorCode.ToString())
            End If

            ' Reached only for error code 0. Any nonzero code has already been thrown and wrapped.
            Return True

        Catch exc As Exception

            ' Errorhandling of general errors
            Throw New Exception("clsEdoka_etpar0::Update::Error occured.", exc)

        Finally
            ' Closes only a connection this object created, on success or failure.
            If (m_bMainConnectionIsCreatedLocal) Then
                ' Close SQLConnection
                m_scoMainConnection.Close()
            End If

            ' The command is disposed in every case.
            scmUpdate.Dispose()

        End Try
    End Function


    Public Overrides Function Delete() As Boolean
        ' A fresh command per call, disposed in Finally.
        Dim scmDelete As SqlCommand = New SqlCommand()

        scmDelete.CommandText = "dbo.[pr_edoka_etpar0_Delete]"

        scmDelete.CommandType = CommandType.StoredProcedure
        ' Uses the shared connection, so a delete can run inside the provider's transaction along
        ' with other commands.
        scmDelete.Connection = m_scoMainConnection

        Try
            ' Add parameters 
            '@iNRPAR00

            scmDelete.Parameters.Add(New SqlParameter("@iNRPAR00", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iNRPAR00))
            ' Output code, read after execution and checked against 0.
            scmDelete.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            ' Same ownership rule as the other methods.
            If (m_bMainConnectionIsCreatedLocal) Then
                ' open SQLConnection
                m_scoMainConnection.Open()
            Else
                ' check if we have a pending transaction involving the serverconnection
                ' if so then assign the transaction to this command
                If (m_cpMainConnectionProvider.bIsTransactionPending) Then
                    ' Attaches the pending transaction so the delete commits or rolls back with
                    ' it.
                    scmDelete.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If

            End If

            ' run query
            scmDelete.ExecuteNonQuery()

            ' retrieve output parameters                
            m_iErrorCode = New SqlInt32(CInt(CType(scmDelete.Parameters("@iErrorCode").Value, SqlInt32)))

            ' check the value of the Errorcode
            If m_iErrorCode.Equals(New SqlInt32(0)) = False Then
                ' database returened an error code different from 0
                ' throw an application error with the ErrorCode 
                Throw New Exception("Stored Procedure 'pr_edoka_etpar0_Delete' reported the ErrorCode: " + m_iErrorCode.ToString())
            End If

            ' True means the procedure reported 0. Whether a row actually existed is decided by
            ' the procedure, not checked here.
            Return True

        Catch exc As Exception

            ' Errorhandling of general errors
            Throw New Exception("clsEdoka_etpar0::Delete::Error occured.", exc)

        Finally

            ' A provider-owned connection stays open.
            If (m_bMainConnectionIsCreatedLocal) Then
                ' Close SQLConnection
                m_scoMainConnection.Close()
            End If

            ' The command is disposed in every case.
            scmDelete.Dispose()

        End Try
    End Function


    ''' <summary>
    ''' Loads by key: sends m_iNRPAR00 and fills a DataTable named edoka_etpar0 from the result.
    ''' When at least one row comes back, it copies row 0 into every field directly, bypassing the
    ''' property setters. It returns the whole table, so callers can still see any further rows,
    ''' which the fields ignore.
    ''' </summary>
    Public Overrides Function SelectOne() As System.Data.DataTable
        ' The command is created before the adapter so the adapter can take it as its
        ' SelectCommand.
        Dim scmSelectOne As SqlCommand = New SqlCommand()
        ' The table name is set so that callers get a named table even when it holds no rows.
        Dim dtToReturn As DataTable = New DataTable("edoka_etpar0")
        ' The adapter runs scmSelectOne for Fill, so the parameters and transaction set on the
        ' command below apply to the fill.
        Dim sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scmSelectOne)

        ' Procedure that returns the row or rows for the given key.
        scmSelectOne.CommandText = "dbo.[pr_edoka_etpar0_SelectOne]"
        scmSelectOne.CommandType = CommandType.StoredProcedure
        ' Shared connection; whether it is open decides what Fill does with it.
        scmSelectOne.Connection = m_scoMainConnection

        ' Failures, including a NULL in a non-nullable column while copying, are wrapped by the
        ' Catch below.
        Try
            ' Add parameters 
            '@iNRPAR00

            scmSelectOne.Parameters.Add(New SqlParameter("@iNRPAR00", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iNRPAR00))
            ' Output values of a query are only available once its result set has been read to the
            ' end. Fill reads and closes the reader before it returns, so the code can be read
            ' right after.
            scmSelectOne.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            ' When the provider's connection is closed, Fill opens it and closes it again itself.
            ' When it is already open, Fill leaves it open.
            If (m_bMainConnectionIsCreatedLocal) Then
                ' open SQLConnection
                m_scoMainConnection.Open()
            Else
                ' check if we have a pending transaction involving the serverconnection
                ' if so then assign the transaction to this command
                If (m_cpMainConnectionProvider.bIsTransactionPending) Then
                    ' Attached so the read sees uncommitted changes made earlier in the same
                    ' transaction.
                    scmSelectOne.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' run query
            sdaAdapter.Fill(dtToReturn)

            ' retrieve output parameters                
            m_iErrorCode = New SqlInt32(CInt(CType(scmSelectOne.Parameters("@iErrorCode").Value, SqlInt32)))

            ' check the value of the Errorcode
            If m_iErrorCode.Equals(New SqlInt32(0)) = False Then
                ' database returened an error code different from 0
                ' throw an application error with the ErrorCode 
                Throw New Exception("Stored Procedure 'pr_edoka_etpar0_SelectOne' reported the ErrorCode: " + m_iErrorCode.ToString())
            End If


            ' With no rows, the fields keep whatever they held before, including the key, and an
            ' empty table is returned without error.
            If dtToReturn.Rows.Count > 0 Then
                ' Only row 0 is used. Non-nullable columns are cast without a DBNull check, so
                ' they must hold values: a NULL there makes CType throw, and the Catch wraps it.
                m_iNRPAR00 = New System.Data.SqlTypes.SqlInt32(CType(dtToReturn.Rows(0)("NRPAR00"), Integer))
                m_siNRVRN00 = New System.Data.SqlTypes.SqlInt16(CType(dtToReturn.Rows(0)("NRVRN00"), Short))
                m_sCDPAW00 = New System.Data.SqlTypes.SqlString(CType(dtToReturn.Rows(0)("CDPAW00"), String))
                m_sBKPAR00 = New System.Data.SqlTypes.SqlString(CType(dtToReturn.Rows(0)("BKPAR00"), String))
                m_daDMPAREO = New System.Data.SqlTypes.SqlDateTime(CType(dtToReturn.Rows(0)("DMPAREO"), Date))
                m_siNRERF00 = New System.Data.SqlTypes.SqlInt16(CType(dtToReturn.Rows(0)("NRERF00"), Short))
                ' Nullable columns are tested against DBNull.Value and mapped to the SqlTypes Null
                ' value. This matches the setters that accept Null, so these values survive a save
                ' and reload.
                If dtToReturn.Rows(0)("DMPARVN") Is DBNull.Value Then
                    m_daDMPARVN = System.Data.SqlTypes.SqlDateTime.Null
                Else
                    m_daDMPARVN = New System.Data.SqlTypes.SqlDateTime(CType(dtToReturn.Rows(0)("DMPARVN"), Date))
                End If
                If dtToReturn.Rows(0)("DMPARBI") Is DBNull.Value Then
                    m_daDMPARBI = System.Data.SqlTypes.SqlDateTime.Null
                Else
                    m_daDMPARBI = New System.Data.SqlTypes.SqlDateTime(CType(dtToReturn.Rows(0)("DMPARBI"), Date))
                End If
                ' Back to a non-nullable column, cast directly to Short.
                m_siNRAFG00 = New System.Data.SqlTypes.SqlInt16(CType(dtToReturn.Rows(0)("NRAFG00"), Short))
                If dtToReturn.Rows(0)("DMPARZZ") Is DBNull.Value Then
                    m_daDMPARZZ = System.Data.SqlTypes.SqlDateTime.Null
                Else
                    m_daDMPARZZ = New System.Data.SqlTypes.SqlDateTime(CType(dtToReturn.Rows(0)("DMPARZZ"), Date))
                End If
                m_siNRRST00 = New System.Data.SqlTypes.SqlInt16(CType(dtToReturn.Rows(0)("NRRST00"), Short))
                m_siNRSPA00 = New System.Data.SqlTypes.SqlInt16(CType(dtToReturn.Rows(0)("NRSPA00"), Short))
                m_siNRGSR00 = New System.Data.SqlTypes.SqlInt16(CType(dtToReturn.Rows(0)("NRGSR00"), Short))
                m_siNRBON00 = New System.Data.SqlTypes.SqlInt16(CType(dtToReturn.Rows(0)("NRBON00"), Short))
                m_siNRBBG00 = New System.Data.SqlTypes.SqlInt16(CType(dtToReturn.Rows(0)("NRBBG00"), Short))
                m_siNRDOMGE = New System.Data.SqlTypes.SqlInt16(CType(dtToReturn.Rows(0)("NRDOMGE"), Short))
                ' Char columns come back padded to their declared length, so the field may hold
                ' trailing spaces that the caller did not set.
                m_sCDDOMKT = New System.Data.SqlTypes.SqlString(CType(dtToReturn.Rows(0)("CDDOMKT"), String))
                m_siNRDOM00 = New System.Data.SqlTypes.SqlInt16(CType(dtToReturn.Rows(0)("NRDOM00"), Short))
                m_siNRDOMRI = New System.Data.SqlTypes.SqlInt16(CType(dtToReturn.Rows(0)("NRDOMRI"), Short))
                m_siNRNAT01 = New System.Data.SqlTypes.SqlInt16(CType(dtToReturn.Rows(0)("NRNAT01"), Short))
                m_siNRNAT02 = New System.Data.SqlTypes.SqlInt16(CType(dtToReturn.Rows(0)("NRNAT02"), Short))
                m_sSAWBG00 = New System.Data.SqlTypes.SqlString(CType(dtToReturn.Rows(0)("SAWBG00"), String))
                m_iNRBEE00 = New System.Data.SqlTypes.SqlInt32(CType(dtToReturn.Rows(0)("NRBEE00"), Integer))
                m_sSAINT00 = New System.Data.SqlTypes.SqlString(CType(dtToReturn.Rows(0)("SAINT00"), String))
                ' One of the two nullable Int32 columns. DBNull becomes SqlInt32.Null rather than
                ' failing the cast to Integer.
                If dtToReturn.Rows(0)("NRBEU01") Is DBNull.Value Then
                    m_iNRBEU01 = System.Data.SqlTypes.SqlInt32.Null
                Else
                    m_iNRBEU01 = New System.Data.SqlTypes.SqlInt32(CType(dtToReturn.Rows(0)("NRBEU01"), Integer))
                End If
                If dtToReturn.Rows(0)("NRBEU02") Is DBNull.Value Then
                    m_iNRBEU02 = System.Data.SqlTypes.SqlInt32.Null
                Else
                    m_iNRBEU02 = New System.Data.SqlTypes.SqlInt32(CType(dtToReturn.Rows(0)("NRBEU02"), Integer))
                End If
                ' VarChar columns come back without padding, unlike the Char columns.
                m_sBKPARSQ = New System.Data.SqlTypes.SqlString(CType(dtToReturn.Rows(0)("BKPARSQ"), String))
                m_sCDPARSQ = New System.Data.SqlTypes.SqlString(CType(dtToReturn.Rows(0)("CDPARSQ"), String))
                m_sCDMUTER = New System.Data.SqlTypes.SqlString(CType(dtToReturn.Rows(0)("CDMUTER"), String))
                ' Non-nullable date. The stored value replaces whatever the caller set in
                ' daTSMUT00.
                m_daTSMUT00 = New System.Data.SqlTypes.SqlDateTime(CType(dtToReturn.Rows(0)("TSMUT00"), Date))
                m_daDMERF00 = New System.Data.SqlTypes.SqlDateTime(CType(dtToReturn.Rows(0)("DMERF00"), Date))
                m_sSAREC00 = New System.Data.SqlTypes.SqlString(CType(dtToReturn.Rows(0)("SAREC00"), String))
                ' Nullable date, handled in the same way as DMPARVN.
                If dtToReturn.Rows(0)("DMKTRNA") Is DBNull.Value Then
                    m_daDMKTRNA = System.Data.SqlTypes.SqlDateTime.Null
                Else
                    m_daDMKTRNA = New System.Data.SqlTypes.SqlDateTime(CType(dtToReturn.Rows(0)("DMKTRNA"), Date))
                End If
                ' The only nullable string column. DBNull becomes SqlString.Null.
                If dtToReturn.Rows(0)("CDKTRNA") Is DBNull.Value Then
                    m_sCDKTRNA = System.Data.SqlTypes.SqlString.Null
                Else
                    m_sCDKTRNA = New System.Data.SqlTypes.SqlString(CType(dtToReturn.Rows(0)("CDKTRNA"), String))
                End If
                ' Non-nullable Char(1), cast directly.
                m_sSAKTRNA = New System.Data.SqlTypes.SqlString(CType(dtToReturn.Rows(0)("SAKTRNA"), String))
                ' The result column is named "validto" in lower case. DataTable column lookup by
                ' name ignores case unless two columns differ only by case.
                If dtToReturn.Rows(0)("validto") Is DBNull.Value Then
                    m_daValidto = System.Data.SqlTypes.SqlDateTime.Null
                Else
                    m_daValidto = New System.Data.SqlTypes.SqlDateTime(CType(dtToReturn.Rows(0)("validto"), Date))
                End If
            End If

            ' The same table is returned whether or not the fields were updated.
            Return dtToReturn

        Catch exc As Exception

            ' Errorhandling of general errors
            Throw New Exception("clsEdoka_etpar0::SelectOne::Error occured.", exc)

        Finally
            ' Closes a local connection whether or not Fill succeeded.
            If (m_bMainConnectionIsCreatedLocal) Then
                ' Close SQLConnection
                m_scoMainConnection.Close()
            End If

            ' The command and the adapter are both disposed. The returned DataTable stays usable
            ' because it holds no link to the connection.
            scmSelectOne.Dispose()
            sdaAdapter.Dispose()

        End Try
    End Function


    Public Overrides Function SelectAll() As System.Data.DataTable
        ' A fresh command per call, used by the adapter below.
        Dim scmSelectAll As SqlCommand = New SqlCommand()
        Dim dtToReturn As DataTable = New DataTable("edoka_etpar0")
        ' The adapter takes the command as its SelectCommand, as in SelectOne.
        Dim sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scmSelectAll)

        scmSelectAll.CommandText = "dbo.[pr_edoka_etpar0_SelectAll]"
        scmSelectAll.CommandType = CommandType.StoredProcedure
        ' Shared connection. Fill opens and closes it itself if it is closed.
        scmSelectAll.Connection = m_scoMainConnection

        Try
            ' No key is sent. The only parameter is the output code.
            scmSelectAll.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            ' Same ownership rule as the other methods.
            If (m_bMainConnectionIsCreatedLocal) Then
                ' open SQLConnection
                m_scoMainConnection.Open()
            Else
                ' check if we have a pending transaction involving the serverconnection
                ' if so then assign the transaction to this command
                If (m_cpMainConnectionProvider.bIsTransactionPending) Then
                    ' Attaches the provider's pending transaction so that Fill does not fail on a
                    ' connection inside a local transaction.
                    scmSelectAll.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' run query
            sdaAdapter.Fill(dtToReturn)

            ' retrieve output parameters                
            m_iErrorCode = New SqlInt32(CInt(CType(scmSelectAll.Parameters("@iErrorCode").Value, SqlInt32)))

            ' check the value of the Errorcode
            If m_iErrorCode.Equals(New SqlInt32(0)) = False Then
                ' database returened an error code different from 0
                ' throw an application error with the ErrorCode 
                Throw New Exception("Stored Procedure 'pr_edoka_etpar0_SelectAll' reported the ErrorCode: " + m_iErrorCode.ToString())
            End If

            ' Reached only for error code 0. The table may hold any number of rows, including
            ' none.
            Return dtToReturn

        Catch exc As Exception

            ' Errorhandling of general errors
            Throw New Exception("clsEdoka_etpar0::SelectAll::Error occured.", exc)

        Finally
            ' Closes only a locally created connection.
            If (m_bMainConnectionIsCreatedLocal) Then
                ' Close SQLConnection
                m_scoMainConnection.Close()
            End If

            ' The command and the adapter are disposed; the returned table is unaffected.
            scmSelectAll.Dispose()
            sdaAdapter.Dispose()

        End Try
    End Function

#End Region ' [edoka_etpar0 methods] 

End Class
End Namespace
