' Stands in for AxSHDocVw (the ActiveX wrapper of the Internet Explorer browser control), which can't be
' had: only the event-argument types that the browser host's events hand to the forms.
Namespace AxSHDocVw

    Public Class DWebBrowserEvents2_NavigateComplete2Event
        Public pDisp As Object
        Public uRL As Object

        Public Sub New(pDisp As Object, uRL As Object)
            Me.pDisp = pDisp
            Me.uRL = uRL
        End Sub
    End Class

    Public Class DWebBrowserEvents2_StatusTextChangeEvent
        Public text As String

        Public Sub New(text As String)
            Me.text = text
        End Sub
    End Class

End Namespace
