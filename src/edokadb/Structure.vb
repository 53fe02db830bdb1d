' Holds a plain record of fields for one tree node, and a collection that stores such records in
' its base class's inner list.
Namespace edokaDB
Public Class TreeEntry

	Public Dokumentartnr As Long
	Public ParentID As Long
	Public Sort As Long
	Public ImageIndex As Long
	Public OpenImageIndex As Long
	Public Mandant As Long
	Public Aktiv As Long
	Public Erstellt_am As Date
	Public mutiert_am As Date
	Public mutierer As Long
	Public beschreibung As String
	Public bezeichnung As String
	Public deleted As Boolean
	Public sprache As Long


End Class


Public Class TreeEntries
	Inherits CollectionBase

	''' <summary>
	''' Appends with no check for Nothing or duplicates and returns the same reference it was given,
	''' so the caller can keep setting fields on it.
	''' </summary>
	Public Function Add(ByVal value As TreeEntry) As TreeEntry
      	InnerList.Add(value)
		Return value
	End Function


End Class
End Namespace
