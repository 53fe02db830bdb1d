' Checks whether a document has been archived and, if it has, asks the user how to go on and keeps
' the document's current state by moving it to a new key and rewriting its index rows in
' dokumentcoldindexwert. check_bereits_archiviert is the entry point. It calls ist_archiviert to
' load three counters from a stored procedure, shows message boxes or the frmDieFrage dialog, and
' then calls change_dokumentid, copy_indexdata and the count query on dokumentersetzen. Results go
' to module-level variables such as dokumentcoldindex_status, DokumentID_New_Copy,
' dokumentid_changed and Ersetzte_Dokumente_Reaktivieren, plus their br counterparts for the
' second document. A caller that wants that second document handled must set
' Inkl_Bedingter_Retournierung and Dokument_Bedingte_Retournierung before the check.
' Restore_Coldindex and the insert_coldupdate helpers write index data back or record status
' changes through stored procedures.
Option Strict Off
Option Explicit On


Imports ElneVex.EDOKA.EDOKALib.Common
Imports C1.Win.C1Command
Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Namespace EDOKA

    ''' <summary>
    ''' Klasse für archivieren von Dokumenten
    ''' </summary>
    ''' <remarks></remarks>
    Public Class clsarchivfnkt

        Private DokumentArchiviert As Integer
        Private BDRDokumentArchiviert As Integer
        Private BLArchiviert As Integer
        ''' <summary>
        ''' Backing field for bck; see the property for its effect.
        ''' </summary>
        Private m_bck As Boolean = False
        Private m_inkl_bedingter_retournierung As Boolean = False
        ''' <summary>
        ''' Key of the second document. check_bereits_archiviert overwrites it with the new key
        ''' whenever that document is moved.
        ''' </summary>
        Private m_dokumentidbr As String = ""
        Private DeleteDok As Integer = 0

        ''' <summary>
        ''' When True, every call to check_bereits_archiviert that does not end in the BL branch
        ''' shows message 118 and returns False, before any delete handling or dialog.
        ''' </summary>
        Public Property bck() As Boolean
            Get
                Return m_bck
            End Get
            Set(ByVal Value As Boolean)
                m_bck = Value
            End Set
        End Property

        ''' <summary>
        ''' Read by check_bereits_archiviert. Both this flag and a nonzero BDRDokumentArchiviert are
        ''' needed before the second document is moved to a new key.
        ''' </summary>
        Public Property Inkl_Bedingter_Retournierung() As Boolean
            Get
                Return m_inkl_bedingter_retournierung
            End Get
            Set(ByVal Value As Boolean)
                m_inkl_bedingter_retournierung = Value
            End Set
        End Property

        Public Property Dokument_Bedingte_Retournierung() As String
            Get
                Return m_dokumentidbr
            End Get
            Set(ByVal Value As String)
                m_dokumentidbr = Value
            End Set
        End Property

        ''' <summary>
        ''' Returns True when the caller may go on and False when the user answers No or Abort, or
        ''' when bck is set. Order of checks: BL archiving first, then bck, then the delete path
        ''' through ToDelete, then the dialogs and the key move for the main document and the second
        ''' document.
        ''' </summary>
        Public Function check_bereits_archiviert(ByVal dokumentid As String, ByVal fordelete As Boolean, Optional ByVal dokstatusnr As Integer = 0) As Boolean
            Dim meg As Integer

            Dim current As New frmDieFrage()

            ' DeleteDok must be set before ist_archiviert runs, because it is passed to the
            ' procedure as @bldelete. The counters are reset so that stale values do not survive a
            ' failed call.
            DokumentArchiviert = 0
            BDRDokumentArchiviert = 0
            DeleteDok = 0
            If fordelete Then DeleteDok = 1

            ' meg is the @istarchiviert result. Zero means no dialog is shown for the main
            ' document, unless BDRDokumentArchiviert is nonzero.
            meg = ist_archiviert(dokumentid)
            ' Delete with BL archiving: on Yes only the status becomes "Alt" and True is returned,
            ' with no new key and no index rows touched.
            If fordelete And BLArchiviert > 0 Then
                If Globals.MyMsg.Show_MessageYesNoBL(613) = MsgBoxResult.No Then
                    Return False
                Else
                    dokumentcoldindex_status = "Alt"
                    Return True
                End If
            End If

            ' Edit with BL archiving: on Yes the main document is either only marked "Alt" or
            ' moved to a new key, depending on Deletefrage.
            If BLArchiviert > 0 Then
                If Globals.MyMsg.Show_MessageYesNoBL(614) = MsgBoxResult.No Then
                    Return False
                Else
                    ' The form has not been shown at this point, so this branch depends on the
                    ' Deletefrage value the new form holds after construction.
                    If current.Deletefrage Then
                        dokumentcoldindex_status = "Alt"
                    Else
                        ' A new key is generated and passed with the old key to
                        ' sp_change_dokumentid. The local dokumentid then follows the new key, so
                        ' copy_indexdata works on the rows stored under it. Dokumentidalt keeps
                        ' the old key for the caller.
                        DokumentID_New_Copy = DivFnkt.Generate_Key()
                        change_dokumentid(dokumentid, DokumentID_New_Copy)
                        Dokumentidalt = dokumentid
                        dokumentid = DokumentID_New_Copy
                        copy_indexdata(dokumentid, "Alt")
                        dokumentcoldindex_status = "Alt"
                        dokumentid_changed = True
                        ' Same move for the second document. Its property is rewritten to the new
                        ' key, so later reads of Dokument_Bedingte_Retournierung return the moved
                        ' key.
                        If Inkl_Bedingter_Retournierung Then
                            Dokumentcoldindex_statusbr = "Alt"
                            DokumentID_New_CopyBR = DivFnkt.Generate_Key()
                            change_dokumentid(Dokument_Bedingte_Retournierung, DokumentID_New_CopyBR)
                            Dokumentidaltbr = Dokument_Bedingte_Retournierung
                            Dokument_Bedingte_Retournierung = DokumentID_New_CopyBR
                            copy_indexdata_bedingte_retournierung(Dokument_Bedingte_Retournierung, "Alt")
                            Dokumentcoldindex_statusbr = "Alt"
                            dokumentid_changedbr = True
                            ' Counts dokumentersetzen rows whose hauptdokumentid is the second
                            ' document's new key. Any count above zero sets
                            ' ersetzte_dokumente_reaktivierenbr.
                            Dim ERSETZTEDOKUMENTEDA3 As New SqlDataAdapter("Select count(*) from dokumentersetzen where hauptdokumentid=@dokumentid", sConnectionString)
                            ERSETZTEDOKUMENTEDA3.SelectCommand.Parameters.Add("@dokumentid", SqlDbType.VarChar).Value = If(Dokument_Bedingte_Retournierung, "")
                            Dim ERSETZTEDOKUMENTEDS3 As New DataSet()
                            ERSETZTEDOKUMENTEDA3.Fill(ERSETZTEDOKUMENTEDS3, "Ersetzen")
                            ersetzte_dokumente_reaktivierenbr = False
                            ' The empty Catch means that any failure reading the count cell leaves
                            ' the flag False. With Option Strict Off, the comparison of the object
                            ' cell with 0 is late-bound.
                            Try
                                If ERSETZTEDOKUMENTEDS3.Tables(0).Rows(0)(0) > 0 Then ersetzte_dokumente_reaktivierenbr = True
                            Catch
                            End Try
                            ERSETZTEDOKUMENTEDA3.Dispose()
                            ERSETZTEDOKUMENTEDS3.Dispose()
                        End If
                    End If
                    ' The BL branch always returns True here, skipping the bck check and the
                    ' dialogs below.
                    Return True
                End If
            End If


            If bck Then
                MyMsg.show_standardmessage(118, MsgBoxStyle.Information)
                Return False
            Else
                ' Reset on every call that gets past bck.
                DokAnKundeVersant = False
                If fordelete Then
                    ' A status number below -1 forces meg to 0, and ToDelete then returns True
                    ' without a dialog. For example, dokstatusnr -2 with meg 3 leads straight to
                    ' True.
                    If dokstatusnr < -1 Then meg = 0 ' Löschen bei alten Dokumenten nicht möglich
                    If Not ToDelete(meg, dokumentid) Then
                        Return False
                    Else
                        Return True
                    End If
                End If


                ' The main document is not archived but the second one is, so the dialog is shown
                ' with the second-document option only. This block and the next never both run,
                ' since this one needs meg = 0.
                If meg = 0 And BDRDokumentArchiviert <> 0 Then
                    current.Deletefrage = False
                    current.DokumentStatus = meg
                    current.Inkl_Bedingte_Retournierung = True
                    current.ShowDialog()
                    If current.DialogResult = Windows.Forms.DialogResult.Abort Then
                        Return False
                    End If
                End If

                If meg <> 0 Then
                    current.Deletefrage = False
                    current.DokumentStatus = meg
                    ' Tells the dialog whether the second document is affected as well.
                    current.Inkl_Bedingte_Retournierung = If(BDRDokumentArchiviert <> 0, True, False)
                    current.ShowDialog()
                    If current.DialogResult = Windows.Forms.DialogResult.Abort Then
                        Return False
                    End If

                End If


                ' Evaluates the dialog. If Deletefrage is still True, the status is "Alt" for
                ' NeueVersion or Loeschung and "Ungültig" otherwise, and the key stays. If it is
                ' False, NeueVersion moves the document to a new key and keeps its index rows as
                ' "Alt". Otherwise the index rows are re-marked "Ungültig" under the same key.
                If meg <> 0 Then
                    dokumentcoldindex_status = ""
                    If current.Deletefrage Then
                        If current.NeueVersion Or current.Loeschung Then
                            dokumentcoldindex_status = "Alt"
                        Else
                            dokumentcoldindex_status = "Ungültig"
                        End If
                    Else
                        If current.NeueVersion Then
                            DokumentID_New_Copy = DivFnkt.Generate_Key()
                            change_dokumentid(dokumentid, DokumentID_New_Copy)
                            Dokumentidalt = dokumentid
                            dokumentid = DokumentID_New_Copy
                            copy_indexdata(dokumentid, "Alt")
                            dokumentcoldindex_status = "Alt"
                            dokumentid_changed = True
                        Else
                            ' Without a new version, copy_indexdata works on the original key and
                            ' stamps the moved rows "Ungültig".
                            copy_indexdata(dokumentid, "Ungültig")
                            dokumentcoldindex_status = "Ungültig"
                        End If
                    End If
                    ' After a new version, dokumentid holds the new key, so the count of replaced
                    ' documents is taken for that key.
                    Dim ERSETZTEDOKUMENTEDA As New SqlDataAdapter("Select count(*) from dokumentersetzen where hauptdokumentid=@dokumentid", sConnectionString)
                    ERSETZTEDOKUMENTEDA.SelectCommand.Parameters.Add("@dokumentid", SqlDbType.VarChar).Value = If(dokumentid, "")
                    Dim ERSETZTEDOKUMENTEDS As New DataSet()
                    ERSETZTEDOKUMENTEDA.Fill(ERSETZTEDOKUMENTEDS, "Ersetzen")
                    Ersetzte_Dokumente_Reaktivieren = False
                    Try
                        If ERSETZTEDOKUMENTEDS.Tables(0).Rows(0)(0) > 0 Then Ersetzte_Dokumente_Reaktivieren = True
                    Catch
                    End Try
                    ERSETZTEDOKUMENTEDA.Dispose()
                    ERSETZTEDOKUMENTEDS.Dispose()


                End If

                ' Uses the class property, not the dialog's option. It runs whatever meg is, so
                ' with meg 0 and BDRDokumentArchiviert nonzero only the second document is moved.
                If Inkl_Bedingter_Retournierung And BDRDokumentArchiviert <> 0 Then
                    Dokumentcoldindex_statusbr = ""
                    Dokumentcoldindex_statusbr = "Alt"
                    DokumentID_New_CopyBR = DivFnkt.Generate_Key()
                    change_dokumentid(Dokument_Bedingte_Retournierung, DokumentID_New_CopyBR)
                    Dokumentidaltbr = Dokument_Bedingte_Retournierung
                    Dokument_Bedingte_Retournierung = DokumentID_New_CopyBR
                    copy_indexdata_bedingte_retournierung(Dokument_Bedingte_Retournierung, "Alt")
                    Dokumentcoldindex_statusbr = "Alt"
                    dokumentid_changedbr = True
                    Dim ERSETZTEDOKUMENTEDA1 As New SqlDataAdapter("Select count(*) from dokumentersetzen where hauptdokumentid=@dokumentid", sConnectionString)
                    ERSETZTEDOKUMENTEDA1.SelectCommand.Parameters.Add("@dokumentid", SqlDbType.VarChar).Value = If(Dokument_Bedingte_Retournierung, "")
                    Dim ERSETZTEDOKUMENTEDS1 As New DataSet()
                    ERSETZTEDOKUMENTEDA1.Fill(ERSETZTEDOKUMENTEDS1, "Ersetzen")
                    ersetzte_dokumente_reaktivierenbr = False
                    Try
                        If ERSETZTEDOKUMENTEDS1.Tables(0).Rows(0)(0) > 0 Then ersetzte_dokumente_reaktivierenbr = True
                    Catch
                    End Try
                    ERSETZTEDOKUMENTEDA1.Dispose()
                    ERSETZTEDOKUMENTEDS1.Dispose()

                End If
                Return True
            End If
        End Function

        ''' <summary>
        ''' With MessageType 0 it returns True at once, with no dialog and no shared variables
        ''' changed. Otherwise the dialog is shown in delete mode, and Abort returns False.
        ''' </summary>
        Public Function ToDelete(ByVal MessageType As Integer, ByVal dokumentid As String) As Boolean
            If MessageType = 0 Then
                Return True
            Else
                'Nachfragen ob neue Version mit Löschen
                Dim current As New frmDieFrage()

                current.Deletefrage = True
                current.DokumentStatus = MessageType
                current.ShowDialog()
                If current.DialogResult = Windows.Forms.DialogResult.Abort Then
                    Return False
                End If

                ' If the dialog cleared Deletefrage, dokumentcoldindex_status keeps whatever value
                ' it held before this call.
                If current.Deletefrage Then
                    If current.NeueVersion Or current.Loeschung Then
                        dokumentcoldindex_status = "Alt"
                    Else
                        dokumentcoldindex_status = "Ungültig"
                    End If
                End If
                ' ToDelete never changes the key, so the replacement count is taken for the key as
                ' passed.
                Dim ERSETZTEDOKUMENTEDA As New SqlDataAdapter("Select count(*) from dokumentersetzen where hauptdokumentid=@dokumentid", sConnectionString)
                ERSETZTEDOKUMENTEDA.SelectCommand.Parameters.Add("@dokumentid", SqlDbType.VarChar).Value = If(dokumentid, "")
                Dim ERSETZTEDOKUMENTEDS As New DataSet()
                ERSETZTEDOKUMENTEDA.Fill(ERSETZTEDOKUMENTEDS, "Ersetzen")
                Ersetzte_Dokumente_Reaktivieren = False
                Try
                    If ERSETZTEDOKUMENTEDS.Tables(0).Rows(0)(0) > 0 Then Ersetzte_Dokumente_Reaktivieren = True
                Catch
                End Try
                ERSETZTEDOKUMENTEDA.Dispose()
                ERSETZTEDOKUMENTEDS.Dispose()
                ' Every path that is not aborted returns True, whether or not the status was
                ' changed.
                Return True
            End If
        End Function

        ''' <summary>
        ''' The result is True only when ist_archiviert returns nonzero, through the assignment to
        ''' the function name; otherwise it keeps the default False. The count query runs in both
        ''' cases.
        ''' </summary>
        Public Function Check_Bereits_Archiviert_Bedingte_Retournierung(ByVal dokumentid As String) As Boolean

            ' Reset first so that the caller sees False when nothing was moved.
            dokumentid_changedbr = False
            Dim Meg As Integer
            ' Sends the DeleteDok value left by the last check_bereits_archiviert call.
            Meg = ist_archiviert(dokumentid)
            If Meg <> 0 Then
                Check_Bereits_Archiviert_Bedingte_Retournierung = True
                Dokumentcoldindex_statusbr = ""
                Dokumentcoldindex_statusbr = "Alt"
                DokumentID_New_CopyBR = DivFnkt.Generate_Key()
                change_dokumentid(dokumentid, DokumentID_New_CopyBR)
                Dokumentidaltbr = dokumentid
                ' From here on the local key is the new one, so both
                ' copy_indexdata_bedingte_retournierung and the count query below work on it.
                dokumentid = DokumentID_New_CopyBR
                copy_indexdata_bedingte_retournierung(dokumentid, "Alt")
                Dokumentcoldindex_statusbr = "Alt"
                dokumentid_changedbr = True
            End If

            Dim ERSETZTEDOKUMENTEDA As New SqlDataAdapter("Select count(*) from dokumentersetzen where hauptdokumentid=@dokumentid", sConnectionString)
            ERSETZTEDOKUMENTEDA.SelectCommand.Parameters.Add("@dokumentid", SqlDbType.VarChar).Value = If(dokumentid, "")
            Dim ERSETZTEDOKUMENTEDS As New DataSet()
            ERSETZTEDOKUMENTEDA.Fill(ERSETZTEDOKUMENTEDS, "Ersetzen")
            ersetzte_dokumente_reaktivierenbr = False
            Try
                If ERSETZTEDOKUMENTEDS.Tables(0).Rows(0)(0) > 0 Then ersetzte_dokumente_reaktivierenbr = True
            Catch
            End Try
            ERSETZTEDOKUMENTEDA.Dispose()
            ERSETZTEDOKUMENTEDS.Dispose()


        End Function

        ''' <summary>
        ''' Reads the index rows for the key into three tables: table 0 holds the type 1 and 2 rows
        ''' to be renumbered, table 1 holds a second copy of them to insert as new rows, and table 2
        ''' holds the highest indextyp. Before any change, general_ds receives all rows for the key
        ''' and Dokumentcoldindex_Changed is set.
        ''' </summary>
        Private Sub copy_indexdata(ByVal dokumentid As String, ByVal Status As String)


            Dim INDEXDOKUMENTDA As New SqlDataAdapter("select * from dokumentcoldindexwert where (indextyp=1 or indextyp=2) and dokumentid=@dokumentid", sConnectionString)
            INDEXDOKUMENTDA.SelectCommand.Parameters.Add("@dokumentid", SqlDbType.VarChar).Value = If(dokumentid, "")
            Dim INDEXDOKUMENTDA1 As New SqlDataAdapter("select * from dokumentcoldindexwert where dokumentid=@dokumentid", sConnectionString)
            INDEXDOKUMENTDA1.SelectCommand.Parameters.Add("@dokumentid", SqlDbType.VarChar).Value = If(dokumentid, "")
            Dim INDEXDOKUMENTMAX As New SqlDataAdapter("select max(indextyp) from dokumentcoldindexwert where dokumentid=@dokumentid", sConnectionString)
            INDEXDOKUMENTMAX.SelectCommand.Parameters.Add("@dokumentid", SqlDbType.VarChar).Value = If(dokumentid, "")
            Dim INDEXDOKUMENTDS1 As New DataSet()
            ' general_ds is cleared so that it holds only this key's rows from before the rewrite.
            general_ds.Clear()
            INDEXDOKUMENTDA.Fill(INDEXDOKUMENTDS1, "Dokumentcoldindexwert")
            INDEXDOKUMENTDA1.Fill(general_ds, "Dokumentcoldindexwert")

            Dokumentcoldindex_Changed = True
            INDEXDOKUMENTDA.Fill(INDEXDOKUMENTDS1, "DokumentcoldindexwertNeu")
            INDEXDOKUMENTMAX.Fill(INDEXDOKUMENTDS1, "Maxwert")

            Dim i As Integer
            ' maxindextyp is the highest index type stored for the key, but never less than 2, so moved
            ' rows always land above the live types 1 and 2. With a maximum of 4, type 1 rows
            ' become 5 and type 2 rows become 6. With only types 1 and 2 present, they become 3
            ' and 4. At least one index row must exist, since max() over no rows gives NULL and
            ' the conversion to Integer then throws.
            Dim maxindextyp As Integer = INDEXDOKUMENTDS1.Tables(2).Rows(0)(0)
            If maxindextyp < 2 Then maxindextyp = 2

            ' Tabelle1 enthält Werte und Tabelle2 ein neues Set der selben Werte ( nur falls es mehr Werte hat
            Dim tab1 As Integer = 0
            Dim tab2 As Integer = 0

            ' tab1 and tab2 become 1 only if a row of that type has BESTA00 "Aktuell" or "Alt".
            ' For example, a type 1 row with "Aktuell" and a type 2 row with "Ungültig" give tab1
            ' = 1 and tab2 = 0, so only type 1 rows are moved and re-added.
            For i = 0 To INDEXDOKUMENTDS1.Tables(0).Rows.Count - 1
                If Not INDEXDOKUMENTDS1.Tables(0).Rows(i).Item("BESTA00") Is System.DBNull.Value Then
                    If INDEXDOKUMENTDS1.Tables(0).Rows(i).Item("BESTA00") = "Aktuell" Or INDEXDOKUMENTDS1.Tables(0).Rows(i).Item("BESTA00") = "Alt" Then
                        If INDEXDOKUMENTDS1.Tables(0).Rows(i).Item("indextyp") = 1 Then tab1 = 1
                        If INDEXDOKUMENTDS1.Tables(0).Rows(i).Item("indextyp") = 2 Then tab2 = 1
                    End If
                End If
            Next
            ' Moves flagged rows in table 0 to maxindextyp+1 or +2 and stamps them with Status.
            ' Rows with a null BESTA00 are skipped and keep their type.
            For i = 0 To INDEXDOKUMENTDS1.Tables(0).Rows.Count - 1
                If INDEXDOKUMENTDS1.Tables(0).Rows(i).Item("BESTA00") Is System.DBNull.Value Then Continue For
                If tab1 = 1 And INDEXDOKUMENTDS1.Tables(0).Rows(i).Item("indextyp") = 1 Then
                    INDEXDOKUMENTDS1.Tables(0).Rows(i).Item("indextyp") = maxindextyp + 1
                    INDEXDOKUMENTDS1.Tables(0).Rows(i).Item("BESTA00") = Status
                End If
                If tab2 = 1 And INDEXDOKUMENTDS1.Tables(0).Rows(i).Item("indextyp") = 2 Then
                    INDEXDOKUMENTDS1.Tables(0).Rows(i).Item("indextyp") = maxindextyp + 2
                    INDEXDOKUMENTDS1.Tables(0).Rows(i).Item("BESTA00") = Status
                End If
            Next
            ' In the copy (table 1), BESTA00, DMSTA01 and NRDOC00 of the flagged types become
            ' empty strings. Each null check looks at the row at the same position in table 0.
            For i = 0 To INDEXDOKUMENTDS1.Tables(1).Rows.Count - 1
                If Not INDEXDOKUMENTDS1.Tables(0).Rows(i).Item("BESTA00") Is System.DBNull.Value Then
                    If tab1 = 1 And INDEXDOKUMENTDS1.Tables(1).Rows(i).Item("indextyp") = 1 Then INDEXDOKUMENTDS1.Tables(1).Rows(i).Item("BESTA00") = ""
                    If tab2 = 1 And INDEXDOKUMENTDS1.Tables(1).Rows(i).Item("indextyp") = 2 Then INDEXDOKUMENTDS1.Tables(1).Rows(i).Item("BESTA00") = ""
                End If
                If Not INDEXDOKUMENTDS1.Tables(0).Rows(i).Item("DMSTA01") Is System.DBNull.Value Then
                    If tab1 = 1 And INDEXDOKUMENTDS1.Tables(1).Rows(i).Item("indextyp") = 1 Then INDEXDOKUMENTDS1.Tables(1).Rows(i).Item("DMSTA01") = ""
                    If tab2 = 1 And INDEXDOKUMENTDS1.Tables(1).Rows(i).Item("indextyp") = 2 Then INDEXDOKUMENTDS1.Tables(1).Rows(i).Item("DMSTA01") = ""
                End If
                If Not INDEXDOKUMENTDS1.Tables(0).Rows(i).Item("NRDOC00") Is System.DBNull.Value Then
                    If tab1 = 1 And INDEXDOKUMENTDS1.Tables(1).Rows(i).Item("indextyp") = 1 Then INDEXDOKUMENTDS1.Tables(1).Rows(i).Item("NRDOC00") = ""
                    If tab2 = 1 And INDEXDOKUMENTDS1.Tables(1).Rows(i).Item("indextyp") = 2 Then INDEXDOKUMENTDS1.Tables(1).Rows(i).Item("NRDOC00") = ""
                End If

            Next
            ' SqlCommandBuilder derives the UPDATE from the select, which requires a key column in
            ' the result. The renumbered rows are written first, then the blanked copies are
            ' inserted with their original types 1 and 2.
            Dim objCB As New SqlCommandBuilder(INDEXDOKUMENTDA)
            INDEXDOKUMENTDA.Update(INDEXDOKUMENTDS1, "Dokumentcoldindexwert")
            DokumentColdIndexWert_Insert(INDEXDOKUMENTDS1.Tables(1), tab1, tab2)
            INDEXDOKUMENTDA.Dispose()
            INDEXDOKUMENTDA1.Dispose()
            INDEXDOKUMENTMAX.Dispose()

        End Sub

        ''' <summary>
        ''' Inserts only the rows whose indextyp is 1 with i1 = 1, or 2 with i2 = 1. One data-access
        ''' object is reused, and each of its fields is overwritten for every row before Insert.
        ''' </summary>
        Private Function DokumentColdIndexWert_Insert(ByVal dtOrg As DataTable, ByVal i1 As Integer, ByVal i2 As Integer)
            Dim i As Integer

            Dim clsDokumentColdIndexwert As New ElneVex.edokadb.clsDokumentcoldindexwert()
            clsDokumentColdIndexwert.cpMainConnectionProvider = conn

            Dim k As Integer
            Dim x As String

            ' The bound 12 gives 13 entries, indexes 0 to 12, which matches the loop over k below.
            Dim Indexfield(12) As String
            Indexfield(0) = "NRPAR00"
            Indexfield(1) = "BKPAR00"
            Indexfield(2) = "NAVVG00"
            Indexfield(3) = "BEBEZ00"
            Indexfield(4) = "DMSTA01"
            Indexfield(5) = "BEDAT00"
            Indexfield(6) = "BESTA00"
            Indexfield(7) = "BEORT00"
            Indexfield(8) = "NRDOC00"
            Indexfield(9) = "NRSTA00"
            Indexfield(10) = "BEGSF00"
            Indexfield(11) = "BEUSR00"
            Indexfield(12) = "BERES03"
            For i = 0 To dtOrg.Rows.Count - 1
                If (i1 = 1 And dtOrg.Rows(i).Item("indextyp") = 1) Or (i2 = 1 And dtOrg.Rows(i).Item("indextyp") = 2) Then
                    ' The type is read from column position 1, not by column name, so the column
                    ' order of the select matters here.
                    clsDokumentColdIndexwert.iIndextyp = New SqlInt32(CInt(dtOrg.Rows(i).Item(1)))
                    clsDokumentColdIndexwert.iMandantnr = New SqlInt32(CInt(dtOrg.Rows(i).Item("mandantnr")))
                    clsDokumentColdIndexwert.bAktiv = New SqlBoolean(CBool(dtOrg.Rows(i).Item("aktiv")))
                    ' Both timestamps are set to the current time and the editor to MitarbeiterNr,
                    ' so the inserted rows do not keep the original dates or editor.
                    clsDokumentColdIndexwert.daErstellt_am = New SqlDateTime(Now)
                    clsDokumentColdIndexwert.daMutiert_am = New SqlDateTime(Now)
                    clsDokumentColdIndexwert.iMutierer = New SqlInt32(CInt(MitarbeiterNr))
                    clsDokumentColdIndexwert.sDokumentid = New SqlString(CStr(dtOrg.Rows(i).Item("dokumentid")))


                    For k = 0 To 12

                        ' A DBNull field becomes "" and is written as an empty string, not as
                        ' NULL. For example, a null BEORT00 gives sBEORT00 = "".
                        If dtOrg.Rows(i).Item(Indexfield(k)) IsNot System.DBNull.Value Then
                            x = dtOrg.Rows(i).Item(Indexfield(k))
                        Else
                            x = ""
                        End If
                        ' Each name is matched against the same array, so every k reaches its own
                        ' setter; for example, k = 4 is "DMSTA01" and sets sDMSTA01.
                        Select Case Indexfield(k)
                            Case Indexfield(0)
                                clsDokumentColdIndexwert.sNRPAR00 = New SqlString(x)
                            Case Indexfield(1)
                                clsDokumentColdIndexwert.sBKPAR00 = New SqlString(x)
                            Case Indexfield(2)
                                clsDokumentColdIndexwert.sNAVVG00 = New SqlString(x)
                            Case Indexfield(3)
                                clsDokumentColdIndexwert.sBEBEZ00 = New SqlString(x)
                            Case Indexfield(4)
                                clsDokumentColdIndexwert.sDMSTA01 = New SqlString(x)
                            Case Indexfield(5)
                                clsDokumentColdIndexwert.sBEDAT00 = New SqlString(x)
                            Case Indexfield(6)
                                clsDokumentColdIndexwert.sBESTA00 = New SqlString(x)
                            Case Indexfield(7)
                                clsDokumentColdIndexwert.sBEORT00 = New SqlString(x)
                            Case Indexfield(8)
                                clsDokumentColdIndexwert.sNRDOC00 = New SqlString(x)
                            Case Indexfield(9)
                                clsDokumentColdIndexwert.sNRSTA00 = New SqlString(x)
                            Case Indexfield(10)
                                clsDokumentColdIndexwert.sBEGSF00 = New SqlString(x)
                            Case Indexfield(11)
                                clsDokumentColdIndexwert.sBEUSR00 = New SqlString(x)
                            Case Indexfield(12)
                                clsDokumentColdIndexwert.sBERES03 = New SqlString(x)
                        End Select
                    Next

                    ' The connection is opened and closed around each single insert, so a failure
                    ' part-way leaves the rows inserted before it in place.
                    conn.OpenConnection()
                    clsDokumentColdIndexwert.Insert()
                    conn.CloseConnection(True)
                End If
            Next


            clsDokumentColdIndexwert.Dispose()

        End Function

        ''' <summary>
        ''' Same field mapping as DokumentColdIndexWert_Insert but without a type filter: every row
        ''' of dtOrg is inserted. Restore_Coldindex uses it.
        ''' </summary>
        Private Function DokumentColdIndexWert_InsertWert(ByVal dtOrg As DataTable)
            Dim i As Integer

            Dim clsDokumentColdIndexwert As New ElneVex.edokadb.clsDokumentcoldindexwert()
            clsDokumentColdIndexwert.cpMainConnectionProvider = conn

            Dim k As Integer
            Dim x As String

            Dim Indexfield(12) As String
            Indexfield(0) = "NRPAR00"
            Indexfield(1) = "BKPAR00"
            Indexfield(2) = "NAVVG00"
            Indexfield(3) = "BEBEZ00"
            Indexfield(4) = "DMSTA01"
            Indexfield(5) = "BEDAT00"
            Indexfield(6) = "BESTA00"
            Indexfield(7) = "BEORT00"
            Indexfield(8) = "NRDOC00"
            Indexfield(9) = "NRSTA00"
            Indexfield(10) = "BEGSF00"
            Indexfield(11) = "BEUSR00"
            Indexfield(12) = "BERES03"
            For i = 0 To dtOrg.Rows.Count - 1
                clsDokumentColdIndexwert.iIndextyp = New SqlInt32(CInt(dtOrg.Rows(i).Item(1)))
                clsDokumentColdIndexwert.iMandantnr = New SqlInt32(CInt(dtOrg.Rows(i).Item("mandantnr")))
                clsDokumentColdIndexwert.bAktiv = New SqlBoolean(CBool(dtOrg.Rows(i).Item("aktiv")))
                clsDokumentColdIndexwert.daErstellt_am = New SqlDateTime(Now)
                clsDokumentColdIndexwert.daMutiert_am = New SqlDateTime(Now)
                clsDokumentColdIndexwert.iMutierer = New SqlInt32(CInt(MitarbeiterNr))
                clsDokumentColdIndexwert.sDokumentid = New SqlString(CStr(dtOrg.Rows(i).Item("dokumentid")))


                For k = 0 To 12

                    If dtOrg.Rows(i).Item(Indexfield(k)) IsNot System.DBNull.Value Then
                        x = dtOrg.Rows(i).Item(Indexfield(k))
                    Else
                        x = ""
                    End If
                    Select Case Indexfield(k)
                        Case Indexfield(0)
                            clsDokumentColdIndexwert.sNRPAR00 = New SqlString(x)
                        Case Indexfield(1)
                            clsDokumentColdIndexwert.sBKPAR00 = New SqlString(x)
                        Case Indexfield(2)
                            clsDokumentColdIndexwert.sNAVVG00 = New SqlString(x)
                        Case Indexfield(3)
                            clsDokumentColdIndexwert.sBEBEZ00 = New SqlString(x)
                        Case Indexfield(4)
                            clsDokumentColdIndexwert.sDMSTA01 = New SqlString(x)
                        Case Indexfield(5)
                            clsDokumentColdIndexwert.sBEDAT00 = New SqlString(x)
                        Case Indexfield(6)
                            clsDokumentColdIndexwert.sBESTA00 = New SqlString(x)
                        Case Indexfield(7)
                            clsDokumentColdIndexwert.sBEORT00 = New SqlString(x)
                        Case Indexfield(8)
                            clsDokumentColdIndexwert.sNRDOC00 = New SqlString(x)
                        Case Indexfield(9)
                            clsDokumentColdIndexwert.sNRSTA00 = New SqlString(x)
                        Case Indexfield(10)
                            clsDokumentColdIndexwert.sBEGSF00 = New SqlString(x)
                        Case Indexfield(11)
                            clsDokumentColdIndexwert.sBEUSR00 = New SqlString(x)
                        Case Indexfield(12)
                            clsDokumentColdIndexwert.sBERES03 = New SqlString(x)
                    End Select
                Next

                conn.OpenConnection()
                clsDokumentColdIndexwert.Insert()
                conn.CloseConnection(True)

            Next


            clsDokumentColdIndexwert.Dispose()

        End Function

        ''' <summary>
        ''' Same renumber-and-reinsert steps as copy_indexdata, but the snapshot goes to
        ''' general_dsbr and DokumentColdIndex_ChangedBR is set. Callers pass the key after it has
        ''' been moved.
        ''' </summary>
        Private Sub copy_indexdata_bedingte_retournierung(ByVal dokumentid As String, ByVal Status As String)
            ' Es wird der Status (Alt) als neuer Indexsatz eingefügt.

            Dim INDEXDOKUMENTDA As New SqlDataAdapter("select * from dokumentcoldindexwert where (indextyp=1 or indextyp=2) and dokumentid=@dokumentid", sConnectionString)
            INDEXDOKUMENTDA.SelectCommand.Parameters.Add("@dokumentid", SqlDbType.VarChar).Value = If(dokumentid, "")
            Dim INDEXDOKUMENTDA1 As New SqlDataAdapter("select * from dokumentcoldindexwert where  dokumentid=@dokumentid", sConnectionString)
            INDEXDOKUMENTDA1.SelectCommand.Parameters.Add("@dokumentid", SqlDbType.VarChar).Value = If(dokumentid, "")
            Dim INDEXDOKUMENTMAX As New SqlDataAdapter("select max(indextyp) from dokumentcoldindexwert where dokumentid=@dokumentid", sConnectionString)
            INDEXDOKUMENTMAX.SelectCommand.Parameters.Add("@dokumentid", SqlDbType.VarChar).Value = If(dokumentid, "")
            Dim INDEXDOKUMENTDS1 As New DataSet()
            general_dsbr.Clear()
            INDEXDOKUMENTDA.Fill(INDEXDOKUMENTDS1, "Dokumentcoldindexwert")
            INDEXDOKUMENTDA1.Fill(general_dsbr, "Dokumentcoldindexwert")

            DokumentColdIndex_ChangedBR = True
            INDEXDOKUMENTDA.Fill(INDEXDOKUMENTDS1, "DokumentcoldindexwertNeu")
            INDEXDOKUMENTMAX.Fill(INDEXDOKUMENTDS1, "Maxwert")

            Dim i As Integer
            ' Same lower bound of 2 as in copy_indexdata, so the moved rows land above types 1 and
            ' 2.
            Dim maxindextyp As Integer = INDEXDOKUMENTDS1.Tables(2).Rows(0)(0)
            If maxindextyp < 2 Then maxindextyp = 2

            ' Tabelle1 enthält Werte und Tabelle2 ein neues Set der selben Werte ( nur falls es mehr Werte hat
            Dim tab1 As Integer = 0
            Dim tab2 As Integer = 0

            ' Flags a type only if one of its rows has BESTA00 "Aktuell" or "Alt"; rows with a
            ' null BESTA00 never set a flag.
            For i = 0 To INDEXDOKUMENTDS1.Tables(0).Rows.Count - 1
                If Not INDEXDOKUMENTDS1.Tables(0).Rows(i).Item("BESTA00") Is System.DBNull.Value Then
                    If INDEXDOKUMENTDS1.Tables(0).Rows(i).Item("BESTA00") = "Aktuell" Or INDEXDOKUMENTDS1.Tables(0).Rows(i).Item("BESTA00") = "Alt" Then
                        If INDEXDOKUMENTDS1.Tables(0).Rows(i).Item("indextyp") = 1 Then tab1 = 1
                        If INDEXDOKUMENTDS1.Tables(0).Rows(i).Item("indextyp") = 2 Then tab2 = 1
                    End If
                End If
            Next
            ' Renumbers flagged rows in table 0 and stamps them with Status; rows with a null
            ' BESTA00 keep their type.
            For i = 0 To INDEXDOKUMENTDS1.Tables(0).Rows.Count - 1
                If INDEXDOKUMENTDS1.Tables(0).Rows(i).Item("BESTA00") Is System.DBNull.Value Then Continue For
                If tab1 = 1 And INDEXDOKUMENTDS1.Tables(0).Rows(i).Item("indextyp") = 1 Then
                    INDEXDOKUMENTDS1.Tables(0).Rows(i).Item("indextyp") = maxindextyp + 1
                    INDEXDOKUMENTDS1.Tables(0).Rows(i).Item("BESTA00") = Status
                End If
                If tab2 = 1 And INDEXDOKUMENTDS1.Tables(0).Rows(i).Item("indextyp") = 2 Then
                    INDEXDOKUMENTDS1.Tables(0).Rows(i).Item("indextyp") = maxindextyp + 2
                    INDEXDOKUMENTDS1.Tables(0).Rows(i).Item("BESTA00") = Status
                End If
            Next
            ' Blanks BESTA00, DMSTA01 and NRDOC00 in the copies of flagged types, checking for
            ' nulls on the row at the same position in table 0.
            For i = 0 To INDEXDOKUMENTDS1.Tables(1).Rows.Count - 1
                If Not INDEXDOKUMENTDS1.Tables(0).Rows(i).Item("BESTA00") Is System.DBNull.Value Then
                    If tab1 = 1 And INDEXDOKUMENTDS1.Tables(1).Rows(i).Item("indextyp") = 1 Then INDEXDOKUMENTDS1.Tables(1).Rows(i).Item("BESTA00") = ""
                    If tab2 = 1 And INDEXDOKUMENTDS1.Tables(1).Rows(i).Item("indextyp") = 2 Then INDEXDOKUMENTDS1.Tables(1).Rows(i).Item("BESTA00") = ""
                End If
                If Not INDEXDOKUMENTDS1.Tables(0).Rows(i).Item("DMSTA01") Is System.DBNull.Value Then
                    If tab1 = 1 And INDEXDOKUMENTDS1.Tables(1).Rows(i).Item("indextyp") = 1 Then INDEXDOKUMENTDS1.Tables(1).Rows(i).Item("DMSTA01") = ""
                    If tab2 = 1 And INDEXDOKUMENTDS1.Tables(1).Rows(i).Item("indextyp") = 2 Then INDEXDOKUMENTDS1.Tables(1).Rows(i).Item("DMSTA01") = ""
                End If
                If Not INDEXDOKUMENTDS1.Tables(0).Rows(i).Item("NRDOC00") Is System.DBNull.Value Then
                    If tab1 = 1 And INDEXDOKUMENTDS1.Tables(1).Rows(i).Item("indextyp") = 1 Then INDEXDOKUMENTDS1.Tables(1).Rows(i).Item("NRDOC00") = ""
                    If tab2 = 1 And INDEXDOKUMENTDS1.Tables(1).Rows(i).Item("indextyp") = 2 Then INDEXDOKUMENTDS1.Tables(1).Rows(i).Item("NRDOC00") = ""
                End If

            Next
            Dim objCB As New SqlCommandBuilder(INDEXDOKUMENTDA)
            INDEXDOKUMENTDA.Update(INDEXDOKUMENTDS1, "Dokumentcoldindexwert")

            ' The update of the renumbered rows runs before the blanked copies are inserted with
            ' types 1 and 2.
            DokumentColdIndexWert_Insert(INDEXDOKUMENTDS1.Tables(1), tab1, tab2)
            INDEXDOKUMENTDA.Dispose()
            INDEXDOKUMENTMAX.Dispose()
            INDEXDOKUMENTDA1.Dispose()
            INDEXDOKUMENTDS1.Dispose()

        End Sub

        ''' <summary>
        ''' Copies each row read through DA into a new row, one at a time. DA2 supplies the column
        ''' layout and, through the command builder, the insert statement.
        ''' </summary>
        Private Sub xxcopy_table(ByVal tablename As String, ByVal dokumentid As String)

            Dim i As Integer

            Dim DA As New SqlDataAdapter("Select * from dokumentcoldindexwert dokumentid=@dokumentid", sConnectionString)
            DA.SelectCommand.Parameters.Add("@dokumentid", SqlDbType.VarChar).Value = If(dokumentid, "")
            Dim DA2 As New SqlDataAdapter("Select * from dokumentcoldindexwert where dokumentid='-1'", sConnectionString)
            Dim DS As New DataSet()
            Dim DS2 As New DataSet()

            DA.Fill(DS, "Dokument")
            DA2.Fill(DS2, "Dokument")

            Dim x As Integer
            For x = 0 To DS.Tables(0).Rows.Count - 1
                Dim dt As DataTable = DS2.Tables(0)
                Dim dr As DataRow
                dr = dt.NewRow
                ' The loop starts at 1, so column 0 is not copied. Any column named dokumentid,
                ' dokumenitid or dokumentid1 receives DokumentID_New_Copy instead of the source
                ' value.
                For i = 1 To DS.Tables(0).Columns.Count - 1
                    dr(i) = DS.Tables(0).Rows(x)(i)
                    If DS.Tables(0).Columns(i).ColumnName = "dokumentid" Then dr(i) = DokumentID_New_Copy
                    If DS.Tables(0).Columns(i).ColumnName = "dokumenitid" Then dr(i) = DokumentID_New_Copy
                    If DS.Tables(0).Columns(i).ColumnName = "dokumentid1" Then dr(i) = DokumentID_New_Copy

                Next
                dt.Rows.Add(dr)
                Dim objCB As New SqlCommandBuilder(DA2)

                ' Update runs once per source row, and the table is cleared afterwards, so each
                ' Update sends only one new row. Three source rows give three separate inserts.
                DA2.Update(DS2, "Dokument")
                objCB.Dispose()

                dt.Dispose()
                dr = Nothing
                DS2.Tables(0).Rows.Clear()
            Next

            DS2.Dispose()
            DA2.Dispose()
            DA.Dispose()
            DS.Dispose()

        End Sub

        ''' <summary>
        ''' Removes every index row of the key through sp_delete_dokumentcoldindexwert, then inserts
        ''' every row of dt. If the delete throws, nothing is inserted.
        ''' </summary>
        Public Function Restore_Coldindex(ByVal dt As DataTable, ByVal dokumentid As String)
            delete_dokumentcoldindexwert(dokumentid)
            DokumentColdIndexWert_InsertWert(dt)
        End Function

        ''' <summary>
        ''' Runs the procedure through Fill and discards the result table. On error it shows the
        ''' message and then throws a wrapped exception whose text starts with
        ''' "Dokument_Information_Wert::".
        ''' </summary>
        Private Function delete_dokumentcoldindexwert(ByVal dokumentid As String) As Boolean
            Dim dbhSqlCmd As New SqlCommand()
            Dim myDataTable As New DataTable()
            Dim dbhSqlDa As New SqlDataAdapter(dbhSqlCmd)


            dbhSqlCmd.CommandText = "dbo.sp_delete_dokumentcoldindexwert"
            dbhSqlCmd.CommandType = CommandType.StoredProcedure

            ' Connection to the database
            dbhSqlCmd.Connection = DirectCast(conn.scoDBConnection, SqlConnection)


            Try
                ' Parameters for the command
                Dim dokumentidParam As IDataParameter = New SqlParameter("@dokumentid", SqlDbType.[VarChar], 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumentid)
                dbhSqlCmd.Parameters.Add(dokumentidParam)


                ' Perform the query
                dbhSqlDa.Fill(myDataTable)

            Catch ex As Exception
                MsgBox(ex.Message)
                Throw New Exception("Dokument_Information_Wert::" + dbhSqlCmd.CommandText + "::Error occured." + ex.Message, ex)
            Finally
                dbhSqlCmd.Dispose()
                dbhSqlDa.Dispose()
            End Try

        End Function

        ''' <summary>
        ''' Calls insert_coldupdate each time indextyp changes from the previous value, and once
        ''' more at the end. The value found so far is passed in the colddokumentid position.
        ''' </summary>
        Public Function insert_coldupdate_status(ByVal dt As DataTable, ByVal dokumentid As String, ByVal neuerstatus As String)
            Dim i As Integer

            Dim spanzahl As Integer = 1
            Dim alterwert As String = ""
            ' Fewer than 20 columns means one row per field, with cold_indexfeldnr and WERT; the
            ' value comes from field 10. Otherwise each row carries the fields as columns and
            ' NRDOC00 is read.
            If dt.Columns.Count < 20 Then
                For i = 0 To dt.Rows.Count - 1
                    If dt.Rows(i).Item("cold_indexfeldnr") = 10 Then alterwert = dt.Rows(i).Item("WERT")
                    ' spanzahl starts at 1. Rows with types 1,1,2,3 trigger calls at the first 2
                    ' and at the 3, plus the final call after the loop. The value passed is the
                    ' last one seen, including the current row.
                    If dt.Rows(i).Item("indextyp") <> spanzahl Then
                        insert_coldupdate("BESTA00", alterwert, dokumentid, "Aktuell", neuerstatus)
                        spanzahl = dt.Rows(i).Item("indextyp")
                    End If
                Next
            Else
                ' Neuer Kuchen // Suche alle Alten bei DMSTA01
                For i = 0 To dt.Rows.Count - 1
                    ' ToString turns DBNull into "", and the final call then does nothing, because
                    ' insert_coldupdate exits on an empty cold key. An empty dt behaves the same
                    ' way.
                    alterwert = dt.Rows(i).Item("NRDOC00").ToString()
                    If dt.Rows(i).Item("indextyp") <> spanzahl Then
                        insert_coldupdate("BESTA00", alterwert, dokumentid, "Aktuell", neuerstatus)
                        spanzahl = dt.Rows(i).Item("indextyp")
                    End If
                Next

            End If
            'reaktivieren alle nochmals
            insert_coldupdate("BESTA00", alterwert, dokumentid, "Aktuell", neuerstatus)

        End Function

        ''' <summary>
        ''' Uses type 2 when any row has indextyp 2, otherwise type 1, and takes the WERT of field
        ''' 10 from rows of that type. With several matches the last one wins, and with none "" is
        ''' passed and no call reaches the database.
        ''' </summary>
        Public Function insert_coldupdate_reaktivieren(ByVal dt As DataTable, ByVal dokumentid As String, ByVal neuerstatus As String)

            Dim newindextyp As Integer = 1
            Dim i As Integer
            Dim alterwert As String = ""

            For i = 0 To dt.Rows.Count - 1
                If dt.Rows(i).Item("indextyp") = 2 Then newindextyp = 2
            Next

            For i = 0 To dt.Rows.Count - 1
                If dt.Rows(i).Item("indextyp") = newindextyp Then
                    If dt.Rows(i).Item("cold_indexfeldnr") = 10 Then alterwert = dt.Rows(i).Item("WERT")
                End If
            Next

            insert_coldupdate("BESTA00", alterwert, dokumentid, "Aktuell", neuerstatus)

        End Function

        ''' <summary>
        ''' Arguments are positional: callers put the cold document value second and "Aktuell"
        ''' fourth. Nothing or "" as colddokumentid ends the call before any database access, since
        ''' VB string equality treats Nothing as "".
        ''' </summary>
        Public Function insert_coldupdate(ByVal feldname As String, ByVal colddokumentid As String, ByVal dokumentid As String, ByVal alterwert As String, ByVal neuerwert As String)
            If colddokumentid = "" Then Exit Function
            Dim dbhSqlCmd As New SqlCommand()
            Dim myDataTable As New DataTable()
            Dim dbhSqlDa As New SqlDataAdapter(dbhSqlCmd)


            dbhSqlCmd.CommandText = "dbo.sp_insert_coldupdate"
            dbhSqlCmd.CommandType = CommandType.StoredProcedure

            ' Connection to the database
            dbhSqlCmd.Connection = DirectCast(conn.scoDBConnection, SqlConnection)


            Try
                ' Parameters for the command
                Dim feldnameParam As IDataParameter = New SqlParameter("@feldname", SqlDbType.[VarChar], 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, feldname)
                dbhSqlCmd.Parameters.Add(feldnameParam)
                Dim colddokumentidParam As IDataParameter = New SqlParameter("@colddokumentid", SqlDbType.[VarChar], 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, colddokumentid)
                dbhSqlCmd.Parameters.Add(colddokumentidParam)
                Dim dokumentidParam As IDataParameter = New SqlParameter("@dokumentid", SqlDbType.[VarChar], 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumentid)
                dbhSqlCmd.Parameters.Add(dokumentidParam)
                Dim alterwertParam As IDataParameter = New SqlParameter("@alterwert", SqlDbType.[VarChar], 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, alterwert)
                dbhSqlCmd.Parameters.Add(alterwertParam)
                Dim neuerwertParam As IDataParameter = New SqlParameter("@neuerwert", SqlDbType.[VarChar], 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, neuerwert)
                dbhSqlCmd.Parameters.Add(neuerwertParam)


                ' Perform the query
                dbhSqlDa.Fill(myDataTable)

            Catch ex As Exception
                MsgBox(ex.Message)
                Throw New Exception("Dokument_Information_Wert::" + dbhSqlCmd.CommandText + "::Error occured." + ex.Message, ex)
            Finally
                dbhSqlCmd.Dispose()
                dbhSqlDa.Dispose()
            End Try

        End Function

        Public Function ist_archiviert(ByVal dokumentid As String) As Integer
            Dim dbhSqlCmd As New SqlCommand()
            Dim rowCount As Integer
            Dim myDataTable As New DataTable()
            Dim dbhSqlDa As New SqlDataAdapter(dbhSqlCmd)


            dbhSqlCmd.CommandText = "dbo.sp_dokument_bereits_archiviert"
            dbhSqlCmd.CommandType = CommandType.StoredProcedure

            ' Connection to the database
            dbhSqlCmd.Connection = DirectCast(conn.scoDBConnection, SqlConnection)


            Try
                ' Parameters for the command
                Dim dokumentidParam As IDataParameter = New SqlParameter("@dokumentid", SqlDbType.[VarChar], 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumentid)
                dbhSqlCmd.Parameters.Add(dokumentidParam)
                Dim istarchiviertParam As IDataParameter = New SqlParameter("@istarchiviert", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0)
                dbhSqlCmd.Parameters.Add(istarchiviertParam)
                Dim bdrarchiviertParam As IDataParameter = New SqlParameter("@bdrarchiviert", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0)
                dbhSqlCmd.Parameters.Add(bdrarchiviertParam)
                Dim blarchiviertParam As IDataParameter = New SqlParameter("@blarchiviert", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0)
                dbhSqlCmd.Parameters.Add(blarchiviertParam)

                ' The only input apart from the key; it carries DeleteDok.
                Dim bldeleteParam As IDataParameter = New SqlParameter("@bldelete", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DeleteDok)
                dbhSqlCmd.Parameters.Add(bldeleteParam)
                'Aufrufen der SP
                dbhSqlDa.Fill(myDataTable)

                ' Output parameters are read only after Fill has run the procedure.
                rowCount = CInt(dbhSqlCmd.Parameters("@istarchiviert").Value)
                ist_archiviert = rowCount
                DokumentArchiviert = CInt(dbhSqlCmd.Parameters("@istarchiviert").Value)
                BDRDokumentArchiviert = CInt(dbhSqlCmd.Parameters("@bdrarchiviert").Value)
                BLArchiviert = CInt(dbhSqlCmd.Parameters("@blarchiviert").Value)


            Catch ex As Exception
                Throw New Exception("Dokument_Information_Wert::" + dbhSqlCmd.CommandText + "::Error occured." + ex.Message, ex)
            Finally
                dbhSqlCmd.Dispose()
                dbhSqlDa.Dispose()
            End Try


        End Function

        ''' <summary>
        ''' Passes the old and new keys to sp_change_dokumentid. check_bereits_archiviert and
        ''' Check_Bereits_Archiviert_Bedingte_Retournierung call it before copying the index rows,
        ''' which are then read under the new key.
        ''' </summary>
        Public Function change_dokumentid(ByVal dokumentidalt As String, ByVal dokumentidneu As String) As String
            Dim dbhSqlCmd As New SqlCommand()
            Dim myDataTable As New DataTable()
            Dim dbhSqlDa As New SqlDataAdapter(dbhSqlCmd)


            dbhSqlCmd.CommandText = "dbo.sp_change_dokumentid"
            dbhSqlCmd.CommandType = CommandType.StoredProcedure

            ' Connection to the database
            dbhSqlCmd.Connection = DirectCast(conn.scoDBConnection, SqlConnection)

            Try
                ' Parameters for the command
                Dim dokumentalt1Param As IDataParameter = New SqlParameter("@dokumentidalt", SqlDbType.[VarChar], 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumentidalt)
                dbhSqlCmd.Parameters.Add(dokumentalt1Param)
                Dim dokumentneu1Param As IDataParameter = New SqlParameter("@dokumentidneu", SqlDbType.[VarChar], 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumentidneu)
                dbhSqlCmd.Parameters.Add(dokumentneu1Param)


                dbhSqlDa.Fill(myDataTable)

            Catch ex As Exception
                ' Shows the message to the user, then rethrows it wrapped, so callers still see
                ' the failure.
                MsgBox(ex.Message)
                Throw New Exception("Dokument_Information_Wert::" + dbhSqlCmd.CommandText + "::Error occured." + ex.Message, ex)
            Finally
                dbhSqlCmd.Dispose()
                dbhSqlDa.Dispose()
            End Try

        End Function
    End Class


End Namespace
