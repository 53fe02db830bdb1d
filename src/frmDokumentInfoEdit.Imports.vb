Imports System.Data.SqlClient
Imports EDOKALib.Common.ErrorHandling.clsErrorBehandlung
Imports ElneVex.frmNotizView
Imports EDOKALib.BusinessFacade
Imports EDOKALib.BusinessFacade.BDokument
Imports EDOKALib.BusinessFacade.xBerechtigung
Imports EDOKALib.Common
Imports EDOKALib.Common.Constants
Imports EDOKALib.Common.xAblageregeln
Imports EDOKALib.Common.xRechte
Imports EDOKALib.DataAccess.EDOKASqlHelper
Imports ElneVex.frmNotizenFunktionen

Partial Public Class frmDokumentInfoEdit
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

End Class
