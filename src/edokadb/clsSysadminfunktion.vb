Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Namespace edokadb
    ''' <summary>
    ''' One row of table sysadminfunktion (key sysadminfnktnr) through the procedures pr_sysadminfunktion_SelectOne/Insert/Update/Delete.
    ''' </summary>
    Public Class clsSysadminfunktion
        Inherits clsDBInteractionBase

        ''' <summary>
        ''' Key: SelectOne and Delete send only this value, while Insert and Update send it together
        ''' with every other property.
        ''' </summary>
        Public Property iSysadminfnktnr As SqlInt32
        Public Property sBezeichnung As SqlString
        ''' <summary>
        ''' Parent, sort and image-index values travel unchanged between the row and the procedures;
        ''' this class gives them no meaning.
        ''' </summary>
        Public Property iParentID As SqlInt32
        Public Property iSort As SqlInt32
        Public Property iImageIndex As SqlInt32
        Public Property iImageIndexOpen As SqlInt32
        Public Property iFtop As SqlInt32
        Public Property iFleft As SqlInt32
        Public Property iFwidth As SqlInt32
        Public Property iFheight As SqlInt32
        Public Property sBeschreibung As SqlString
        Public Property iMandantnr As SqlInt32
        Public Property iSprache As SqlInt32
        Public Property bAktiv As SqlBoolean
        Public Property daErstellt_am As SqlDateTime
        Public Property daMutiert_am As SqlDateTime
        Public Property iMutierer As SqlInt32

        Private Function Params() As SqlParameter()
            Return New SqlParameter() {
                New SqlParameter("@isysadminfnktnr", iSysadminfnktnr),
                New SqlParameter("@sbezeichnung", sBezeichnung),
                New SqlParameter("@iparentid", iParentID),
                New SqlParameter("@isort", iSort),
                New SqlParameter("@iimageindex", iImageIndex),
                New SqlParameter("@iimageindexopen", iImageIndexOpen),
                New SqlParameter("@iftop", iFtop),
                New SqlParameter("@ifleft", iFleft),
                New SqlParameter("@ifwidth", iFwidth),
                New SqlParameter("@ifheight", iFheight),
                New SqlParameter("@sbeschreibung", sBeschreibung),
                New SqlParameter("@imandantnr", iMandantnr),
                New SqlParameter("@isprache", iSprache),
                New SqlParameter("@baktiv", bAktiv),
                New SqlParameter("@daerstellt_am", daErstellt_am),
                New SqlParameter("@damutiert_am", daMutiert_am),
                New SqlParameter("@imutierer", iMutierer)}
        End Function

        ''' <summary>
        ''' Looks up by key alone and, on a hit, copies all seventeen columns of the first row into
        ''' the properties; some column names differ in case (ParentID, Sort, ImageIndex) from the
        ''' parameter names.
        ''' </summary>
        Public Overrides Function SelectOne() As DataTable
            Dim dtSelectOne As DataTable = ExecProc("sysadminfunktion", "SelectOne",
                New SqlParameter("@isysadminfnktnr", iSysadminfnktnr))
            ' An empty result leaves all properties untouched, so after a miss the object still
            ' holds the previous row's values.
            If dtSelectOne.Rows.Count > 0 Then
                Dim r As DataRow = dtSelectOne.Rows(0)
                iSysadminfnktnr = ToSqlInt32(r("sysadminfnktnr"))
                sBezeichnung = ToSqlString(r("bezeichnung"))
                iParentID = ToSqlInt32(r("ParentID"))
                iSort = ToSqlInt32(r("Sort"))
                iImageIndex = ToSqlInt32(r("ImageIndex"))
                iImageIndexOpen = ToSqlInt32(r("ImageIndexOpen"))
                iFtop = ToSqlInt32(r("ftop"))
                iFleft = ToSqlInt32(r("fleft"))
                iFwidth = ToSqlInt32(r("fwidth"))
                iFheight = ToSqlInt32(r("fheight"))
                sBeschreibung = ToSqlString(r("beschreibung"))
                iMandantnr = ToSqlInt32(r("mandantnr"))
                iSprache = ToSqlInt32(r("sprache"))
                bAktiv = ToSqlBoolean(r("aktiv"))
                daErstellt_am = ToSqlDateTime(r("erstellt_am"))
                daMutiert_am = ToSqlDateTime(r("mutiert_am"))
                iMutierer = ToSqlInt32(r("mutierer"))
            End If
            Return dtSelectOne
        End Function

        ''' <summary>
        ''' Returns True whenever ExecProc returns; the procedure's result table is dropped.
        ''' </summary>
        Public Overrides Function Insert() As Boolean
            ExecProc("sysadminfunktion", "Insert", Params())
            Return True
        End Function

        ''' <summary>
        ''' Sends the full parameter set, so any property left unset is still sent; loading the row
        ''' with SelectOne first keeps its other values as they were.
        ''' </summary>
        Public Overrides Function Update() As Boolean
            ExecProc("sysadminfunktion", "Update", Params())
            Return True
        End Function

        ''' <summary>
        ''' Sends only the key; like Insert and Update it returns True no matter how many rows the
        ''' procedure affected.
        ''' </summary>
        Public Overrides Function [Delete]() As Boolean
            ExecProc("sysadminfunktion", "Delete",
                New SqlParameter("@isysadminfnktnr", iSysadminfnktnr))
            Return True
        End Function
    End Class
End Namespace
