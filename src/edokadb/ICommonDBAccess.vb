' Declares a single-value error enum and a shared contract of insert, update, delete and select
' methods for database-access classes.
Option Explicit On 

Namespace edokadb


	Public Enum LLBLError As Integer
		AllOk = 0
	End Enum


	Public Interface ICommonDBAccess
		'Schnittstellenspezifikation vereinheitlichen
		Function Insert() As Boolean
		Function Update() As Boolean
		Function [Delete]() As Boolean
		Function SelectOne() As System.Data.DataTable
		Function SelectAll() As System.Data.DataTable
	End Interface
End Namespace
