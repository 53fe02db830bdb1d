' Message numbers under the names some forms use; their siblings write the same numbers as
' literals (Show_MessageYesNoCancel(2), Get_Meldungstext(902)).
Public Module Meldungsnummern
    Public Const MSGDB_FEHLER_UPDATE As Integer = 902
    Public Const MC_Meldung_Fehler_in_Anwendung As Integer = 902
End Module

Public Enum Meldungsnummer
    FraSaveQuery = 2
    DatenSpeicherFehler = 902
End Enum

Public Class EDKB02Verarbeitung
    Public Enum constYesNoCancel
        ConstSaveDataChanges = 2
    End Enum
End Class

''' <summary>Grid numbers of frmRelEditor.SpaltenTitel_Aktualisieren (1 left, 2 right, 3 bottom).</summary>
Public Enum ReportgruppeSpaltenTitel
    iReport_reportgruppe = 3
End Enum
