''' <summary>Type of frmDokumentbearbeitung's event show_partner: shows the partner with this number.</summary>
Public Delegate Sub show_partnerEventHandler(ByVal partnernr As Integer)
