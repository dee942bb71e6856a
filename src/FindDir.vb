Imports System.IO

Public Class FindDir
    Private Const DUMMY As String = "DUMMY"

    Private Enum ItemType As Integer
        Directory = 1
        File = 2
    End Enum


    Private Sub FindDir_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadTreeView()
    End Sub


    Private Sub LoadTreeView()        ' Load tvw.

        tvwRoot.Nodes.Clear()        ' Erase tvw. 
        tvwRoot.PathSeparator = Path.DirectorySeparatorChar        ' FullPath joins as the disk does.

        Dim strRoot As String        ' Create string for root node.

        Dim arStr() As String = Directory.GetLogicalDrives()

        For Each strRoot In arStr        ' Fill tvw with drives.

            With tvwRoot.Nodes.Add(strRoot)        ' Create root node.

                ' The placeholder child makes the expand sign show before the drive is read;
                ' BeforeExpand replaces it with real folders.
                .Nodes.Add(DUMMY)        ' Force expand node.

            End With
        Next strRoot
    End Sub


    Private Sub AddFolders(ByVal nod As System.Windows.Forms.TreeNode)

        Dim strPath As String = NodePath(nod)        ' Get full path.

        Dim strDir As String        ' Create string for directory.

        With nod

            For Each strDir In Directory.GetDirectories(strPath)

                With .Nodes.Add(Path.GetFileName(strDir))

                    .Tag = ItemType.Directory

                    .Nodes.Add(DUMMY)        ' Force expand icon.

                End With
            Next strDir

        End With
    End Sub


    ' A root node's text, a drive such as "C:\" or "/", already ends in the separator that FullPath
    ' adds after it.
    Private Function NodePath(ByVal nod As System.Windows.Forms.TreeNode) As String
        Dim strSep As String = Path.DirectorySeparatorChar
        Return nod.FullPath.Replace(strSep & strSep, strSep)
    End Function


    Private Sub tvwRoot_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles tvwRoot.BeforeExpand

        ' An IOException, such as from a drive that is not ready, leaves the node with no children
        ' and shows no message.
        Try
            ' Clearing also drops children loaded on an earlier expand, so each expand rereads the
            ' disk instead of adding the folders a second time.
            e.Node.Nodes.Clear()        ' Erase dummy node.

            AddFolders(e.Node)        ' Populate folders.
        Catch ex As IOException

        Catch ex As Exception
            MessageBox.Show(ex.ToString, Me.Text)

        End Try
    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If tvwRoot.SelectedNode Is Nothing Then Exit Sub
        ' This changes the process-wide working directory, so relative paths used afterwards
        ' resolve against the chosen folder.
        Directory.SetCurrentDirectory(NodePath(tvwRoot.SelectedNode))
        Me.Close()
    End Sub
End Class
