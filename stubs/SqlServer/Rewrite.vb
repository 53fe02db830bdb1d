' Stand-in for SQL Server that hands on to MariaDB: the few T-SQL forms of the program's inline SQL that MariaDB's
' MSSQL mode does not take (dbo. names, getdate(), SELECT TOP n, CREATE TABLE with a trailing comma).
Module Rewrite
    Private ReadOnly Dbo As New Regex("\[dbo\]\.|\bdbo\.", RegexOptions.IgnoreCase)
    Private ReadOnly GetDate As New Regex("\bgetdate\s*\(\s*\)", RegexOptions.IgnoreCase)
    Private ReadOnly Top As New Regex("^(select\s+)top\s+\(?(\d+)\)?\s+(.*)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
    Private ReadOnly CreateComma As New Regex("^(create\s+table\s.*),\s*\)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)

    Function TSql(sql As String) As String
        sql = GetDate.Replace(Dbo.Replace(sql, ""), "now()")
        sql = Top.Replace(sql, "$1$3 LIMIT $2")
        Return CreateComma.Replace(sql, "$1)")
    End Function
End Module
