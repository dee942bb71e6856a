' Runs a batch renaming window: it lists a folder in a ListView, lets the user pick files and
' folders, and turns the picks into old-name/new-name pairs for preview and run dialogs.
' DirectoryPath's text is the shared state: each change to it clears and refills FileList, folders
' first and files after, and ImageIndex 0 is how every later step tells a folder from a file.
' Page_Rename_AllFiles expands the selection into sorted full file paths. One of three tab pages
' then turns those paths into targets: a name pattern (CreateRenameFilesArray), an Excel template
' read through EPPlus, or output strings (CreateOutputFilesArray). Each preview or run dialog is
' modal, and the folder is reloaded after it closes.
Imports OfficeOpenXml
Imports System.Timers
Imports System.Runtime.InteropServices

Public Class Main

    Private Sub Btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Close.Click
        ' Disposes the form and then ends the whole process with End, so no code after this
        ' handler runs.
        Me.Dispose()
        End
    End Sub

    Private Sub Btn_Browser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Browser.Click
        ' The folder picker is modal. The chosen folder is read back from the process's current
        ' directory once the dialog closes, and writing it to DirectoryPath reloads the list when
        ' the text changes.
        Dim BrowserWindow = New FindDir
        BrowserWindow.ShowDialog(Me)
        BrowserWindow.Dispose()
        DirectoryPath.Text = System.IO.Directory.GetCurrentDirectory
    End Sub



    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Columns are created before the path is set, because setting DirectoryPath.Text can raise
        ' DirectoryPath_TextChanged, which adds items with three subitems each.
        FileListView_Init()
        DirectoryPath.Text = System.IO.Directory.GetCurrentDirectory.ToString
        ' Image index 0 in these lists is used for folders and 1 for files, matching the indexes
        ' that DirListViewShow and FileListViewShow pass.
        FileList.SmallImageList = FileType_Small_ImageList
        FileList.LargeImageList = FileType_Large_ImageList
    End Sub

    Private Sub DirectoryPath_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DirectoryPath.TextChanged

        Dim CurDir As System.IO.DirectoryInfo
        CurDir = New System.IO.DirectoryInfo(DirectoryPath.Text.ToString)
        ' A typed path that does not exist is replaced by the process's current directory after a
        ' warning.
        If CurDir.Exists = False Then
            MsgBox("此文件夹不存在！", MsgBoxStyle.OkOnly, "警告：")
            DirectoryPath.Text = System.IO.Directory.GetCurrentDirectory.ToString
        End If

        ' Re-reads the path, since it may have been reset above. Setting DirectoryPath.Text there
        ' raises this handler again before the rest of this call runs, so the list is cleared only
        ' here, after it.
        CurDir = New System.IO.DirectoryInfo(DirectoryPath.Text.ToString)
        ' BeginUpdate and EndUpdate around the refill keep the ListView from redrawing for each
        ' added item.
        FileList.BeginUpdate()
        FileList.Items.Clear()
        ' Folders are added before files. FileListViewShow relies on this by offsetting its item
        ' indexes by the count already present, and the select-by-type menu assumes folders come
        ' first. Folders are listed only when IncludeSubDir is checked.
        If IncludeSubDir.Checked And CurDir.GetDirectories.Length >= 0 Then
            DirListViewShow()
        End If

        If CurDir.GetFiles.Length >= 0 Then
            FileListViewShow()
        End If

        FileList.EndUpdate()
        ' After each reload no view menu item is left checked, even though FileList keeps its
        ' current View.
        FileListViewMenuItemReset()

    End Sub


    Private Sub FileListView_Init()
        '初始化文件列表的显示模式
        FileList.Items.Clear()
        ' Column order matches the subitems added per item: name, size, type, then modified time.
        FileList.Columns.Add("名称", 300, HorizontalAlignment.Left)
        FileList.Columns.Add("大小", 100, HorizontalAlignment.Right)
        FileList.Columns.Add("类型", 100, HorizontalAlignment.Center)
        FileList.Columns.Add("修改日期", 120, HorizontalAlignment.Left)
    End Sub

    ''' <summary>
    ''' Sorts the array in place with a case-insensitive exchange sort and also returns it. Nothing
    ''' is returned unchanged, and arrays of zero or one element are left as they are. For {"b.txt",
    ''' "A.txt", "c.txt"} the result is {"A.txt", "b.txt", "c.txt"}.
    ''' </summary>
    Private Function StrSort(ByVal Str() As String) As String()
        '******************************************************************
        'Function StrSort(ByVal Str() As String) As String()对字符串数组元素排序
        'Str：待排序的字符串数组
        'Return()：已排序的字符串数组
        '******************************************************************
        If Not IsNothing(Str) Then
            Dim I As Integer
            Dim J As Integer
            Dim X As String
            For I = 0 To Str.Length - 2
                For J = I + 1 To Str.Length - 1
                    ' Each pass of the inner loop leaves the smallest remaining string in position
                    ' I; the work grows with the square of the count.
                    If StrComp(Str(I), Str(J), CompareMethod.Text) >= 0 Then
                        X = Str(I)
                        Str(I) = Str(J)
                        Str(J) = X
                    End If
                Next
            Next
        End If
        Return Str
    End Function

    Private Sub DirListViewShow()
        '******************************************************************
        'Sub DirListViewShow() 显示目录列表
        '******************************************************************
        Dim ACount As Integer
        Dim DirChildren() As String
        Dim DirChild As System.IO.DirectoryInfo

        DirChildren = System.IO.Directory.GetDirectories(DirectoryPath.Text.ToString)
        ' The return value is ignored because StrSort rearranges the passed array itself.
        If DirChildren.Length > 0 Then StrSort(DirChildren)
        With FileList

            For ACount = 0 To DirChildren.Length - 1
                DirChild = New System.IO.DirectoryInfo(DirChildren(ACount).ToString)
                ' Items are indexed by ACount, so this relies on the list being empty when called,
                ' which both callers ensure by clearing it first.
                .Items.Add(DirChild.Name, 0)
                ' Folders get an empty size cell so that the type and date cells stay in their
                ' columns.
                .Items.Item(ACount).SubItems.Add("")
                .Items(ACount).SubItems.Add("文件夹")
                .Items.Item(ACount).SubItems.Add(DirChild.LastWriteTime.ToString("g"))
            Next
        End With
    End Sub

    Private Sub FileListViewShow()
        '******************************************************************
        'Sub FileListViewShow() 显示文件列表
        '******************************************************************
        Dim ACount As Integer
        Dim IC As Integer = FileList.Items.Count
        Dim Files As String()
        Dim FileChild As System.IO.FileInfo

        Files = System.IO.Directory.GetFiles(DirectoryPath.Text.ToString)
        Files = StrSort(Files)
        With FileList

            For ACount = 0 To Files.Length - 1
                FileChild = New System.IO.FileInfo(Files(ACount).ToString)

                .Items.Add(FileChild.Name.ToString(), 1)

                ' Size is whole kilobytes rounded down by integer division: 1500 bytes shows as
                ' "1KB", and anything below 1024 bytes shows as "0KB".
                .Items.Item(IC + ACount).SubItems.Add((FileChild.Length \ 1024).ToString + "KB")
                ' The type column shows the extension with its dot, e.g. ".mp3", or nothing for a
                ' file without one.
                .Items(IC + ACount).SubItems.Add(FileChild.Extension.ToString)
                .Items.Item(IC + ACount).SubItems.Add(FileChild.LastWriteTime.ToString("g"))

            Next
        End With
    End Sub

    ''' <summary>
    ''' Each of the four view items sets FileList.View, clears the marks on all four via
    ''' FileListViewMenuItemReset, then marks itself as the radio choice.
    ''' </summary>
    Private Sub FileListViewMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileListViewMenuItem1.Click
        FileList.View = View.LargeIcon
        FileListViewMenuItemReset()
        FileListViewMenuItem1.RadioCheck = True
        FileListViewMenuItem1.Checked = True
    End Sub

    Private Sub FileListViewMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileListViewMenuItem2.Click
        FileList.View = View.SmallIcon
        FileListViewMenuItemReset()
        FileListViewMenuItem2.RadioCheck = True
        FileListViewMenuItem2.Checked = True
    End Sub

    Private Sub FileListViewMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileListViewMenuItem3.Click
        FileList.View = View.List
        FileListViewMenuItemReset()
        FileListViewMenuItem3.RadioCheck = True
        FileListViewMenuItem3.Checked = True
    End Sub

    Private Sub FileListViewMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileListViewMenuItem4.Click
        FileList.View = View.Details
        FileListViewMenuItemReset()
        FileListViewMenuItem4.RadioCheck = True
        FileListViewMenuItem4.Checked = True
    End Sub

    Private Sub FileListViewMenuItemReset()
        With Me.FileListViewMenuView
           ' Assumes the first four entries of FileListViewMenuView are the four view items
           ' handled above.
           For I As Integer = 0 To 3
                .MenuItems(I).Checked = False
                .MenuItems(I).RadioCheck = False
            Next
        End With


    End Sub

    Private Sub FileListViewMenuRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileListViewMenuRefresh.Click
        ' Refresh reruns the folder handler directly, which re-reads the disk even though the path
        ' text has not changed.
        DirectoryPath_TextChanged(sender, e)
        FileList.Refresh()
    End Sub

    Private Sub FileListViewMenuDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileListViewMenuDel.Click
        Dim I As Integer
        Dim CurDir As String = DirectoryPath.Text.ToString

        ' Drops a trailing separator so names join with one separator, e.g. "C:\" and "a.txt" give
        ' "C:\a.txt".
        If Strings.Right(CurDir, 1) = IO.Path.DirectorySeparatorChar Then CurDir = Strings.Left(CurDir, CurDir.Length - 1)
        With FileList
            ' Items stay in the list while files are deleted, so SelectedItems indexes stay valid;
            ' the list is rebuilt only after the loop.
            For I = 0 To .SelectedItems.Count - 1
                ' Image index 0 marks a folder, which is deleted with all its contents.
                If .SelectedItems(I).ImageIndex = 0 Then
                    KillDir(CurDir & "\" & .SelectedItems(I).Text.ToString)
                Else
                    ' An error on one file is reported, and the loop goes on with the next
                    ' selected item.
                    Try
                        Kill(CurDir & "\" & .SelectedItems(I).Text.ToString)
                    Catch X As Exception
                        Beep()
                        MsgBox(X.Message.ToString, MsgBoxStyle.Information, "错误")
                    End Try
                End If
            Next I
        End With
        ' Reloads the folder so that deleted entries disappear.
        DirectoryPath_TextChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Deletes all files in path by wildcard, then recurses into subfolders, then removes the
    ''' folder itself.
    ''' </summary>
    Private Function KillDir(ByVal path As String) As String
        Dim ds As System.IO.DirectoryInfo = New System.IO.DirectoryInfo(path)
        If ds.GetFiles.Length > 0 Then
            ' The wildcard removes every file directly in this folder in one call; subfolders are
            ' handled by the recursion below.
            Kill(ds.FullName.ToString & "\*")
        End If
        If ds.GetDirectories.Length > 0 Then
            For Each subdir As System.IO.DirectoryInfo In ds.GetDirectories
                KillDir(subdir.FullName.ToString)
            Next
        End If
        ' RmDir removes only an empty folder, which is why files and subfolders are deleted first.
        RmDir(ds.FullName.ToString)
    End Function

    Private Sub FileListViewMenuAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileListViewMenuAll.Click
        Dim I As Integer
        ' Selecting items raises FileList_SelectedIndexChanged, which enables the action buttons
        ' and updates the count in the status bar.
        For I = 0 To FileList.Items.Count - 1
            FileList.Items.Item(I).Selected = True
        Next I
    End Sub

    Private Sub FileListViewMenuRevert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileListViewMenuRevert.Click
        Dim I As Integer
        For I = 0 To FileList.Items.Count - 1
            ' Toggles each item, so selected items become unselected and the rest become selected.
            FileList.Items.Item(I).Selected = Not FileList.Items(I).Selected
        Next I
    End Sub

    Private Sub IncludeSubDir_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IncludeSubDir.CheckedChanged
        Dim CurDir As System.IO.DirectoryInfo
        CurDir = New System.IO.DirectoryInfo(DirectoryPath.Text.ToString)
        If CurDir.Exists = False Then
            MsgBox("此文件夹不存在！", MsgBoxStyle.OkOnly, "警告：")
            DirectoryPath.Text = System.IO.Directory.GetCurrentDirectory.ToString
        End If

        ' Cleared after the reset above, whose TextChanged has already listed the folder.
        CurDir = New System.IO.DirectoryInfo(DirectoryPath.Text.ToString)
        FileList.Items.Clear()
        ' Unlike DirectoryPath_TextChanged, this refill leaves the view menu marks as they are.
        If IncludeSubDir.Checked And CurDir.GetDirectories.Length > 0 Then
            DirListViewShow()
        End If

        If CurDir.GetFiles.Length > 0 Then
            FileListViewShow()
        End If

    End Sub

    Private Sub FileListViewMenuSelectEx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileListViewMenuSelectEx.Click
        '按文件类型选择文件
        Dim FileType As String
        FileType = ""
        ' Accepts extensions separated by "|", with "dir" for listed folders and "*" for every
        ' file. Cancelling returns an empty string.
        FileType = InputBox("请输入你要选择的文件类型（""dir""表示目录，*表示所有文件[不包括子目录]，MP3表示所有"".MP3""文件，其中""|""为分隔符）：", "按 文件类型选择...", "", -1, -1)

        If Not IsNothing(FileType) Then
            Dim I As Integer
            Dim FileTypes() As String

            ' For "mp3|dir|jpg" the parts are "mp3", "dir" and "jpg", each checked against the
            ' items below.
            FileTypes = Split(FileType, "|", , CompareMethod.Text)
            Dim EachFS As String
            Dim FileChild As System.IO.FileInfo
            With FileList

                ' Folders are listed before files. The first ListedFolder_Count items are
                ' folders when IncludeSubDir is checked; otherwise all items are files.
                Dim ListedFolder_Count As Integer
                If IncludeSubDir.Checked Then
                    ListedFolder_Count = System.IO.Directory.GetDirectories(DirectoryPath.Text.ToString).Length
                Else
                    ListedFolder_Count = 0
                End If
                '文件夹
                For Each EachFS In FileTypes
                    ' "dir" in any case selects every listed folder once, then stops scanning the
                    ' parts. Existing selections are kept, so this only adds to them.
                    If StrComp(UCase(EachFS), "DIR", CompareMethod.Binary) = 0 Then
                        For I = 0 To ListedFolder_Count - 1
                            .Items.Item(I).Selected = True
                        Next I
                        Exit For
                    End If
                Next
                '选择文件
                For I = ListedFolder_Count To .Items.Count - 1
                    FileChild = New System.IO.FileInfo(DirectoryPath.Text.ToString + "\" + .Items.Item(I).Text.ToString)

                    For Each EachFS In FileTypes
                        ' A part matches when a dot plus its uppercased text equals the uppercased
                        ' extension, so "mp3" and "MP3" both select "song.Mp3". Surrounding spaces
                        ' are trimmed only for "*", so " mp3" matches nothing.
                        If (StrComp("." & UCase(EachFS), UCase(FileChild.Extension.ToString), CompareMethod.Binary) = 0) Or StrComp(Trim(EachFS), "*", CompareMethod.Binary) = 0 Then
                            .Items.Item(I).Selected = True
                            Exit For
                        End If
                    Next

                Next I
            End With
        End If
    End Sub

    Private Sub FileList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileList.SelectedIndexChanged

        ' The status bar shows the number of selected items. With nothing selected, the buttons
        ' and the delete item are disabled.
        If FileList.SelectedItems.Count > 0 Then
            If Not IsNothing(NewFileNameText) Then
                Btn_Preview.Enabled = True
                Btn_Run.Enabled = True
                FileListViewMenuDel.Enabled = True
            End If
            ' StatusBarPanel2 is the stretching middle panel of the status bar.
            StatusBarPanel2.Text = "当前选择： " + FileList.SelectedItems.Count.ToString + " 项"
        Else
            Btn_Preview.Enabled = False
            Btn_Run.Enabled = False
            FileListViewMenuDel.Enabled = False
            StatusBarPanel2.Text = "当前选择： 0 项"
        End If

    End Sub


    Private Sub FileList_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileList.DoubleClick
        ' Only a double-clicked folder navigates: its name is appended to the path with one
        ' separator, and the changed text reloads the list.
        If FileList.FocusedItem.ImageIndex = 0 Then
            If Strings.Right(DirectoryPath.Text.ToString, 1) = IO.Path.DirectorySeparatorChar Then
                DirectoryPath.Text += FileList.FocusedItem.Text.ToString
            Else
                DirectoryPath.Text += IO.Path.DirectorySeparatorChar & FileList.FocusedItem.Text.ToString
            End If
        End If
        FileList.Refresh()
    End Sub

    Private Sub NewFileNameText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewFileNameText.TextChanged
        ' Keeps preview and run disabled when nothing is selected, whatever the pattern text is.
        If FileList.SelectedItems.Count > 0 And Not IsNothing(NewFileNameText) Then
            Btn_Preview.Enabled = True
            Btn_Run.Enabled = True
        Else
            Btn_Preview.Enabled = False
            Btn_Run.Enabled = False
        End If
    End Sub

    Private Sub Btn_Preview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Preview.Click
        Dim RenameFilesStruct() As String
        ' Gathers the selected paths first; when this returns Nothing, no dialog is shown. The
        ' template page also needs a selection here, even though it takes its names from the
        ' workbook.
        RenameFilesStruct = Page_Rename_AllFiles()
        If Not IsNothing(RenameFilesStruct) Then
            ' Tab page 0 builds new names from the pattern in NewFileNameText; OutPutStruct(I) is
            ' the new name for RenameFilesStruct(I).
            If MainControlPages.SelectedIndex = 0 Then
                Dim I As Integer, OutPutStruct() As String
                OutPutStruct = CreateRenameFilesArray(RenameFilesStruct)
                Dim RenamePreView As New RenamePreView
                For I = 0 To RenameFilesStruct.Length - 1
                    With RenamePreView.PreFileList
                        .Items.Add(RenameFilesStruct(I))
                        ' Each row holds the old full path, an arrow and the proposed name.
                        .Items.Item(I).SubItems.Add("　→　")
                        .Items.Item(I).SubItems.Add(OutPutStruct(I).ToString)
                    End With
                Next
                RenamePreView.ShowDialog(Me)
                RenamePreView.Dispose()
                ' Reloads the folder, since the dialog may have changed names on disk.
                DirectoryPath_TextChanged(sender, e)
            ElseIf MainControlPages.SelectedIndex = 1 Then
                Dim TemplateFile As System.IO.FileInfo, InBook As ExcelPackage
                Dim InBook_Main As ExcelWorkbook, SH As ExcelWorksheet, I As Integer
                ' Tab page 1 reads its pairs from the workbook named in TB_FileRenameLoad; nothing
                ' is shown when that file does not exist.
                TemplateFile = New System.IO.FileInfo(TB_FileRenameLoad.Text.ToString)
                If TemplateFile.Exists Then
                    InBook = New OfficeOpenXml.ExcelPackage(TemplateFile)
                    InBook_Main = InBook.Workbook
                    SH = InBook_Main.Worksheets("文件更名模板")
                    Dim RenamePreView As New RenamePreView
                    ' Row 1 holds headers. From row 2 on, column 1 is the old name and column 2
                    ' the new one; the list index is the row minus 2. A workbook without the sheet,
                    ' or with an empty one, gives no rows.
                    For I = 2 To If(SH?.Dimension?.Rows, 1)
                        With RenamePreView.PreFileList
                            .Items.Add(SH.Cells(I, 1).Text)
                            .Items.Item(I - 2).SubItems.Add("　→　")
                            .Items.Item(I - 2).SubItems.Add(SH.Cells(I, 2).Text)
                        End With
                    Next
                    ' The workbook is disposed before the dialog opens, because its rows have
                    ' already been copied into the list.
                    InBook.Dispose()
                    RenamePreView.ShowDialog(Me)
                    RenamePreView.Dispose()
                    DirectoryPath_TextChanged(sender, e)
                End If
            ElseIf MainControlPages.SelectedIndex = 2 Then
                Dim I As Integer, OutPutStruct() As String
                ' Tab page 2 builds output strings from OutPutStringStyle instead of new names,
                ' one per selected file.
                OutPutStruct = CreateOutputFilesArray(RenameFilesStruct)
                Dim OutputPreView As New OutputPreView
                For I = 0 To RenameFilesStruct.Length - 1
                    With OutputPreView.PreFileList
                        .Items.Add(RenameFilesStruct(I))
                        .Items.Item(I).SubItems.Add("→")
                        .Items.Item(I).SubItems.Add(OutPutStruct(I).ToString)
                    End With
                Next
                OutputPreView.ShowDialog(Me)
                OutputPreView.Dispose()
                DirectoryPath_TextChanged(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Follows the same three-page flow as preview but fills the run dialogs; page 2 also needs
    ''' IncludeOutPutFile checked.
    ''' </summary>
    Private Sub Btn_Run_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Run.Click
        Dim RenameFilesStruct() As String
        RenameFilesStruct = Page_Rename_AllFiles()
        If Not IsNothing(RenameFilesStruct) Then
            If MainControlPages.SelectedIndex = 0 Then
                Dim I As Integer, OutPutStruct() As String
                OutPutStruct = CreateRenameFilesArray(RenameFilesStruct)
                Dim RenameRunView As New RenameRunView
                For I = 0 To RenameFilesStruct.Length - 1
                    With RenameRunView.PreFileList
                        .Items.Add(RenameFilesStruct(I))

                        .Items.Item(I).SubItems.Add("　→　")
                        .Items.Item(I).SubItems.Add(OutPutStruct(I).ToString)
                    End With
                Next
                RenameRunView.ShowDialog(Me)
                RenameRunView.Dispose()
                DirectoryPath_TextChanged(sender, e)
            ElseIf MainControlPages.SelectedIndex = 1 Then
                Dim TemplateFile As System.IO.FileInfo, InBook As ExcelPackage
                Dim InBook_Main As ExcelWorkbook, SH As ExcelWorksheet, I As Integer
                TemplateFile = New System.IO.FileInfo(TB_FileRenameLoad.Text.ToString)
                If TemplateFile.Exists Then
                    InBook = New OfficeOpenXml.ExcelPackage(TemplateFile)
                    InBook_Main = InBook.Workbook
                    SH = InBook_Main.Worksheets("文件更名模板")
                    Dim RenameRunView As New RenameRunView
                    For I = 2 To If(SH?.Dimension?.Rows, 1)
                        With RenameRunView.PreFileList
                            .Items.Add(SH.Cells(I, 1).Text)
                            .Items.Item(I - 2).SubItems.Add("　→　")
                            .Items.Item(I - 2).SubItems.Add(SH.Cells(I, 2).Text)
                        End With
                    Next
                    InBook.Dispose()
                    RenameRunView.ShowDialog(Me)
                    RenameRunView.Dispose()
                    DirectoryPath_TextChanged(sender, e)
                End If
            ElseIf MainControlPages.SelectedIndex = 2 Then

                If IncludeOutPutFile.Checked Then
                    Dim I As Integer, OutPutStruct() As String
                    OutPutStruct = CreateOutputFilesArray(RenameFilesStruct)
                    Dim OutputRunView As New OutputRunView
                    ' The target file name from OutPutFileName is passed to the dialog through its
                    ' SaveFileLabel text.
                    OutputRunView.SaveFileLabel.Text = OutPutFileName.Text.ToString
                    For I = 0 To RenameFilesStruct.Length - 1
                        With OutputRunView.PreFileList
                            .Items.Add(RenameFilesStruct(I))
                            .Items.Item(I).SubItems.Add("→")
                            .Items.Item(I).SubItems.Add(OutPutStruct(I).ToString)
                        End With
                    Next
                    OutputRunView.ShowDialog(Me)
                    OutputRunView.Dispose()
                    DirectoryPath_TextChanged(sender, e)
                Else
                    Beep()
                    MsgBox("请选择输入要保存的文件！", MsgBoxStyle.Information, "错误提示")
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns the full paths of the selected files, with each selected folder replaced by every
    ''' file under it, sorted case-insensitively. With no selection it warns, selects the first item
    ''' and returns Nothing.
    ''' </summary>
    Private Function Page_Rename_AllFiles() As String()
        '--返回所有选择的文件
        If Me.FileList.SelectedItems.Count > 0 Then
            Dim I As Integer, J As Integer, K As String
            Dim TempFStruct() As String
            J = 0
            For I = 0 To Me.FileList.SelectedItems.Count - 1
                If Me.FileList.SelectedItems(I).ImageIndex = 0 Then

                    ' ListAllFiles returns the single "Nothing" entry for a folder with no files
                    ' anywhere below it, and such a folder adds no paths.
                    If ListAllFiles(DirectoryPath.Text.ToString & IO.Path.DirectorySeparatorChar & Me.FileList.SelectedItems(I).Text.ToString)(0) = "Nothing" Then
                    Else
                        For Each K In ListAllFiles(DirectoryPath.Text.ToString & IO.Path.DirectorySeparatorChar & Me.FileList.SelectedItems(I).Text.ToString)
                            ' The array grows by one element per path with ReDim Preserve, so J
                            ' always equals the number of paths gathered so far.
                            ReDim Preserve TempFStruct(J)
                            TempFStruct(J) = K
                            J = J + 1
                        Next
                    End If
                Else
                    ReDim Preserve TempFStruct(J)
                    ' A selected file is joined to the current folder path, e.g. "D:\web" and
                    ' "a.jpg" give "D:\web\a.jpg".
                    TempFStruct(J) = DirectoryPath.Text.ToString & IO.Path.DirectorySeparatorChar & Me.FileList.SelectedItems(I).Text.ToString
                    J = J + 1
                End If
            Next
            ' If every selected item is an empty folder, the array was never created, so Nothing
            ' is sorted and returned and callers show nothing.
            Return StrSort(TempFStruct)
        Else
            Beep()
            MsgBox("　　请先选择所要更名的文件，不能为空。", , "错误提示")
            If FileList.Items.Count > 0 Then FileList.Items.Item(0).Selected = True
            FileList.Focus()
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Builds one output string per file from the OutPutStringStyle template. "[Pdir]" becomes the
    ''' file's folder relative to the current folder and "[FileName]" becomes its name, both matched
    ''' in any case. Then every "\" is replaced by the text in String_Seprator.
    ''' </summary>
    Private Function CreateOutputFilesArray(ByVal SFiles() As String) As String()
        Dim I As Integer
        Dim OutPutStruct(SFiles.Length - 1) As String
        Dim CurDir As String = DirectoryPath.Text.ToString
        Dim EachFile As System.IO.FileInfo
        ' The trailing separator is removed so the relative part after CurDir and its separator is
        ' measured correctly; "C:\" becomes "C:".
        If Strings.Right(CurDir, 1) = IO.Path.DirectorySeparatorChar Then CurDir = Strings.Left(CurDir, CurDir.Length - 1)
        For I = 0 To SFiles.Length - 1
            EachFile = New System.IO.FileInfo(SFiles(I).ToString)
            If StrComp(EachFile.DirectoryName.ToString, CurDir, CompareMethod.Text) = 0 Then
                ' A file directly in the current folder drops "/[Pdir]" along with its slash, so
                ' "x/[Pdir]/[FileName]" gives "x/a.jpg" for "a.jpg".
                OutPutStruct(I) = Replace(OutPutStringStyle.Text.ToString, "/[Pdir]", "", , , CompareMethod.Text)
            Else
                ' [Pdir] becomes the path below the current folder, e.g. "img\sub" for
                ' "D:\web\img\sub", with "\" between its folders on any system.
                OutPutStruct(I) = Replace(OutPutStringStyle.Text.ToString, "[Pdir]", Strings.Right(EachFile.DirectoryName.ToString, EachFile.DirectoryName.ToString.Length - CurDir.Length - 1).Replace(IO.Path.DirectorySeparatorChar, "\"c), , , CompareMethod.Text)
            End If
            ' For "D:\web\img\sub\a.jpg" under "D:\web", the template "x/[Pdir]/[FileName]" gives
            ' "x/img\sub/a.jpg" at this point.
            OutPutStruct(I) = Replace(OutPutStruct(I).ToString, "[FileName]", EachFile.Name.ToString, , , CompareMethod.Text)
            ' With "/" as the separator text, that string becomes "x/img/sub/a.jpg"; any "\"
            ' written in the template itself is replaced as well.
            OutPutStruct(I) = Replace(OutPutStruct(I).ToString, "\", String_Seprator.Text.ToString, , , CompareMethod.Text)
        Next
        Return OutPutStruct
    End Function

    ''' <summary>
    ''' Builds new names from NewFileNameText, where "(name,start,length)" takes part of the old
    ''' base name, "(*)" takes a sequence value and ".(?)" the old extension. For "pic_(*).(?)",
    ''' with numbering chosen from 1 and length 3, "a.JPG" and "b.png" become "pic_001.JPG" and
    ''' "pic_002.png".
    ''' </summary>
    Private Function CreateRenameFilesArray(ByVal SFiles() As String) As String()
        Dim EachFile As System.IO.FileInfo
        Dim I, J As Integer
        Dim RenameFilesStruct() As String
        Dim NumStruct(), NameArgs() As String
        ReDim RenameFilesStruct(SFiles.Length - 1)
        ReDim NumStruct(SFiles.Length - 1)


        For J = 0 To SFiles.Length - 1
            RenameFilesStruct(J) = NewFileNameText.Text.ToString
        Next
        I = InStr(NewFileNameText.Text, "(name", CompareMethod.Text)
        If I > 0 Then
            ' Extracts the text between "(" and the first ")" after it, then splits it on commas:
            ' "(name,2,3)" gives {"name", "2", "3"}. At most three parts are taken, the first
            ' being the word itself.
            NameArgs = Split(Mid(Strings.Right(NewFileNameText.Text.ToString, NewFileNameText.Text.ToString.Length - I + 1), 2, InStr(Strings.Right(NewFileNameText.Text.ToString, NewFileNameText.Text.ToString.Length - I), ")", CompareMethod.Text) - 1), ",", 3, CompareMethod.Text)
            ' "(name)" and "(name,m)" leave out the last parts, which then take the fallbacks below.
            ReDim Preserve NameArgs(2)
            ' A missing, non-numeric or non-positive start becomes 1.
            If Not IsNumeric(NameArgs(1)) OrElse CInt(NameArgs(1)) <= 0 Then NameArgs(1) = 1
            ' A missing or non-numeric length becomes 256, so "(name)" takes up to 256 characters
            ' of the base name.
            If Not IsNumeric(NameArgs(2)) Then NameArgs(2) = 256
            For J = 0 To SFiles.Length - 1
                EachFile = New System.IO.FileInfo(SFiles(J).ToString)
                ' Each name is rebuilt from the template, not from the loop above. Only the first
                ' "(name,...)" token is replaced: it becomes NameArgs(2) characters of the base name
                ' (no extension), starting at position NameArgs(1). For "report.txt" and
                ' "(name,2,3)" the result is "epo". A start past the end gives an empty string.
                RenameFilesStruct(J) = Replace(NewFileNameText.Text.ToString, "(" & Mid(Strings.Right(NewFileNameText.Text.ToString, NewFileNameText.Text.ToString.Length - I + 1), 2, InStr(Strings.Right(NewFileNameText.Text.ToString, NewFileNameText.Text.ToString.Length - I), ")", CompareMethod.Text) - 1) & ")", Mid(Strings.Left(EachFile.Name.ToString, EachFile.Name.Length - EachFile.Extension.Length), NameArgs(1), NameArgs(2)), 1, 1, CompareMethod.Text)
            Next
        End If

        ' One sequence value per file, in SFiles order, so the number a file gets follows the
        ' sorted path order from Page_Rename_AllFiles.
        CreateNewNameArray(SFiles.Length).CopyTo(NumStruct, 0)
        For J = 0 To SFiles.Length - 1
            ' Every "(*)" in a name gets the same value.
            RenameFilesStruct(J) = Replace(RenameFilesStruct(J), "(*)", NumStruct(J), , , CompareMethod.Text)
        Next
        I = InStr(NewFileNameText.Text.ToString, ".(?)", CompareMethod.Text)
        If I > 0 Then
            For J = 0 To SFiles.Length - 1
                EachFile = New System.IO.FileInfo(SFiles(J).ToString)
                ' Each ".(?)" becomes the file's own extension with its dot, or nothing when the
                ' file has none.
                RenameFilesStruct(J) = Replace(RenameFilesStruct(J).ToString, ".(?)", EachFile.Extension.ToString, Compare:=CompareMethod.Binary)
            Next
        End If

        Return RenameFilesStruct
    End Function
    ''' <summary>
    ''' Makes Num consecutive sequence values. When RadioButton_Shu is checked, these are
    ''' zero-padded numbers counting from NumStart. Otherwise they come from FullChar, starting at
    ''' the position of CharStart's text in its own item list.
    ''' </summary>
    Private Function CreateNewNameArray(ByVal Num As Integer) As String()
        Dim RNStruct(Num - 1) As String, FNCount As Integer
        If RadioButton_Shu.Checked Then
            For FNCount = 0 To Num - 1
                ' NumStart and NumLen are converted from the up-down values to Integer; with start
                ' 9 and length 2, three files get "09", "10" and "11".
                RNStruct(FNCount) = FullNum(Convert.ToInt32(NumStart.Value + FNCount), Convert.ToInt32(NumLen.Value))
            Next
        Else
            For FNCount = 0 To Num - 1
                RNStruct(FNCount) = FullChar(CharStart.Items.IndexOf(CharStart.Text) + FNCount, Convert.ToInt32(CharLen.Value))
            Next
        End If
        Return RNStruct
    End Function

    ''' <summary>
    ''' Turns Num into items of CharStart. While Num is 26 or more, the item at Num \ 26 is appended
    ''' and Num keeps its remainder; then the item at Num is appended. Num 27 gives Items(1)
    ''' followed by Items(1), and Num 52 gives Items(2) followed by Items(0).
    ''' </summary>
    Private Function FullChar(ByVal Num As Integer, ByVal Len As Integer) As String
        Dim C1 As String = ""
        Do While Num >= 26
            C1 = C1 + Me.CharStart.Items(Num \ 26)
            Num = Num Mod 26
        Loop
        C1 = C1 + Me.CharStart.Items(Num)
        ' Pads on the left with underscores up to Len, so a one-character result with Len 3 gets
        ' two underscores in front; longer results are left as they are.
        If C1.Length < Len Then C1 = StrDup(Len - C1.Length, "_") + C1
        Return C1
    End Function

    ''' <summary>
    ''' Pads Num with leading zeros to Len digits: 7 with Len 3 gives "007", while 1234 with Len 3
    ''' stays "1234".
    ''' </summary>
    Private Function FullNum(ByVal Num As Integer, ByVal Len As Integer) As String
        Dim C1 As String = Num.ToString
        If Num.ToString.Length < Len Then C1 = StrDup(Len - Num.ToString.Length, "0") + C1
        Return C1
    End Function

    Private Function ListSubDirs(ByVal Path As String) As ArrayList
        Dim I, Count_ As Integer
        Dim EachPath As String
        Dim TempList As ArrayList
        '--Dir
        Dim DirDir As System.IO.DirectoryInfo
        DirDir = New System.IO.DirectoryInfo(Path)
        Dim SubDirs As System.IO.DirectoryInfo() = DirDir.GetDirectories

        TempList.Add(Path)
        Count_ = SubDirs.Length
        For I = 0 To Count_ - 1
            EachPath = Path & "\" & SubDirs(I).ToString
            DirDir = New System.IO.DirectoryInfo(EachPath)
            If DirDir.GetDirectories.Length > 0 Then
                TempList.AddRange(ListSubDirs(EachPath))
            Else
                TempList.Add(EachPath)
            End If
        Next
        Return TempList
    End Function

    ''' <summary>
    ''' Returns the full paths of all files under path, including subfolders, or the sentinel
    ''' "Nothing" alone when there is none. A full path can never equal that word, so it cannot be
    ''' confused with a real file.
    ''' </summary>
    Private Function ListAllFiles(ByVal path As String) As String()
        Dim ds As System.IO.DirectoryInfo = New System.IO.DirectoryInfo(path)
        Dim sd As System.IO.DirectoryInfo
        Dim sdFile As String, sdFile_D As System.IO.FileInfo, sdFP_c As Integer = 0
        Dim sdFList(0) As String, nFList() As String, I As Integer

        ' The sentinel is the default, so a folder with neither files nor subfolders returns just
        ' {"Nothing"}.
        sdFList(0) = "Nothing"

        If ds.GetFiles.Length > 0 Then
            ' When the folder has files, the array is resized to their count and filled from index
            ' 0, which overwrites the sentinel.
            ReDim Preserve sdFList(ds.GetFiles.Length - 1)
            For Each sdFile_D In ds.GetFiles
                sdFList(sdFP_c) = sdFile_D.FullName.ToString
                sdFP_c += 1
            Next
        End If
        If ds.GetDirectories.Length > 0 Then
            For Each sd In ds.GetDirectories
                ' Each subfolder is listed twice, once to size the array and once to copy. A
                ' subfolder with no files below it contributes its own "Nothing" entry, which the
                ' compaction below removes.
                ReDim Preserve sdFList(sdFP_c + ListAllFiles(sd.FullName.ToString).Length - 1)
                For Each sdFile In ListAllFiles(sd.FullName.ToString)
                    sdFList(sdFP_c) = sdFile
                    sdFP_c += 1
                Next
            Next
        End If
        ' Compacts the list. Element 0 is copied as it is and stays only when it is a file; the
        ' non-sentinel entries after it are kept, so the result always has at least one element.
        ReDim nFList(sdFList.Length - 1)
        nFList(0) = sdFList(0).ToString
        If nFList(0) = "Nothing" Then sdFP_c = -1 Else sdFP_c = 0
        ' For a folder whose only two subfolders are both empty, the gathered list is {"Nothing",
        ' "Nothing"}: sdFP_c starts at -1, nothing is added, and the array is cut to the one
        ' sentinel element.
        For I = 1 To sdFList.Length - 1
            If sdFList(I) <> "Nothing" Then
                sdFP_c += 1
                nFList(sdFP_c) = sdFList(I).ToString
            End If
        Next
        ReDim Preserve nFList(Math.Max(sdFP_c, 0))
        Return nFList
    End Function

    Private Sub UPDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UPDir.Click
        Dim CuPath As System.IO.DirectoryInfo
        CuPath = New System.IO.DirectoryInfo(DirectoryPath.Text.ToString)
        ' At a drive root Parent is Nothing and the path is left unchanged; otherwise setting the
        ' parent path reloads the list.
        If Not IsNothing(CuPath.Parent) Then DirectoryPath.Text = CuPath.Parent.FullName.ToString
    End Sub

    Private Sub IncludeOutPutFile_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IncludeOutPutFile.CheckedChanged
        ' The output file name and its browse button are usable only while output to a file is
        ' chosen.
        OutPutFileName.Enabled = IncludeOutPutFile.Checked
        Btn_SaveAs.Enabled = IncludeOutPutFile.Checked
    End Sub

    Private Sub OutPutStringStyle_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutPutStringStyle.TextChanged
        ' An emptied template is refilled with a default and selected for editing. Setting the
        ' text raises this handler again, which then does nothing because the text is no longer
        ' empty.
        If OutPutStringStyle.Text = "" Then
            Beep()
            MsgBox("输出格式文本框不能为空！", MsgBoxStyle.OkOnly, "错误提示")
            OutPutStringStyle.Text = "http://192.168.1.3/[Pdir]/[FileName]"
            OutPutStringStyle.SelectAll()
            OutPutStringStyle.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Lets the user pick the file that page 2 output is written to; the dialog's FileName is
    ''' copied into OutPutFileName.
    ''' </summary>
    Private Sub Btn_SaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SaveAs.Click
        '--打开浏览文件保存位置
        '--显示保存对话框
        Me.SaveFileDialog1.InitialDirectory = System.IO.Directory.GetCurrentDirectory.ToString
        Me.SaveFileDialog1.ShowDialog()
        If Not IsNothing(SaveFileDialog1.FileName) Then
            Me.OutPutFileName.Text = Me.SaveFileDialog1.FileName.ToString
        Else
            Me.OutPutFileName.Text = "http://192.168.1.3/[Pdir]/[FileName]"
            Me.OutPutStringStyle.SelectAll()
            Me.OutPutStringStyle.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Writes a template workbook for page 1. Its sheet has the name that the preview and run
    ''' handlers look up, headers in row 1, and the selected full paths in column 1 from row 2,
    ''' leaving column 2 for the new names.
    ''' </summary>
    Private Sub Bt_FileRenameDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_FileRenameDownload.Click
        Dim OutBook As ExcelPackage = New ExcelPackage
        Dim OutBook_Main As ExcelWorkbook = OutBook.Workbook
        Dim OutBook_Sheet_RenameModel As ExcelWorksheet = OutBook_Main.Worksheets.Add("文件更名模板")
        ' With no selection this warns and returns Nothing, and the workbook is saved with headers
        ' only.
        Dim Rename_Files() As String = Page_Rename_AllFiles()

        OutBook_Main.Properties.Category = "临时文件"
        OutBook_Main.Properties.Author = "张三"
        OutBook_Main.Properties.Comments = ""
        OutBook_Main.Properties.Company = "蓝天工作室"
        OutBook_Main.Properties.Keywords = "文件,重命名"
        OutBook_Main.Properties.Manager = ""
        OutBook_Main.Properties.Status = ""
        OutBook_Main.Properties.Subject = "模板"
        OutBook_Main.Properties.Title = "文件更名模板"
        OutBook_Main.Properties.LastModifiedBy = "张三"

        ' Headers for old name, new name and result, in the columns that the template page reads.
        OutBook_Sheet_RenameModel.Cells(1, 1).Value = "原文件名"
        OutBook_Sheet_RenameModel.Cells(1, 2).Value = "重命名"
        OutBook_Sheet_RenameModel.Cells(1, 3).Value = "操作结果"

        OutBook_Sheet_RenameModel.Column(1).Width = 50
        OutBook_Sheet_RenameModel.Column(2).Width = 50
        OutBook_Sheet_RenameModel.Column(3).Width = 10

        If Not IsNothing(Rename_Files) Then
            For I As Integer = 0 To Rename_Files.Length - 1
                ' Row I + 2 holds path I, so the first path is in row 2, matching the reading loop
                ' that starts at row 2.
                OutBook_Sheet_RenameModel.Cells(I + 2, 1).Value = Rename_Files(I)
            Next
        End If

        Me.SaveFileDialog1.InitialDirectory = System.IO.Directory.GetCurrentDirectory.ToString
        ' In a filter string, the text before "|" is the shown description and the text after it
        ' is the pattern, so the dialog lists .xlsx files.
        SaveFileDialog1.Filter = "*.xls|*.xlsx"
        Dim FO As System.IO.FileInfo
        ' Cancel saves to Temp_ and the date, e.g. Temp_2026-12-15.xlsx, in the program's folder.
        If Me.SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            FO = New System.IO.FileInfo(SaveFileDialog1.FileName)
        Else
            FO = New System.IO.FileInfo(System.IO.Path.Combine(Application.StartupPath, "Temp_" & Now().ToString("yyyy-MM-dd") & ".xlsx"))
        End If
        ' Save writes to the file set here; the package is disposed right after.
        OutBook.File = FO

        OutBook.Save()
        OutBook.Dispose()
        TB_FileRenameDownload.Text = FO.FullName.ToString
        ' Both boxes get the saved path, so the page 1 preview and run read the template just
        ' written.
        TB_FileRenameLoad.Text = FO.FullName.ToString

    End Sub

    Private Sub Bt_FileRenameLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_FileRenameLoad.Click
        If TB_FileRenameLoad.TextLength > 0 Then
            ' Starts the open dialog in the folder of the current template path, i.e. the text
            ' before its last separator.
            Me.OpenFileDialog1.InitialDirectory = TB_FileRenameLoad.Text.Substring(0, TB_FileRenameLoad.Text.ToString.LastIndexOf(IO.Path.DirectorySeparatorChar))
        Else
            Me.OpenFileDialog1.InitialDirectory = System.IO.Directory.GetCurrentDirectory.ToString
        End If
        OpenFileDialog1.Filter = "*.xls|*.xlsx"
        OpenFileDialog1.FileName = Me.TB_FileRenameLoad.Text.ToString
        If Me.OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            TB_FileRenameLoad.Text = OpenFileDialog1.FileName.ToString
            ' The workbook's folder becomes the listed folder; changing the text reloads the list.
            DirectoryPath.Text = TB_FileRenameLoad.Text.Substring(0, TB_FileRenameLoad.Text.ToString.LastIndexOf(IO.Path.DirectorySeparatorChar))
            ' Selecting an item enables preview and run and gives Page_Rename_AllFiles a
            ' selection. A folder that is already shown is not reloaded, so its list may be empty.
            If FileList.Items.Count > 0 Then FileList.Items.Item(0).Selected = True
        Else
            TB_FileRenameLoad.Text = ""
        End If

    End Sub

End Class
