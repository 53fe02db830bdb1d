''' <summary>Whether a domain editor edits an existing entry or creates a new one.</summary>
Public Enum enumDatamode
    Bearbeiten = 0
    Neu = 1
End Enum
