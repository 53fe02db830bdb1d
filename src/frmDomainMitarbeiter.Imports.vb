Option Strict Off
Option Explicit On

Imports System.Data.SqlClient

Partial Public Class frmDomainMitarbeiter
	Inherits System.Windows.Forms.Form
	
	
End Class
