''' <summary>
''' Loads an icon from a fixed absolute file path into a local Image.
''' </summary>
Public Class ImageLibrary
    Public Sub New()
        MyBase.New()
    End Sub

    Public Function LoadFromFile()
        Dim Bilddatei As System.Drawing.Image
        Bilddatei = Bilddatei.FromFile("c:\edoka\images\tb.ico")
    End Function
End Class
