Imports CLSJOB.ListeAutos
Imports System.Data.SqlClient
Imports EDOKALib.EDOKACommandLineArgs
Imports ElneVex.AusKommando
Imports EDOKALib.BusinessFacade
Imports EDOKALib.EDOKADAL
Imports EDOKALib.EDOKATypes
Imports EDOKALib.ModulGlobals
Imports D3Handler



Partial Public Class EDOKAMain
    Inherits System.Windows.Forms.Form
    Implements mMain.SingleInstance.ISingleInstanceForm

#Disable Warning BC40026 ' Veraltet
#Enable Warning BC40026 ' Veraltet
#Disable Warning BC40026 ' Veraltet
#Enable Warning BC40026 ' Veraltet
#Enable Warning BC40026 ' Veraltet
#Enable Warning BC40026 ' Veraltet
#Disable Warning BC40026 ' Veraltet

#Disable Warning BC40026 ' Veraltet
#Enable Warning BC40026 ' Veraltet
#Disable Warning BC40026 ' Veraltet
#Enable Warning BC40026 ' Veraltet
#Disable Warning BC40026 ' Veraltet
#Enable Warning BC40026 ' Veraltet
#Disable Warning BC40026 ' Veraltet
#Enable Warning BC40026 ' Veraltet


#Enable Warning BC40026 ' Veraltet

End Class
