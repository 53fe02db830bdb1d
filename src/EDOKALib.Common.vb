' EDOKALib.Common: the constants, the current command-line action and the connection string of the
' maker's common library, as far as ElneVex calls them.
Namespace Global.EDOKALib.Common

    Public NotInheritable Class Consts
        Public Const ACTION_FILE_EXTENSION As String = "xml"
        Public Const FEHLER As String = "Fehler"
        Public Const WARNUNG As String = "Warnung"
    End Class

    ''' <summary>
    ''' The action EDOKA was started with: 0 = normal interactive start. An action file (root element
    ''' "action") handed on the command line sets ActionType from its element "actiontype", else 1.
    ''' </summary>
    Public Class Action
        Private Shared m_Action As New Action

        Public Shared ReadOnly Property Action() As Action
            Get
                Return m_Action
            End Get
        End Property

        Private m_ActionType As Integer
        Public Property ActionType() As Integer
            Get
                Return m_ActionType
            End Get
            Set(ByVal Value As Integer)
                m_ActionType = Value
            End Set
        End Property

        ''' <summary>
        ''' Reads the command line (without the program name): the first argument naming an existing
        ''' action file becomes the current action. Without one the current action has ActionType 0.
        ''' </summary>
        Public Shared Sub Load(ByVal args() As String)
            Dim a As New Action
            If Not args Is Nothing Then
                For Each arg As String In args
                    If arg <> "" AndAlso IO.File.Exists(arg) AndAlso _
                       LCase(IO.Path.GetExtension(arg)) = "." & Consts.ACTION_FILE_EXTENSION Then
                        a.LoadFile(arg)
                        Exit For
                    End If
                Next
            End If
            m_Action = a
        End Sub

        Private Sub LoadFile(ByVal filename As String)
            Dim doc As New Xml.XmlDocument
            doc.Load(filename)
            ActionType = 1
            If doc.DocumentElement Is Nothing Then Exit Sub
            For Each node As Xml.XmlNode In doc.DocumentElement.ChildNodes
                If UCase(node.Name) = "ACTIONTYPE" Then
                    ActionType = CInt(node.InnerText)
                End If
            Next
        End Sub
    End Class

    ''' <summary>Same connection string as module ElneVex.Globals.</summary>
    Public NotInheritable Class Globals
        Public Shared ReadOnly Property sConnectionString() As String
            Get
                Return Global.ElneVex.Globals.sConnectionString
            End Get
        End Property
    End Class

End Namespace
