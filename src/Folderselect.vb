Option Explicit On 

Imports System.IO
Imports System.Runtime.InteropServices


''' <summary>
''' Dialogfenster zur Auswahl eines Verzeichnis
''' </summary>
Partial Public Class FolderSelect

    ''' <summary>
    ''' Konstruktor
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        ' Node paths are joined with the system's separator ("\" on Windows, "/" on Linux).
        TreeView1.PathSeparator = Path.DirectorySeparatorChar

    End Sub

#Region "Member variables"

    ''' <summary>
    ''' The system's roots (the drive roots "X:\" on Windows, "/" on Linux); only roots that exist
    ''' become top-level nodes.
    ''' </summary>
    Private driveLetters As String() = Directory.GetLogicalDrives()
    Private folder As DirectoryInfo
    Private SelectedNodeAlreadyExpanded As Boolean
    Private SelectedNodeAlreadyCollapsed As Boolean

    ' Property Variables

    Private sInitialDirectory As String
    Private bInitialDirectoryExpanded As Boolean
    Private bShowHiddenDirectory As Boolean
    Private bShowSystemDirectory As Boolean

#End Region

#Region "Subs and Functions"

    ''' <summary>
    ''' Fills TreeView with top level directories
    ''' </summary>
    Private Sub fillTree()
        ' fill tree view with top level directories
        Dim rootDir As DirectoryInfo
        Dim driveLetter As String
        Dim driveLetterPath As String = ""
        TreeView1.Nodes.Clear()
        For Each driveLetter In driveLetters
            driveLetterPath = driveLetter
            ' A drive that throws is logged and skipped, so the remaining letters are still
            ' listed.
            Try
                rootDir = New DirectoryInfo(driveLetterPath)
                If rootDir.Exists Then
                    ' The root node text is the full root path, e.g. "C:\". GetInitialNode
                    ' matches against it, and every FullPath below starts with it.
                    Dim root As New TreeNode(rootDir.FullName)
                    TreeView1.Nodes.Add(root)

                    ' Only an initial directory that equals a drive root string exactly gets
                    ' its children loaded here. Deeper paths are loaded while GetInitialNode
                    ' expands them.
                    If sInitialDirectory = driveLetterPath Then
                        ' create Subnodes
                        getSubDirs(root)
                    End If
                End If
            Catch ex As Exception
                Console.WriteLine(ex.Message)
            End Try
        Next
    End Sub

    ''' <summary> Fills parent with sub-directories if necessary. Also sets image indexes. </summary>
    ''' <param name="parent"> Parent treenode </param>
    Private Sub getSubDirs(ByVal parent As TreeNode)

        Dim rootDir As DirectoryInfo
        Dim rootSubDir As DirectoryInfo
        Dim node As TreeNode

        Try
            ' Children are read only once per node. A node that already has children keeps
            ' them, so folders created later do not appear.
            If parent.Nodes.Count = 0 Then
                ' If nothing has been determined yet for this node's children...

                ' Delclaration for conditions to show directory
                Dim bIsHidden As Boolean = False
                Dim bIsSystem As Boolean = False
                Dim bSkip As Boolean = False

                ' parent.FullPath joins node texts with the separator, so "C:\" and "Data" give
                ' "C:\\Data" and "/" and "tmp" give "//tmp"; fixPath drops the doubled one.
                rootDir = New DirectoryInfo(fixPath(parent))
                For Each rootSubDir In rootDir.GetDirectories

                    bIsHidden = False
                    bIsSystem = False
                    bSkip = False

                    ' A hidden or system folder is skipped unless the matching Show flag is
                    ' set. A folder that is both is shown when either flag is set.
                    If (GetAttr(rootSubDir.FullName) And vbHidden) = vbHidden Then
                        bIsHidden = True
                        bSkip = True
                    End If

                    If (GetAttr(rootSubDir.FullName) And vbSystem) = vbSystem Then
                        bIsSystem = True
                        bSkip = True
                    End If

                    If bIsHidden And bShowHiddenDirectory Then
                        bSkip = False
                    End If

                    If bIsSystem And bShowSystemDirectory Then
                        bSkip = False
                    End If

                    If bSkip = False Then
                        Dim subDir As New TreeNode(rootSubDir.Name)

                        ' add Subfolder
                        parent.Nodes.Add(subDir)
                    End If
                Next
            End If

            ' Sub-folder
            For Each node In parent.Nodes
                ' Loading one level of grandchildren gives each child its expand sign before
                ' the user opens it.
                If node.Nodes.Count = 0 Then
                    rootDir = New DirectoryInfo(fixPath(node))
                    ' An unreadable folder is left without children instead of ending the loop
                    ' for its siblings.
                    Try
                        For Each rootSubDir In rootDir.GetDirectories
                            Dim subDir As New TreeNode(rootSubDir.Name)
                            node.Nodes.Add(subDir)
                        Next
                    Catch
                    End Try
                End If
            Next
        Catch ex As Exception
            Console.WriteLine(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fix bug in .NET Framework 1.1 SP1 and earlier with TreeNode.FullPath incorrectly having an extra backslash after drive letter
    ''' </summary>
    ''' <param name="node">TreeNode</param>
    Private Function fixPath(ByVal node As TreeNode) As String
        Dim returnValue As String = ""
        Try
            ' Fix bug in .NET Framework 1.1 SP1 and earlier with TreeNode.FullPath incorrectly having an extra backslash after drive letter
            returnValue = node.FullPath
            ' For example, "C:\\Data\Archiv" becomes "C:\Data\Archiv" and "//tmp/x" becomes "/tmp/x". The
            ' roots are the system's drives or "/", never a network path.
            Dim slashesIndex As Integer = returnValue.IndexOf(TreeView1.PathSeparator & TreeView1.PathSeparator)
            If slashesIndex > -1 Then
                returnValue = node.FullPath.Remove(slashesIndex, 1)
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message)
        End Try
        ' If an exception occurs, the result is "".
        Return returnValue
    End Function

#End Region

#Region "Component Event Handlers"

    Private Sub TreeView1_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TreeView1.BeforeSelect
        getSubDirs(e.Node) ' Update
        ' foldername, fullPath and info report this field, so they stay Nothing until a node
        ' has been selected.
        folder = New DirectoryInfo(fixPath(e.Node))
        ' Image indexes are 0 and 2 for a closed folder and 1 and 3 for an open one, the
        ' second of each pair while selected.
        If e.Node.IsExpanded Then
            e.Node.ImageIndex = 1
            e.Node.SelectedImageIndex = 3
        Else
            e.Node.ImageIndex = 0
            e.Node.SelectedImageIndex = 2
        End If
    End Sub

    Private Sub TreeView1_BeforeExpand(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TreeView1.BeforeExpand
        ' The form has KeyPreview set, so KeyDown runs first and the flags describe the node
        ' state before the key toggled it.
        If e.Node Is TreeView1.SelectedNode Then
            ' User pressed the "+" or numpad add key
            If SelectedNodeAlreadyCollapsed Then
                ' Prevent from re-expanding if user previously pressed "-"
                e.Cancel = True
                Return
            End If
        End If
        ' Children must be loaded before the node opens, otherwise it would expand empty.
        getSubDirs(e.Node) ' Update
        e.Node.ImageIndex = 1
        e.Node.SelectedImageIndex = 3
    End Sub

    Private Sub TreeView1_BeforeCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TreeView1.BeforeCollapse
        ' After "+" on an already open node, the tree's own toggle would collapse it;
        ' cancelling keeps it open.
        If e.Node Is TreeView1.SelectedNode Then
            ' User pressed "-" or numpad subtract key
            If SelectedNodeAlreadyExpanded Then
                ' Prevent from re-collapsing if user pressed "+" earlier
                e.Cancel = True
                Return
            End If
        End If
        e.Node.ImageIndex = 0
        e.Node.SelectedImageIndex = 2
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' User canceled selection
        folder = Nothing
        Me.Close()
    End Sub

    ''' <summary>
    ''' The OK dialog result comes from the button's designer setting, so closing here only ends
    ''' the dialog.
    ''' </summary>
    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        ' User accepted selection
        Me.Close()
    End Sub

    Private Sub FolderSelect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The tree must be filled before GetInitialNode, which searches the root nodes.
            fillTree()
            ' Make sure the form is active
            Me.Activate()
            TreeView1.Select()
            ' Setting SelectedNode raises BeforeSelect, which sets folder to the initial
            ' directory.
            If Not sInitialDirectory = "" Then TreeView1.SelectedNode = GetInitialNode()
            If bInitialDirectoryExpanded Then TreeView1.SelectedNode.Expand()
        Catch ex As Exception
            Console.WriteLine(ex.Message)
        End Try
    End Sub

    Private Function GetInitialNode() As TreeNode
        Dim sPath As String
        sPath = sInitialDirectory
        ' The trailing "\" makes every segment end with a separator, so "C:\Data\Archiv" is
        ' split into "C:\", "Data" and "Archiv".
        If Not sPath.EndsWith("\") Then sPath = sPath & "\"

        Dim node As TreeNode
        Dim pos As Integer = sPath.IndexOf("\")
        Dim sFirst As String = sPath.Substring(0, pos + 1)

        For Each node In TreeView1.Nodes
            ' The comparison ignores case on both sides.
            If node.Text.ToLower = sFirst.ToLower Then
                ' Root-Ordner beseitigen
                sPath = sPath.Remove(0, pos + 1)

                While Not sPath = ""
                    ' Expanding first raises BeforeExpand, which loads the children searched
                    ' next.
                    node.Expand()
                    pos = sPath.IndexOf("\")
                    sFirst = sPath.Substring(0, pos)
                    Dim node2 As TreeNode
                    ' If no child matches, the walk stays on the current node and tries the
                    ' next segment there.
                    For Each node2 In node.Nodes
                        If node2.Text.ToLower = sFirst.ToLower Then
                            node = node2
                            Exit For
                        End If
                    Next
                    ' Nächst tiefere Ebene
                    sPath = sPath.Remove(0, pos + 1)
                End While
                Exit For
            End If
        Next
        Return node
    End Function

#Region "CR 6885 - workaround for Collapse/Expand-Problem"

    ' The .NET TreeView control has a well known flaw where it will always expand or
    ' collapse the selected node whenever the user presses the "+" or "-" key respectively.
    ' This code allows the tree to respond to only the numpad plus and minus keys for expansion
    ' and pressing space bar still toggles expanded state as with a normal tree.

    Private Sub FolderSelect_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.Add
                ' "+" only records whether the node was already open. The expand itself is
                ' left to the tree and judged in BeforeCollapse.
                SelectedNodeAlreadyExpanded = TreeView1.SelectedNode.IsExpanded()
                SelectedNodeAlreadyCollapsed = False
            Case Keys.Subtract
                SelectedNodeAlreadyExpanded = False
                SelectedNodeAlreadyCollapsed = Not TreeView1.SelectedNode.IsExpanded()
            Case Keys.Left
                ' Left arrow clears the "+" flag so it can still collapse the selected node.
                SelectedNodeAlreadyExpanded = False
        End Select
    End Sub

    Private Sub FolderSelect_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        ' The flags only apply to the key press just handled by the tree.
        SelectedNodeAlreadyExpanded = False
        SelectedNodeAlreadyCollapsed = False
    End Sub

#End Region

#End Region

#Region "Properties"

    ''' <summary>
    ''' Select Foldername
    ''' </summary>
    Public ReadOnly Property foldername() As String
        Get
            If Not IsNothing(folder) AndAlso folder.Exists Then
                Dim fixedPath As String = fixPath(TreeView1.SelectedNode)
                ' For "C:\Data\Archiv" this returns "Archiv"; for a drive root such as "C:\"
                ' it returns "".
                Dim folder2 As Integer = fixedPath.LastIndexOf("\")
                Return fixedPath.Substring(folder2 + 1)
            Else
                Return Nothing
            End If
        End Get
    End Property

    ''' <summary>
    ''' Gets fullpath
    ''' </summary>
    Public ReadOnly Property fullPath() As String
        Get
            ' The folder of the node last selected: Mono's tree forgets its selected node once the dialog has closed.
            If Not IsNothing(folder) AndAlso folder.Exists Then
                Return folder.FullName
            Else
                Return Nothing
            End If
        End Get
    End Property

    ''' <summary>
    ''' DirectoryInfo
    ''' </summary>
    Public ReadOnly Property info() As DirectoryInfo
        Get
            If Not IsNothing(folder) AndAlso folder.Exists Then
                Return folder
            Else
                Return Nothing
            End If
        End Get
    End Property

    ''' <summary>
    ''' Preselected InitialDirectory
    ''' </summary>
    Public Property InitialDirectory() As String

        Get
            Return sInitialDirectory
        End Get

        Set(ByVal Value As String)
            'Gibt es das Verzeichnis wirklich (E937)?
            If IO.Directory.Exists(Value) Then
                ' A path that does not exist is ignored and the previous value stays. The
                ' stored value is trimmed.
                sInitialDirectory = Value.Trim
            End If
        End Set

    End Property

    ''' <summary>
    ''' Expand selected node if true
    ''' </summary>
    Public Property InitialDirectoryExpanded() As Boolean

        Get
            Return bInitialDirectoryExpanded
        End Get

        Set(ByVal Value As Boolean)
            bInitialDirectoryExpanded = Value
        End Set

    End Property

    ''' <summary>
    ''' Show hidden directory
    ''' </summary>
    Public Property ShowHiddenDirectory() As Boolean

        Get
            Return bShowHiddenDirectory
        End Get

        Set(ByVal Value As Boolean)
            bShowHiddenDirectory = Value
        End Set

    End Property

    ''' <summary>
    ''' Show system directory
    ''' </summary>
    Public Property ShowSystemDirectory() As Boolean

        Get
            Return bShowSystemDirectory
        End Get

        Set(ByVal Value As Boolean)
            bShowSystemDirectory = Value
        End Set

    End Property

#End Region

End Class
