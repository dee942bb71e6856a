Imports System.IO
Imports System.Linq
Imports System.Windows.Forms
Imports Xunit

' The main window's file list: listing, its context menu, and the files that a selection stands for.
Public Class FileListTests
    ' Each item as name|size|type|image.
    Private Shared Function Listed(m As Main) As String()
        ' Sub items 1 and 2 are read by index, so every listed item must carry at least three
        ' columns. A folder's size column is empty, which is why "img||文件夹|0" has two bars in a
        ' row.
        Return m.FileList.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text & "|" & i.SubItems(1).Text & "|" & i.SubItems(2).Text & "|" & i.ImageIndex).ToArray()
    End Function

    <Fact>
    Public Sub TypedPathListsFoldersFirstThenFilesAndCountsTheSelection()
        ' NewFolder writes each file's own name as its content, so report.txt holds 10 bytes,
        ' which the list shows as 0KB.
        Dim web = NewFolder("report.txt", "img/a.png")
        ' This empty folder becomes the current one, so the window opens on an empty list and only
        ' the typed path can fill it.
        NewFolder()
        Using m = OpenMain(subFolders:=True)
            ' Setting the text alone, with no button pressed, is what reloads the list.
            m.DirectoryPath.Text = web
            ' The folder comes before the file, with image 0 for folders and 1 for files.
            Assert.Equal({"img||文件夹|0", "report.txt|0KB|.txt|1"}, Listed(m))
            Assert.False(m.Btn_Preview.Enabled)
            SelectOnly(m, "img", "report.txt")
            Assert.Equal("当前选择： 2 项", m.StatusBarPanel2.Text)
            ' And, not AndAlso, so both buttons are read; both must be enabled once anything is
            ' selected.
            Assert.True(m.Btn_Preview.Enabled And m.Btn_Run.Enabled)
            SelectOnly(m)
            Assert.Equal("当前选择： 0 项", m.StatusBarPanel2.Text)
            Assert.False(m.Btn_Preview.Enabled Or m.Btn_Run.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub UpGoesBackToTheParentOfAFolderEnteredByDoubleClick()
        Dim web = NewFolder("img/a.png")
        Using m = OpenMain(subFolders:=True)
            ' DoubleClick raises OnDoubleClick by reflection with no mouse position, so the item
            ' acted on is the focused one, img here.
            m.FileList.FocusedItem = m.FileList.Items(0)
            DoubleClick(m.FileList)
            m.UPDir.PerformClick()
            Assert.Equal(web, m.DirectoryPath.Text)
            Assert.Equal({"img||文件夹|0"}, Listed(m))
        End Using
    End Sub

    <Fact>
    Public Sub ViewMenuSwitchesTheViewAndChecksIt()
        NewFolder("a.txt")
        Using m = OpenMain()
            Dim items = {m.FileListViewMenuItem1, m.FileListViewMenuItem2, m.FileListViewMenuItem3, m.FileListViewMenuItem4}
            Dim views = {View.LargeIcon, View.SmallIcon, View.List, View.Details}
            ' Counting down from Details to LargeIcon makes each click move the check away from
            ' the item checked just before.
            For i = 3 To 0 Step -1
                items(i).PerformClick()
                Assert.Equal(views(i), m.FileList.View)
                ' FindIndex gives the first checked item, and the count below proves it is the
                ' only one.
                Assert.Equal(i, Array.FindIndex(items, Function(x) x.Checked))
                Assert.Equal(1, items.Count(Function(x) x.Checked))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub RefreshReloadsFromDisk()
        Dim dir = NewFolder("a.txt")
        Using m = OpenMain()
            ' Written after the window has listed the folder, so only the refresh can bring b.txt
            ' in.
            File.WriteAllText(Path.Combine(dir, "b.txt"), "b")
            m.FileListViewMenuRefresh.PerformClick()
            Assert.Equal({"a.txt|0KB|.txt|1", "b.txt|0KB|.txt|1"}, Listed(m))
        End Using
    End Sub

    <Fact>
    Public Sub SelectAllAndInvert()
        NewFolder("a.txt", "b.txt", "c.txt")
        Using m = OpenMain()
            m.FileListViewMenuAll.PerformClick()
            Assert.Equal(3, m.FileList.SelectedItems.Count)
            SelectOnly(m, "b.txt")
            m.FileListViewMenuRevert.PerformClick()
            ' Invert flips every item, so only b.txt ends up unselected.
            Assert.Equal({"a.txt", "c.txt"}, m.FileList.SelectedItems.Cast(Of ListViewItem)().Select(Function(i) i.Text))
        End Using
    End Sub

    <Fact>
    Public Sub SelectByTypeAddsFoldersAndExtensionsOfAnyCaseAndCancelAddsNothing()
        NewFolder("img/a.png", "notes.md", "Photo.JPG", "report.txt", "x.jpg", "y.png")
        Using m = OpenMain(subFolders:=True)
            ' notes.md is of no chosen type, so its staying selected shows that the dialog adds to
            ' the selection instead of replacing it.
            SelectOnly(m, "notes.md")
            ' The answer is queued before the click because the click opens a modal window and
            ' does not return until that window closes; the timer fires inside the modal message
            ' loop.
            OnNextWindow(Sub(w)
                             ' "dir" picks folders and each other part an extension, in any case:
                             ' Photo.JPG and x.jpg both match jpg, while y.png matches nothing.
                             w.Controls.OfType(Of TextBox)().Single().Text = "dir|txt|jpg"
                             Press(w, "OK")
                         End Sub)
            m.FileListViewMenuSelectEx.PerformClick()
            Dim expected = {"img", "notes.md", "Photo.JPG", "report.txt", "x.jpg"}
            Assert.Equal(expected, m.FileList.SelectedItems.Cast(Of ListViewItem)().Select(Function(i) i.Text))
            OnNextWindow(Sub(w)
                             ' A text that matches every item is typed before Cancel, so any use
                             ' of it would show up as a changed selection.
                             w.Controls.OfType(Of TextBox)().Single().Text = "*"
                             Press(w, "Cancel")
                         End Sub)
            m.FileListViewMenuSelectEx.PerformClick()
            Assert.Equal(expected, m.FileList.SelectedItems.Cast(Of ListViewItem)().Select(Function(i) i.Text))
        End Using
    End Sub

    <Fact>
    Public Sub DeleteRemovesSelectedFilesAndFoldersThenReloads()
        Dim dir = NewFolder("img/a.png", "keep.txt", "report.txt")
        Using m = OpenMain(subFolders:=True)
            SelectOnly(m, "img", "report.txt")
            m.FileListViewMenuDel.PerformClick()
            ' FilesBelow searches all levels, so img/a.png must be gone along with its folder.
            Assert.Equal({"keep.txt"}, FilesBelow(dir))
            ' The folder itself is removed, not just emptied.
            Assert.Empty(Directory.GetDirectories(dir))
            Assert.Equal({"keep.txt|0KB|.txt|1"}, Listed(m))
        End Using
    End Sub

    <Fact>
    Public Sub DeleteOfAFolderWithSubfoldersRemovesAllBelowIt()
        ' Files sit two and three levels below img, so the removal has to go through nested
        ' folders.
        Dim dir = NewFolder("img/a.png", "img/sub/deeper/b.png", "img/sub/c.png")
        Using m = OpenMain(subFolders:=True)
            SelectOnly(m, "img")
            m.FileListViewMenuDel.PerformClick()
            ' GetFileSystemEntries counts folders too, so not even an empty subfolder may remain.
            Assert.Empty(Directory.GetFileSystemEntries(dir))
            Assert.Empty(m.FileList.Items)
        End Using
    End Sub

    <Fact>
    Public Sub FolderThatDoesNotExistWarnsThenListsTheCurrentFolderOnce()
        Dim dir = NewFolder("img/a.png", "report.txt")
        Using m = OpenMain(subFolders:=True)
            ' Set from inside the timer's answer, which runs while the text change below is still
            ' showing the modal warning.
            Dim title As String = Nothing
            OnNextWindow(Sub(w)
                             title = w.Text
                             Press(w, "OK")
                         End Sub)
            m.DirectoryPath.Text = Path.Combine(dir, "missing")
            Assert.Equal("警告：", title)
            ' The box is put back to the folder that was listed before the missing one was typed.
            Assert.Equal(dir, m.DirectoryPath.Text)
            ' Comparing the whole array shows each entry appears once, with no second listing
            ' appended after the warning.
            Assert.Equal({"img||文件夹|0", "report.txt|0KB|.txt|1"}, Listed(m))
            ' The same when 显示子文件夹 is switched while the listed folder is gone.
            Dim gone = Path.Combine(dir, "img")
            m.DirectoryPath.Text = gone
            ' img is listed first and only then deleted from disk, so the window still holds img
            ' as its folder.
            Directory.Delete(gone, True)
            OnNextWindow(Sub(w) Press(w, "OK"))
            ' Unchecking reloads the listed folder; it is gone, so the warning comes again and the
            ' window falls back to dir, where only report.txt is left.
            m.IncludeSubDir.Checked = False
            Assert.Equal({"report.txt|0KB|.txt|1"}, Listed(m))
        End Using
    End Sub

    <Fact>
    Public Sub SelectedFolderWhoseFirstSubfolderIsEmptyGivesAllFilesBelowIt()
        Dim dir = NewFolder("outer/x1/", "outer/x2/")
        ' The file goes into whichever folder GetDirectories returns second, so the one it returns
        ' first stays empty; that is also why the expected path uses GetFileName.
        Dim full = Directory.GetDirectories(Path.Combine(dir, "outer"))(1)
        File.WriteAllText(Path.Combine(full, "c.txt"), "c")
        Using m = OpenMain(subFolders:=True)
            SelectOnly(m, "outer")
            ' The default pattern numbers the files it renames; the single file gets 00, so the
            ' empty folder takes up no counter value.
            ViewRows(Of RenameRunView)(m.Btn_Run)
            Assert.Equal({"outer/" & Path.GetFileName(full) & "/File_c_00.txt"}, FilesBelow(dir))
        End Using
    End Sub
End Class
