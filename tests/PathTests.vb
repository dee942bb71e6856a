Imports System.IO
Imports System.Linq
Imports System.Windows.Forms
Imports Xunit

' Folders and paths as Mono gives them, with "/" between folders.
Public Class PathTests
    <Fact>
    Public Sub BrowseToAFolderAndConfirm()
        Dim target = Path.Combine(NewFolder("img/a.png"), "img")
        Using m = OpenMain()
            OnNextWindow(Sub(w)
                             Dim d = DirectCast(w, FindDir)
                             ' Picks the root whose text starts target. For a root "/" and a
                             ' target "/tmp/x/img", the rest splits into "tmp", "x" and "img", so
                             ' the root's text must end at a separator or the first name would be
                             ' empty.
                             Dim node = d.tvwRoot.Nodes.Cast(Of TreeNode)().Single(Function(n) target.StartsWith(n.Text))
                             For Each name In target.Substring(node.Text.Length).Split(Path.DirectorySeparatorChar)
                                 ' Each node is expanded before its children are searched.
                                 node.Expand()
                                 node = node.Nodes.Cast(Of TreeNode)().Single(Function(n) n.Text = name)
                             Next
                             d.tvwRoot.SelectedNode = node
                             ' Button1 confirms the selected node.
                             d.Button1.PerformClick()
                         End Sub)
            m.Btn_Browser.PerformClick()
            Assert.Equal(target, m.DirectoryPath.Text)
            ' The list now shows img's contents.
            Assert.Equal("a.png", m.FileList.Items(0).Text)
        End Using
    End Sub

    <Fact>
    Public Sub DoubleClickIntoAFolderAndPreviewItsOutput()
        ' root holds only web, so web is the first item and the one that gets double-clicked.
        Dim root = NewFolder("web/report.txt", "web/img/sub/b.png")
        Dim web = Path.Combine(root, "web")
        Using m = OpenMain(subFolders:=True)
            m.FileList.FocusedItem = m.FileList.Items(0)
            DoubleClick(m.FileList)
            Assert.Equal(web, m.DirectoryPath.Text)
            m.MainControlPages.SelectedIndex = 2
            m.String_Seprator.Text = "|"
            SelectOnly(m, "img", "report.txt")
            Dim lines = ViewRows(Of OutputPreView)(m.Btn_Preview)
            ' The separator appears between img and sub only, while sub/b.png keeps its "/";
            ' report.txt, lying directly in web, has no place for it.
            Assert.Equal({Path.Combine(web, "img", "sub", "b.png") & "|→|http://192.168.1.3/img|sub/b.png",
                          Path.Combine(web, "report.txt") & "|→|http://192.168.1.3/report.txt"}, lines)
        End Using
    End Sub

    <Fact>
    Public Sub MixedFolderAndFileSelectionRenamesEachFileToItsOwnName()
        Dim web = NewFolder("report.txt", "img/a.png", "img/sub/b.png")
        Using m = OpenMain(subFolders:=True)
            SelectOnly(m, "img", "report.txt")
            Dim lines = ViewRows(Of RenameRunView)(m.Btn_Run)
            ' The selected folder is expanded into its files, and the counter runs over them in
            ' order: a.png gets 00 and sub/b.png 01 below img, then report.txt gets 02. Each file
            ' keeps its own name, extension and folder.
            Assert.Equal({Path.Combine(web, "img", "a.png") & "|　→　|File_a_00.png|√",
                          Path.Combine(web, "img", "sub", "b.png") & "|　→　|File_b_01.png|√",
                          Path.Combine(web, "report.txt") & "|　→　|File_report_02.txt|√"}, lines)
            ' Ordinal order puts the uppercase F before the lowercase i.
            Assert.Equal({"File_report_02.txt", "img/File_a_00.png", "img/sub/File_b_01.png"}, FilesBelow(web))
        End Using
    End Sub

    <Fact>
    Public Sub LoadOfADownloadedTemplateShowsItsFolder()
        Dim web = NewFolder("notes.md", "report.txt")
        Dim book = Path.Combine(web, "t.xlsx")
        Using m = OpenMain()
            m.MainControlPages.SelectedIndex = 1
            ' Cancel with nothing loaded leaves the box empty and the folder as it is.
            OnNextWindow(Sub(w) Press(w, "Cancel"))
            m.Bt_FileRenameLoad.PerformClick()
            Assert.Equal("", m.TB_FileRenameLoad.Text)
            Assert.Equal(web, m.DirectoryPath.Text)
            SelectOnly(m, "report.txt")
            ' The template is saved into web itself.
            OnNextWindow(Sub(w) ChooseFile(w, book))
            m.Bt_FileRenameDownload.PerformClick()
            ' A new empty folder is shown, so the load below has to bring web back.
            m.DirectoryPath.Text = NewFolder()
            ' Open is pressed with nothing typed, so the dialog must already point at the
            ' downloaded file.
            OnNextWindow(Sub(w) Press(w, "Open"))
            m.Bt_FileRenameLoad.PerformClick()
            Assert.Equal(book, m.TB_FileRenameLoad.Text)
            Assert.Equal(web, m.DirectoryPath.Text)
            Assert.Equal({"notes.md", "report.txt", "t.xlsx"}, m.FileList.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
            ' After the reload the first item, notes.md, is selected.
            Assert.True(m.FileList.Items(0).Selected)
        End Using
    End Sub

    <Fact>
    Public Sub LoadFromTheShownFolderWhileItsListIsEmpty()
        Dim dir = NewFolder()
        Dim book = Path.Combine(dir, "t.xlsx")
        Using m = OpenMain()
            m.MainControlPages.SelectedIndex = 1
            ' 下载 with nothing selected warns, then saves into the shown folder without reloading it.
            OnNextWindow(Sub(w)
                             OnNextWindow(Sub(d) ChooseFile(d, book))
                             Press(w, "OK")
                         End Sub)
            m.Bt_FileRenameDownload.PerformClick()
            Assert.Equal(book, m.TB_FileRenameLoad.Text)
            ' The folder is not reloaded, so the new t.xlsx is not listed.
            Assert.Equal(0, m.FileList.Items.Count)
            OnNextWindow(Sub(w) Press(w, "Open"))
            m.Bt_FileRenameLoad.PerformClick()
            Assert.Equal(book, m.TB_FileRenameLoad.Text)
            Assert.Equal(dir, m.DirectoryPath.Text)
        End Using
    End Sub
End Class
