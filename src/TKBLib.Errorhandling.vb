' TKBLib.Errorhandling: the same tracing as QUAVARELLib.Errorhandling.
Namespace Global.TKBLib.Errorhandling

    Public NotInheritable Class TraceHelper
        ''' <summary>
        ''' Shared and stateless, so callers trace without an instance; source, message and level
        ''' pass through unchanged.
        ''' </summary>
        Public Shared Sub Msg(ByVal quelle As String, ByVal meldung As String, ByVal level As TraceLevel)
            Global.QUAVARELLib.Errorhandling.TraceHelper.Msg(quelle, meldung, level)
        End Sub
    End Class

End Namespace
