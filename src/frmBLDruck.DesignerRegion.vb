Partial Public Class frmBLDruck
    Inherits System.Windows.Forms.Form

#Region " Vom Windows Form Designer generierter Code "

#End Region

End Class
