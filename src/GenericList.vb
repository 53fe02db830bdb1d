''' <summary>
''' Item of a MultiComboBox: display text, id and position. Same shape as ImgGenericList.
''' </summary>
Public Class GenericList
    Inherits ImgGenericList

    Sub New(ByVal display As String, ByVal id As Integer, ByVal index As Integer)
        MyBase.New(display, id, index)
    End Sub
End Class
