Option Strict Off
Option Explicit On

Imports ElneVex.RichTextEditor
Imports ElneVex.Enumerations
Imports ElneVex.EDOKACollections
Imports ElneVex.BusinessFacade
Imports ElneVex.DocumentBase
Imports C1.Win.C1TrueDBGrid
Imports EDOKALib.Common
Imports System.Data.SqlClient
Imports EDOKALib.Common.Classes
Imports ElneVex.Model
Imports System.Windows.Forms
Imports System.Threading.Thread
Imports EDOKALib.BusinessFacade
Imports EDOKALib.Common.SQLBuilder
Imports ElneVex.Classes.DocumentManagement
Imports ElneVex.Classes

Partial Public Class frmTrefferliste
    Inherits System.Windows.Forms.Form

End Class
