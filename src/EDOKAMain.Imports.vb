Option Strict Off
Option Explicit On

Imports EDOKALib.Common
Imports System.Windows.Forms
Imports C1.win.c1Command
Imports C1.Win.C1List
Imports System.Xml.XPath
Imports System.Xml.Xsl
Imports System.Security.Cryptography
Imports System.Runtime.Serialization.Formatters
Imports System.Runtime.Serialization.Formatters.Binary
Imports EDOKA.EDOKALib.BusinessFacade
Imports QUAVARELLib.Errorhandling.v1
Imports [lib]
Imports bench
Imports office
Imports clsSelect

Partial Public Class EDOKAMain
    Inherits System.Windows.Forms.Form
    Implements mMain.SingleInstance.ISingleInstanceForm

End Class
