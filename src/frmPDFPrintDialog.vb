''' <summary>The notice "Das Dokument wird gedruckt..." that clsPDFHandling.PrintPDF shows while a PDF goes to the printer.</summary>
Public Class frmPDFPrintDialog

End Class
