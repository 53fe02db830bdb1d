' Declares an empty public class with no members or behavior.
Namespace EDOKA
Public Class DB_Connection


End Class
End Namespace
