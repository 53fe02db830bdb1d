Imports System.Data.SqlClient

''' <summary>What frmDokumentbearbeitung, frmDokumentbearbeitungBC and frmDokumentInfoEdit do alike.</summary>
Friend Module DokumentbearbeitungGemeinsam

    ''' <summary>The delivery partner ("nr name") when the partner's mail goes to another partner, else "".</summary>
    Friend Function get_partnerzusteller(ByVal nrpar00 As Integer) As String
        Dim Partner As New edokadb.clsPartner
        Dim Partner2 As New edokadb.clsPartner
        Dim zustelladresse As String = ""
        Partner.cpMainConnectionProvider = conn
        Partner.iNRPAR00 = New SqlTypes.SqlInt32(nrpar00)
        Partner.SelectOne()
        If Not Partner.iNRPAR00.ToString = Partner.sNRPARAD.ToString Then
            Try
                Partner2.cpMainConnectionProvider = conn
                Partner2.iNRPAR00 = New SqlTypes.SqlInt32(Partner.sNRPARAD.Value)
                Partner2.SelectOne()
                zustelladresse = Partner2.sNRPARAD.ToString + " " + Partner2.sBKPAR00.Value
            Catch
                zustelladresse = ""
            End Try
        End If
        Partner.Dispose()
        Partner2.Dispose()
        Return zustelladresse
    End Function

    ''' <summary>The hit list of the partner, shown to pick one document (SelectedDokumentid; "" when none).</summary>
    Friend Function Dokument_Waehlen(ByVal profil As Long, ByVal partnernr As String, ByVal titel As String) As frmTrefferliste
        Globals.profilnr = profil
        Dim list As New frmTrefferliste
        list.OnlySelect = True
        list.txtnrpar00.Text = partnernr
        list.Partner_Eingegeben = True
        list.ToolBar1.Visible = False
        list.txtnrpar00.Visible = False
        list.tvstruktur.ContextMenu = Nothing
        list.Text = titel
        list.ImgCombo.Visible = False
        list.btnPartnersuche.Visible = False
        list.LblSearch.Visible = False
        list.DokList.ContextMenu = list.ContextMenu3
        list.SelectedDokumentid = ""
        list.DoRefresh = True
        list.ShowDialog()
        Return list
    End Function

    Friend Sub Dokument_Anzeigen(ByVal dokumentid As String)
        Dim dokument As New edokadb.clsDokument
        Dim docmgmt As New DocMgmt
        dokument.cpMainConnectionProvider = conn
        dokument.sDokumentid = New SqlTypes.SqlString(dokumentid)
        dokument.SelectOne()
        Dim dokumentdateiname As String = DivFnkt.Get_Filename(dokument.sDokumentname.Value, "")
        docmgmt.Get_From_DB(dokument.sDokumentid.Value, dokumentdateiname, "")
        dokument.Dispose()
        Dim word As New WordLib
        word.ShowDoc(dokumentdateiname)
    End Sub

    ''' <summary>False, after its message, when a document of type typnr may not replace the document dokumentid.</summary>
    Friend Function Check_Dokumentersetzen(ByVal typnr As Integer, ByVal dokumentid As String) As Boolean
        Dim mcommand As New SqlCommand
        Dim mdatadapter As New SqlDataAdapter(mcommand)
        mcommand.CommandText = "dbo.sp_dokumentbearbeitung_chcek_dokumentersetzen"
        mcommand.CommandType = CommandType.StoredProcedure
        mcommand.Connection = conn.scoDBConnection
        Try
            mcommand.Parameters.Add(New SqlParameter("@dokumenttypnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, typnr))
            mcommand.Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumentid))
            mcommand.Parameters.Add(New SqlParameter("@errormessage", SqlDbType.VarChar, 255, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, ""))
            mdatadapter.Fill(New DataTable)
            Dim errormessage As String = mcommand.Parameters("@errormessage").Value.ToString
            If errormessage <> "" Then
                MyMsg.show_standardmessage(Val(errormessage), MsgBoxStyle.Critical)
                Return False
            End If
            Return True
        Finally
            mcommand.Dispose()
            mdatadapter.Dispose()
        End Try
    End Function

    ''' <summary>The details of the partner: of an interested party in frmInteressent, else in frmPartnerDetails.</summary>
    Friend Sub Partner_Anzeigen(ByVal partnernr As String)
        Try
            If DivFnkt.PartnerTyp(Val(partnernr)) = EDOKA.clsDivFnkt.ENUM_Partnertyp.EDOKA_Interessent Then
                Dim interessent As New frmInteressent
                interessent.Partnernr = partnernr
                interessent.Display = True
                interessent.ShowDialog()
                interessent.Dispose()
            Else
                Dim frmpartnerdetails As New frmPartnerDetails
                frmpartnerdetails.Partnernr = partnernr
                frmpartnerdetails.ShowDialog()
                frmpartnerdetails.Dispose()
            End If
        Catch
        End Try
    End Sub
End Module
