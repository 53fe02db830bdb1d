''' <summary>
''' Lets the user pick an icon from the image list DokumentartenImages and returns its index through
''' SelectedImage. Load fills the list view with one item per image. Each selection change updates
''' SelectedImage, and a double-click also closes the form with DialogResult OK.
''' </summary>
Public Class frmIconSelector

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private m_imageindex As Integer
    Public Property SelectedImage() As Integer
        Get
            Return m_imageindex
        End Get
        Set(ByVal Value As Integer)
            m_imageindex = Value
        End Set
    End Property

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ListView1.LargeImageList = DokumentartenImages
        Me.Refresh()
        ListView1.Clear()

        ' Item i is added with text i and image index i, so an item's ImageIndex equals its
        ' position in the image list.
        For i As Integer = 0 To Me.ListView1.LargeImageList.Images.Count - 1
            ListView1.Items.Add(i.ToString, i)
        Next
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        ' If several items are selected, the last one wins. With no selection, SelectedImage keeps
        ' its previous value, which starts at 0.
        For i As Integer = 0 To ListView1.SelectedItems.Count - 1
            SelectedImage = ListView1.SelectedItems(i).ImageIndex
        Next i
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        For i As Integer = 0 To ListView1.SelectedItems.Count - 1
            SelectedImage = ListView1.SelectedItems(i).ImageIndex
        Next i
        ' Only a double-click sets OK, so a caller can treat any other result as no choice made.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
