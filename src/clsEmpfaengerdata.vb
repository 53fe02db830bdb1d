' Builds the merge-letter data table for one Serienbriefnr. It numbers and keys the recipient rows
' of the DataSet and derives a working column name for each field in its UsedFelder table. It
' mirrors the result into a server table EDKB09_<nr> and returns what the stored procedure
' dbo.sp_edex_sb_fill_sbdata delivers. Vorlagendaten_aufbreiten drives everything through
' Datentabelle_Generieren, which calls Insert_DT_Column, Create_SQL_Server_Table,
' Save_Data_To_Temptable and Fill_And_Get_Data in that order, so the server table exists and holds
' the rows before the procedure runs. Generate_Key and Pruefziffer turn the procedure's document
' number into keys ending in a check digit.
Imports System.Data.SqlClient

Public Class clsEmpfaengerdata
    ''' <summary>
    ''' Caller's DataSet: Tables(0) holds the recipient rows and the table "UsedFelder" lists the
    ''' fields; Datentabelle_Generieren adds columns and rows to both in place.
    ''' </summary>
    Private dsempfaenger As DataSet
    Private Serienbriefnr As Integer
    Private reservedwords As Collection()
    Private Dokid As Integer
    Sub New(ByRef DsEmpfaenger As DataSet, ByVal Serienbriefnr As Integer)
        Me.dsempfaenger = DsEmpfaenger
        Me.Serienbriefnr = Serienbriefnr
    End Sub
    Public Function Get_Empfaenger()
        Load_Empfaenger()
    End Function
    
    ''' <summary>
    ''' Each call runs the whole chain again: server table dropped and recreated, rows saved,
    ''' procedure executed.
    ''' </summary>
    Public Function Vorlagendaten_aufbreiten() As DataTable
        Return Datentabelle_Generieren()
    End Function

    ''' <summary>
    ''' Removes at most the first column whose name starts with the two-character Prefix and reports
    ''' whether one was found; a Prefix of any other length never matches.
    ''' </summary>
    Private Function hascoltodelete(ByRef edata As DataTable, _
                                    ByVal Prefix As String) As Boolean
        Dim colcounter As Integer
        Dim colnametodelete As String = ""

        For colcounter = 0 To edata.Columns.Count - 1
            If Left(edata.Columns(colcounter).ColumnName, 2) = Prefix Then
                colnametodelete = edata.Columns(colcounter).ColumnName
                Exit For
            End If
        Next colcounter
        If colnametodelete <> "" Then
            edata.Columns.Remove(colnametodelete)
            hascoltodelete = True
        Else
            hascoltodelete = False
        End If
    End Function
    Private Function Datentabelle_Generieren() As DataTable
        Dim dtheader As DataTable = New DataTable
        Dim drowheader As DataRow
        Dim intHeaderFieldCount As Integer
        Dim arrayPrimarkeyString(0) As DataColumn
        ' Appended as the last column, so the method expects a DataSet that has not yet been
        ' through it, because adding an existing column name throws.
        dsempfaenger.Tables(0).Columns.Add("IntEintragnr")
        Dim primarykeycolstring As DataColumn
        ' Rows are numbered by position, e.g. three rows get 0, 1 and 2, which makes the column
        ' unique enough to serve as primary key.
        For intHeaderFieldCount = 0 To dsempfaenger.Tables(0).Rows.Count - 1
            dsempfaenger.Tables(0).Rows(intHeaderFieldCount).Item("IntEintragNr") = intHeaderFieldCount
        Next
        'reason . select statement works faster with string primary key 
        primarykeycolstring = dsempfaenger.Tables(0).Columns("IntEintragnr")
        arrayPrimarkeyString(0) = primarykeycolstring
        dsempfaenger.Tables(0).PrimaryKey = arrayPrimarkeyString

        'This is the big function to modify the tempfieldnames by
        '1.) first generating the table columns
        '2.) Update the DOkid Column and assign then the number of the records
        '3.) if there is a customization step to do on the data
        dtheader.TableName = "EDKB09_" & Serienbriefnr.ToString
        ' Same column order as Tables(0), which matters later: column 0 becomes NRPAR00 on the
        ' server and every other column becomes a varchar(255) column.
        For intHeaderFieldCount = 0 To dsempfaenger.Tables(0).Columns.Count - 1
            dtheader.Columns.Add(dsempfaenger.Tables(0).Columns(intHeaderFieldCount).ColumnName)
        Next intHeaderFieldCount
        '!!!!!!!!!!!!!!!!!!!!generate manually the dt data table!!!!!!!!!!!!!!!!!!!!!!!!!!!
        Dim rowitem As DataRow
        ' A null Dokumentid compares false both ways, so only rows with a value in that column are
        ' imported.
        For Each rowitem In dsempfaenger.Tables(0).Select("Dokumentid='' or dokumentid<>''")
            dtheader.ImportRow(rowitem)
        Next

        Dim bnothasempfaengerfield As Boolean
        bnothasempfaengerfield = False
        dsempfaenger.Tables("UsedFelder").AcceptChanges()
        Try
            For intHeaderFieldCount = 0 To dsempfaenger.Tables("UsedFelder").Rows.Count - 1
                ' Any error while scanning, such as a missing Nr column, is swallowed and leaves
                ' the flag False, so the Nr 33 row is then appended.
                If dsempfaenger.Tables("UsedFelder").Rows.Item(intHeaderFieldCount).Item("Nr") = 33 Then
                    bnothasempfaengerfield = True
                End If

            Next intHeaderFieldCount
        Catch e As Exception


        End Try
        ' Guarantees a field row with Nr 33, filled by column position, so that field also gets a
        ' working column below.
        If bnothasempfaengerfield = False Then
            drowheader = dsempfaenger.Tables("UsedFelder").NewRow
            drowheader.Item(0) = 33
            drowheader.Item(1) = "TGEDKCompanyBBEB99"
            drowheader.Item(2) = ""
            drowheader.Item(3) = "TGEDKCompanyBBEB99"
            drowheader.Item(4) = ""
            dsempfaenger.Tables("UsedFelder").Rows.Add(drowheader)

        End If
        ' Fnkt keeps the base name, TempFeldname the name actually used in dtheader, which differs
        ' when a suffix is needed.
        dsempfaenger.Tables("UsedFelder").Columns.Add("TempFeldname")
        dsempfaenger.Tables("UsedFelder").Columns.Add("Fnkt")

        Dim tempfieldname As String
        For intHeaderFieldCount = 0 To dsempfaenger.Tables("UsedFelder").Rows.Count - 1

            ' Predefined fields are named from their number, e.g. Nr 12 gives F_09_12.
            If dsempfaenger.Tables("UsedFelder").Rows(intHeaderFieldCount).Item("Nr") <> 0 Then
                tempfieldname = "F_09_" & dsempfaenger.Tables("UsedFelder").Rows(intHeaderFieldCount).Item("Nr").ToString
                dsempfaenger.Tables("UsedFelder").Rows(intHeaderFieldCount).Item("fnkt") = tempfieldname
                tempfieldname = Insert_DT_Column(dtheader, tempfieldname)
                dsempfaenger.Tables("UsedFelder").Rows(intHeaderFieldCount).Item("Tempfeldname") = tempfieldname
            Else
                ' Fields with Nr 0 are named from their Beginntextmarke, e.g. "Anrede" gives
                ' I_09_Anrede.
                tempfieldname = "I_09_" + dsempfaenger.Tables("UsedFelder").Rows(intHeaderFieldCount).Item("Beginntextmarke")
                'At least it should update the Dsempfaengger Table if an userdefined field is not within the predefined one
                dsempfaenger.Tables("UsedFelder").Rows(intHeaderFieldCount).Item("fnkt") = tempfieldname
                tempfieldname = Insert_DT_Column(dtheader, tempfieldname)
                dsempfaenger.Tables("UsedFelder").Rows(intHeaderFieldCount).Item("Tempfeldname") = tempfieldname
            End If
        Next intHeaderFieldCount
        'Fill dt with data
        Create_SQL_Server_Table(dtheader)
        Save_Data_To_Temptable(dtheader)
        Return Fill_And_Get_Data()
    End Function

    ''' <summary>
    ''' Counts existing columns whose names start with colname, ignoring case, and appends that
    ''' count, e.g. with F_09_5 and F_09_55 present, F_09_5 becomes F_09_5_2; the final name is
    ''' added and returned.
    ''' </summary>
    Private Function Insert_DT_Column(ByRef dt As DataTable, ByVal colname As String) As String
        Dim colcounter As Integer = 0

        Dim col As DataColumn
        For Each col In dt.Columns
            If (UCase(Left(col.ColumnName, Len(colname))) = UCase(colname)) Then
                colcounter = colcounter + 1
            End If
        Next
        If colcounter > 0 Then
            colname = colname & "_" & colcounter.ToString
        End If
        dt.Columns.Add(colname)
        Return colname

    End Function

    Private Function Fill_And_Get_Data() As DataTable
        Dim sqlcmdCheck As New SqlCommand
        Dim introwcounter As Integer
        Dim dt As DataTable = New DataTable
        Dim DaSqlCheck As SqlDataAdapter
        ' The adapter runs the procedure; its result set defines the returned table, which must
        ' contain Dokumentid and, when @bedr is 1, dokumentidbdr.
        DaSqlCheck = New SqlDataAdapter(sqlcmdCheck)
        'EDEX Call Storedprocedure in SQL Server Datenbank
        sqlcmdCheck.CommandText = "dbo.sp_edex_sb_fill_sbdata"
        sqlcmdCheck.CommandType = CommandType.StoredProcedure
        sqlcmdCheck.Connection = conn.scoDBConnection

        Try
            'EDEX Stored Procedure Parameter angeben
            'bedr is a combo logic.
            'Possible values
            ' bedr = false and Preview = false
            ' bedr =false amd preview =1
            ' bedr =true and preview = false
            ' bedr = true and preview =1
            sqlcmdCheck.Parameters.Add(New SqlParameter("@serienbriefnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Serienbriefnr))
            'Rowcount ganz hinter ROWCOUNTVAL kommt in rowcount
            sqlcmdCheck.Parameters.Add(New SqlParameter("@ROWCOUNT", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 0))
            ' Output value read after Fill and used as the first number for the generated keys.
            sqlcmdCheck.Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))
            sqlcmdCheck.Parameters.Add(New SqlParameter("@bedr", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))
            sqlcmdCheck.Parameters.Add(New SqlParameter("@preview", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 1))
            DaSqlCheck.Fill(dt)
            ' Output parameters are only available once Fill has finished reading the result.
            Dokid = sqlcmdCheck.Parameters("@dokumentid").Value
            For introwcounter = 0 To dt.Rows.Count - 1
                dt.Rows(introwcounter)("Dokumentid") = Generate_Key(Dokid)
                Dokid = Dokid + 1
                ' With @dokumentid 100 and @bedr 1, row 0 gets keys from 100 and 101, row 1 from
                ' 102 and 103; with @bedr 0 each row takes one number.
                If sqlcmdCheck.Parameters("@bedr").Value = 1 Then
                    dt.Rows(introwcounter)("dokumentidbdr") = Generate_Key(Dokid)
                    Dokid = Dokid + 1
                End If
            Next introwcounter
            Return dt
        Catch ex As Exception
            ' Any failure is rethrown with the procedure name added; the original exception stays
            ' as InnerException.
            Throw New Exception("sp_check_dokumentreaktivierung" + "::" + _
                                 sqlcmdCheck.CommandText + "::" + "Error occured." + ex.Message, ex)
        Finally
            sqlcmdCheck.Dispose()
            DaSqlCheck.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' The statement is built from dt's columns. With Serienbriefnr 7 and columns X, IntEintragnr,
    ''' F_09_33 it is: Create Table DBO.EDKB09_7( NRPAR00 varchar(11),[IntEintragnr]
    ''' varchar(255),[F_09_33] varchar(255)).
    ''' </summary>
    Private Sub Create_SQL_Server_Table(ByRef dt As DataTable)
        Dim i As Integer

        Dim sqlstringDrop As String
        Dim sqlstringCreate As String
        sqlstringDrop = "Drop Table DBO.EDKB09_" + Serienbriefnr.ToString

        sqlstringCreate = "Create Table DBO.EDKB09_" + Serienbriefnr.ToString + "( " & _
                          "NRPAR00 varchar(11),"

        For i = 1 To dt.Columns.Count - 1
            ' Doubling ] keeps names containing a bracket inside a single quoted identifier.
            sqlstringCreate = sqlstringCreate + "[" + Replace(dt.Columns(i).ColumnName, "]", "]]") + "]" & " varchar(255),"
        Next
        ' Drops the trailing comma left by the last column.
        sqlstringCreate = Left(sqlstringCreate, Len(sqlstringCreate) - 1)
        sqlstringCreate = sqlstringCreate + ")"

        Dim selconndrop As SqlConnection
        selconndrop = New SqlConnection
        selconndrop.ConnectionString = sConnectionString
        selconndrop.Open()
        Try

        Dim selcmddrop As SqlCommand
        selcmddrop = New SqlCommand(sqlstringDrop, selconndrop)
        ' A failing drop, for example when the table does not yet exist, is ignored so the create
        ' still runs.
        Try
            selcmddrop.ExecuteNonQuery()
        Catch
        End Try

        Dim selcmd As SqlCommand
        selcmd = New SqlCommand(sqlstringCreate, selconndrop)
        selcmd.ExecuteNonQuery()
        Finally
            selconndrop.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Writes dt's rows into the server table just created, using commands SqlCommandBuilder
    ''' derives from the SELECT.
    ''' </summary>
    Private Sub Save_Data_To_Temptable(ByRef dt As DataTable)
        Dim sqldatatableDataToSave As DataTable
        sqldatatableDataToSave = New DataTable("EDKB09_" + Serienbriefnr.ToString)
        sqldatatableDataToSave = dt.Copy
        ' Renaming column 0 matches the server's first column, so the builder's commands line up
        ' with the created schema.
        sqldatatableDataToSave.Columns(0).ColumnName = "NRPAR00"

        Dim selconn As SqlConnection
        selconn = New SqlConnection

        Dim da As SqlDataAdapter
        da = New SqlDataAdapter("Select * from EDKB09_" + Serienbriefnr.ToString, selconn)

        Dim scomarcbuilder As SqlCommandBuilder
        scomarcbuilder = New SqlCommandBuilder(da)

        selconn.ConnectionString = sConnectionString

        Try
            selconn.Open()
            ' Update sends the copy's pending row changes; the copy leaves the rows of dt
            ' untouched.
            da.Update(sqldatatableDataToSave)
        Finally
            selconn.Close()
            scomarcbuilder.Dispose()
            da.Dispose()
        End Try
    End Sub

    Private Sub Load_Empfaenger()

    End Sub
    ''' <summary>
    ''' Key layout: "OFFEDK000", the four-digit current year, the key padded with zeros to eight
    ''' digits, then one check digit. For key 42 the middle part is 00000042 and the whole key is 22
    ''' characters.
    ''' </summary>
    Public Function Generate_Key(ByVal key As Long) As String
        Dim Result As String
        Dim TempString As String
        Result = "OFFEDK000"
        ' Str puts a leading space before non-negative numbers; the loops strip it.
        TempString = Str(Year(Now))
        While Left(TempString, 1) = " "
            TempString = Right(TempString, Len(TempString) - 1)
        End While
        Result = Result & TempString
        TempString = Str(key)
        While Left(TempString, 1) = " "
            TempString = Right(TempString, Len(TempString) - 1)
        End While
        ' Keys with more than eight digits are not shortened, making the result longer.
        While Len(TempString) < 8
            TempString = "0" & TempString
        End While
        Result = Result & TempString
        ' The last 15 characters are "000", the year and the padded key; the check digit is
        ' computed over them.
        TempString = Pruefziffer(Right(Result, 15))
        While Left(TempString, 1) = " "
            TempString = Right(TempString, Len(TempString) - 1)
        End While
        Result = Result & TempString
        Return Result
    End Function
    ''' <summary>
    ''' Each row of the table is the row before it rotated one place left, so PZTab(ix, i) is the
    ''' weighting entry at position (i + ix) mod 10.
    ''' </summary>
    Public Function Pruefziffer(ByVal zahl As String) As String
        ' Berechnung der Prüfziffer (Modulo 10-rekursiv)(!!doppelt geswappet)
        ' In zahl wird die Zahl übergeben, für die die Prüfziffer berechnet werden soll
        ' In PruefzifferFunc wird die Zeichenkette der Prüfziffer zurückgegeben
        ' Die Zahl muß der Norm nach sieben Stellen haben, bei kürzeren Ziffern führende
        ' Nullen voransetzen
        Dim PZTab(,) As Integer
        Dim PZFeld() As Integer
        Dim PZSchema, pzp As String
        Dim i, ix, index, iz As Integer
        ReDim PZTab(9, 9)
        ReDim PZFeld(9)
        ' Initialisierung der Gewichtungstabelle
        Dim pzi As String = "0,9,4,6,8,2,7,1,3,5"
        ' Initialisierung der Prüfziffertabelle
        pzp = pzi
        For ix = 0 To 9
            For i = 0 To 9
                PZTab(ix, i) = CInt(CStr(Mid$(pzp, i * 2 + 1, 1)))
            Next i
            PZSchema = Left$(pzi, 1)
            pzi = Right$(pzi, Len(pzi) - 2)
            pzi = pzi & "," & PZSchema
            pzp = pzi
        Next ix
        ' Initialisierung des Prüfziffernfeldes
        PZFeld(0) = 0
        PZFeld(1) = 9
        PZFeld(2) = 8
        PZFeld(3) = 7
        PZFeld(4) = 6
        PZFeld(5) = 5
        PZFeld(6) = 4
        PZFeld(7) = 3
        PZFeld(8) = 2
        PZFeld(9) = 1
        ' Durchlaufen der Zahlenkette von links
        index = 0
        ' Each digit picks the row and the previous result picks the column. For "12": digit 1
        ' gives PZTab(1, 0) = 9, digit 2 gives PZTab(2, 9) = 9, and PZFeld(9) = 1 is returned as "
        ' 1". Non-digits count as 0 via Val.
        For iz = 1 To Len(zahl)
            i = CInt(Val(CStr(Mid$(zahl, iz, 1))))
            index = PZTab(i, index)
        Next iz
        ' Prüfziffer ermittelt
        Pruefziffer = Str(PZFeld(index))
    End Function
End Class
