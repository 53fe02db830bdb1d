Imports System.Data.SqlTypes

Namespace edokadb
    ''' <summary>
    ''' Table applikation: application number and version of the running program.
    ''' </summary>
    Public Class clsApplikation
        Inherits clsDBInteractionBase

        Public Property iApplikationsnr As SqlInt32
        Public Property sVersion As SqlString
    End Class
End Namespace
