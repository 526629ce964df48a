' Lets the user pick a recording from a tree of folders and files under RootDirectory and returns
' its full path through SelectedFile with a DialogResult of OK. CreateTree lists the root's own
' subfolders and files, and GetFolders recurses into each folder. Both keep only .wav files, plus
' .mp3 when IncludeMP3 is set, whose names contain CCurrent.UserName and whose path is not
' CurrentFile, and both drop folders left with no children. Image index 0 or 2 marks a collapsed
' or expanded folder and 1 marks a file, which OK and double-click use to accept only files.
Imports System.IO

Public Class frmOpenFile
    Private _IncludeMP3 As Boolean = False
    Private _RootDirectory As String = AppPath
    Private _SelectedFile As String = ""

    Public WriteOnly Property IncludeMP3() As Boolean
        Set(ByVal value As Boolean)
            _IncludeMP3 = value
        End Set
    End Property
    Public Property RootDirectory() As String
        Get
            Return _RootDirectory
        End Get
        Set(ByVal value As String)
            ' A path that does not exist is ignored and the old root stays. The trailing separator
            ' lets CreateTree strip the root with Remove(0, Length) and leave bare folder names.
            If Directory.Exists(value) Then
                If value.EndsWith(Path.DirectorySeparatorChar) = False Then
                    value = value & Path.DirectorySeparatorChar
                End If

                _RootDirectory = value

                ' When the form is hidden, the tree is built later by Load instead.
                If Me.Visible = True Then
                    CreateTree()
                End If
            End If
        End Set
    End Property
    Public ReadOnly Property SelectedFile() As String
        Get
            Return _SelectedFile
        End Get
    End Property

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        'This only allows the button to dialog.ok when an actual file (not a directory) is selected
        If Me.TreeView1.SelectedNode IsNot Nothing Then
            ' ImageIndex 1 marks file nodes, since folders only use 0 or 2. The path is rebuilt
            ' from the tree with "\" separators, as the program writes them (Mono lists with "/").
            If Me.TreeView1.SelectedNode.ImageIndex = 1 Then _
                _SelectedFile = _RootDirectory.TrimEnd(Path.DirectorySeparatorChar) & "\" & Me.TreeView1.SelectedNode.FullPath : Me.DialogResult = Windows.Forms.DialogResult.OK : Exit Sub
        End If

        ' Reached when nothing is selected or the selection is a folder; the dialog stays open.
        MessageBox.Show("Please select a file or click the Cancel button to cancel this operation.", "No File Selected", MessageBoxButtons.OK)
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        _SelectedFile = ""
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub CreateTree()
        Me.TreeView1.Nodes.Clear()

        Dim rootNode As TreeNode

        Dim info As String()
        Dim subdirectoryEntries = Directory.GetDirectories(_RootDirectory)

        For Each subDir In subdirectoryEntries
            ' Nodes are keyed by full path, but their text is only the folder name, so a node's
            ' FullPath joins names with the tree's separator, e.g. "A\x.wav" for root "C:\Dict\"
            ' rebuilds as "C:\Dict\A\x.wav".
            rootNode = Me.TreeView1.Nodes.Add(subDir, subDir.Remove(0, _RootDirectory.Length), 0, 0)
            GetFolders(rootNode, subDir)
            ' GetFolders has already pruned empty subfolders, so a folder holding only empty
            ' folders is removed too.
            If rootNode.Nodes.Count = 0 Then rootNode.Remove()
        Next


        ' Matching files at the root level are added as top-level nodes, after the folders.
        info = Directory.GetFiles(_RootDirectory)


        For Each FileName As String In info

            'We don't want files that are currently open
            If FileName.Replace("\"c, "/"c).ToLower <> CurrentFile.Replace("\"c, "/"c).ToLower Then

                'This will test for WAV files and MP3 as well depending on the property-set,
                'and for the user name
                If (System.IO.Path.GetExtension(FileName).ToLower = ".wav" Or (_IncludeMP3 AndAlso System.IO.Path.GetExtension(FileName).ToLower = ".mp3")) AndAlso System.IO.Path.GetFileName(FileName).Contains(CCurrent.UserName) Then
                    Me.TreeView1.Nodes.Add(FileName, System.IO.Path.GetFileName(FileName), 1, 1)
                End If

            End If

        Next

    End Sub

    Private Sub GetFolders(ByVal rootNode As TreeNode, ByVal sDir As String)
        Dim thisNode As TreeNode
        Dim info As String()
        Dim subdirectoryEntries = Directory.GetDirectories(sDir)

        For Each subDir In subdirectoryEntries
            ' The +1 removes the separator after the parent path, since sDir, unlike the root, has
            ' no trailing one.
            thisNode = rootNode.Nodes.Add(subDir, subDir.Remove(0, sDir.Length + 1), 0, 0)
            GetFolders(thisNode, subDir)
            If thisNode.Nodes.Count = 0 Then thisNode.Remove()
        Next


        info = Directory.GetFiles(sDir)


        For Each FileName As String In info

            'We don't want files that are currently open
            If FileName.Replace("\"c, "/"c).ToLower <> CurrentFile.Replace("\"c, "/"c).ToLower Then

                'This will test for WAV files and MP3 as well depending on the property-set,
                'and for the user name
                If (System.IO.Path.GetExtension(FileName).ToLower = ".wav" Or (_IncludeMP3 AndAlso System.IO.Path.GetExtension(FileName).ToLower = ".mp3")) AndAlso System.IO.Path.GetFileName(FileName).Contains(CCurrent.UserName) Then
                    rootNode.Nodes.Add(FileName, System.IO.Path.GetFileName(FileName), 1, 1)
                End If

            End If

        Next

    End Sub

    Private Sub frmOpenFile_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        CreateTree()
        If Me.TreeView1.Nodes.Count > 0 Then Me.TreeView1.Nodes(0).Expand()
    End Sub

    Private Sub TreeView1_AfterCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterCollapse
        ' Only folders expand or collapse, because file nodes have no children, so swapping
        ' between 0 and 2 never changes a file's index of 1.
        e.Node.ImageIndex = 0
        e.Node.SelectedImageIndex = 0
    End Sub

    Private Sub TreeView1_AfterExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterExpand
        e.Node.ImageIndex = 2
        e.Node.SelectedImageIndex = 2
    End Sub

    Private Sub TreeView1_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseDoubleClick
        If Me.TreeView1.SelectedNode IsNot Nothing Then
            ' Folders are left to their normal double-click expand; a file is accepted through the
            ' OK button logic.
            If Me.TreeView1.SelectedNode.ImageIndex = 1 Then _
                Me.OK_Button.PerformClick() : Exit Sub
        End If
    End Sub
End Class
