Imports System.IO
Imports System.Linq
Imports System.Windows.Forms
Imports OfficeOpenXml
Imports Xunit

' 自动模式更名 (page 0) and 文件列表更名 (page 1).
Public Class RenameTests
    ' The new names that a preview shows.
    Private Shared Function NewNames(m As Main) As String()
        ' Everything is selected first, since Preview is disabled while nothing is selected.
        m.FileListViewMenuAll.PerformClick()
        Return ViewRows(Of RenamePreView)(m.Btn_Preview).Select(Function(r) r.Split("|"c)(2)).ToArray()
    End Function

    <Fact>
    Public Sub PatternPreviewListsNewNamesAndItsRunRenames()
        Dim dir = NewFolder("notes.md", "Photo.JPG", "report.txt")
        Using m = OpenMain()
            m.FileListViewMenuAll.PerformClick()
            ' Run is pressed inside the preview window, so the rows read afterwards carry the
            ' result marks.
            Dim lines = ViewRows(Of RenamePreView)(m.Btn_Preview, Sub(v) v.Btn_Run.PerformClick())
            ' The default pattern gives File_, the name, a two-digit counter from 00 and the
            ' extension. The counter follows the list order, in which notes.md comes before
            ' Photo.JPG regardless of case.
            Assert.Equal({Path.Combine(dir, "notes.md") & "|　→　|File_notes_00.md|√",
                          Path.Combine(dir, "Photo.JPG") & "|　→　|File_Photo_01.JPG|√",
                          Path.Combine(dir, "report.txt") & "|　→　|File_report_02.txt|√"}, lines)
            ' In ordinal order File_P sorts before File_n.
            Assert.Equal({"File_Photo_01.JPG", "File_notes_00.md", "File_report_02.txt"}, FilesBelow(dir))
        End Using
    End Sub

    <Fact>
    Public Sub PatternRunTakesPartOfTheNameAndCountsFromTheStartWithItsLength()
        Dim dir = NewFolder("report.txt")
        Using m = OpenMain()
            ' Without a length, the rest of the name; without a start, all of it.
            m.NewFileNameText.Text = "(name,2).(?)"
            Assert.Equal({"eport.txt"}, NewNames(m))
            ' No extension is added when the pattern has no (?).
            m.NewFileNameText.Text = "(name)_(*)"
            Assert.Equal({"report_00"}, NewNames(m))
            ' Taking 3 characters from the 2nd gives "epo"; the counter 7, padded to 3 digits,
            ' gives 007.
            m.NewFileNameText.Text = "(name,2,3)_(*).(?)"
            m.NumStart.Value = 7
            m.NumLen.Value = 3
            SelectOnly(m, "report.txt")
            ViewRows(Of RenameRunView)(m.Btn_Run)
            Assert.Equal({"epo_007.txt"}, FilesBelow(dir))
        End Using
    End Sub

    <Fact>
    Public Sub LetterCountersStartAtTheShownLetterAndPadToTheLength()
        NewFolder("a.txt", "b.txt", "c.txt")
        Using m = OpenMain()
            m.NewFileNameText.Text = "(*)"
            m.RadioButton_Char.Checked = True
            Assert.Equal({"A", "B", "C"}, NewNames(m))
            ' Padding to length 2 puts "_" in front of the letter.
            m.CharLen.Value = 2
            Assert.Equal({"_A", "_B", "_C"}, NewNames(m))
            m.CharLen.Value = 1
            ' Index 2 of the start box makes C the first letter, and the letters go on from there.
            m.CharStart.SelectedIndex = 2
            Assert.Equal({"C", "D", "E"}, NewNames(m))
        End Using
    End Sub

    <Fact>
    Public Sub FailedRenameShowsItsMessageAndGoesOn()
        Dim dir = NewFolder("a.txt", "b.txt", "c.md")
        Using m = OpenMain()
            ' Every file aims at x plus its extension: a.txt becomes x.txt, b.txt then collides
            ' with it and fails, and c.md becomes x.md.
            m.NewFileNameText.Text = "x.(?)"
            m.FileListViewMenuAll.PerformClick()
            Dim title As String = Nothing
            Dim lines = ViewRows(Of RenamePreView)(m.Btn_Preview, Sub(v)
                                                                      ' The failure's window is answered with OK, after
                                                                      ' which the run goes on to c.md.
                                                                      OnNextWindow(Sub(w)
                                                                                       title = w.Text
                                                                                       Press(w, "OK")
                                                                                   End Sub)
                                                                      v.Btn_Run.PerformClick()
                                                                  End Sub)
            Assert.Equal("命名错误", title)
            Assert.Equal({"√", "×", "√"}, lines.Select(Function(r) r.Split("|"c)(3)))
            Assert.Equal({"b.txt", "x.md", "x.txt"}, FilesBelow(dir))
        End Using
    End Sub

    <Fact>
    Public Sub UndoRenamesEachFileBack()
        Dim dir = NewFolder("a.txt", "b.txt")
        Using m = OpenMain()
            m.FileListViewMenuAll.PerformClick()
            Dim renamed As String() = Nothing
            Dim lines = ViewRows(Of RenameRunView)(m.Btn_Run, Sub(v)
                                                                  ' Captured while the run view is still open, before
                                                                  ' Undo is pressed.
                                                                  renamed = FilesBelow(dir)
                                                                  v.Btn_Undo.PerformClick()
                                                              End Sub)
            Assert.Equal({"File_a_00.txt", "File_b_01.txt"}, renamed)
            Assert.Equal({"a.txt", "b.txt"}, FilesBelow(dir))
            ' The rows are read after Undo, yet their marks still show the rename's success.
            Assert.Equal({"√", "√"}, lines.Select(Function(r) r.Split("|"c)(3)))
        End Using
    End Sub

    ' 下载 with the files selected, saved as book.
    Private Shared Sub Download(m As Main, book As String)
        ' Page 1 holds the template download and load buttons.
        m.MainControlPages.SelectedIndex = 1
        OnNextWindow(Sub(w) ChooseFile(w, book))
        m.Bt_FileRenameDownload.PerformClick()
    End Sub

    <Fact>
    Public Sub DownloadWritesTheTemplateOfTheSelectedFiles()
        Dim dir = NewFolder("notes.md", "report.txt", "skip.txt")
        Dim book = Path.Combine(NewFolder(), "t.xlsx")
        ' NewFolder made the book's folder current, so dir is put back before the window lists it.
        Directory.SetCurrentDirectory(dir)
        Using m = OpenMain()
            ' Selected out of list order; the sheet still lists notes.md first.
            SelectOnly(m, "report.txt", "notes.md")
            Download(m, book)
            Assert.Equal(book, m.TB_FileRenameDownload.Text)
            Assert.Equal(book, m.TB_FileRenameLoad.Text)
        End Using
        Using p As New ExcelPackage(New FileInfo(book))
            Dim sh = p.Workbook.Worksheets("文件更名模板")
            ' Three rows by three columns, read row by row: the headers, then each selected file's
            ' full path with empty rename and result cells.
            Assert.Equal({"原文件名", "重命名", "操作结果", Path.Combine(dir, "notes.md"), "", "", Path.Combine(dir, "report.txt"), "", ""},
                         Enumerable.Range(1, 3).SelectMany(Function(r) Enumerable.Range(1, 3).Select(Function(c) sh.Cells(r, c).Text)))
            ' Only the two selected files follow the header, and skip.txt is left out.
            Assert.Equal(3, sh.Dimension.Rows)
            Dim pr = p.Workbook.Properties
            ' The program sets fixed document properties on the workbook, and the title matches
            ' the sheet name.
            Assert.Equal({"文件更名模板", "模板", "张三", "张三", "蓝天工作室", "文件,重命名", "临时文件"},
                         {pr.Title, pr.Subject, pr.Author, pr.LastModifiedBy, pr.Company, pr.Keywords, pr.Category})
        End Using
    End Sub

    <Fact>
    Public Sub DownloadCancelledSavesTheTemplateInTheProgramFolder()
        Dim dir = NewFolder("report.txt")
        Using m = OpenMain()
            SelectOnly(m, "report.txt")
            m.MainControlPages.SelectedIndex = 1
            OnNextWindow(Sub(w) Press(w, "Cancel"))
            m.Bt_FileRenameDownload.PerformClick()
            Dim book = m.TB_FileRenameDownload.Text
            Try
                ' The fallback name is Temp_ plus the day in yyyy-MM-dd, placed in the program's
                ' own folder.
                Assert.Equal(Path.Combine(Application.StartupPath, "Temp_" & Now.ToString("yyyy-MM-dd") & ".xlsx"), book)
                Assert.True(File.Exists(book))
                ' Nothing is written into the listed folder.
                Assert.Equal({"report.txt"}, FilesBelow(dir))
            Finally
                ' The book lands outside the test root, the only folder emptied on each run, so it
                ' is removed here.
                File.Delete(book)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub DownloadWithNothingSelectedWarnsAndWritesTheHeadersAlone()
        Dim dir = NewFolder("report.txt")
        Dim book = Path.Combine(dir, "t.xlsx")
        Using m = OpenMain()
            Dim title As String = Nothing
            ' The warning's answer is queued before Download queues the answer for the save
            ' dialog.
            OnNextWindow(Sub(w)
                             title = w.Text
                             Press(w, "OK")
                         End Sub)
            ' With nothing selected, the download warns and then still writes the book.
            Download(m, book)
            Assert.Equal("错误提示", title)
        End Using
        Using p As New ExcelPackage(New FileInfo(book))
            ' Only the header row is written.
            Assert.Equal(1, p.Workbook.Worksheets("文件更名模板").Dimension.Rows)
        End Using
    End Sub

    <Fact>
    Public Sub TemplatePreviewListsItsRowsAndRunRenamesToColumnTwo()
        Dim dir = NewFolder("notes.md", "report.txt")
        Dim book = Path.Combine(NewFolder(), "t.xlsx")
        ' Puts dir back as the current folder after NewFolder made the book's folder current.
        Directory.SetCurrentDirectory(dir)
        Using m = OpenMain()
            m.FileListViewMenuAll.PerformClick()
            Download(m, book)
            Using p As New ExcelPackage(New FileInfo(book))
                Dim sh = p.Workbook.Worksheets("文件更名模板")
                ' Column 2 holds the new names; they are filled in and saved while the window
                ' stays open.
                sh.Cells(2, 2).Value = "n.md"
                sh.Cells(3, 2).Value = "r.txt"
                p.Save()
            End Using
            ' Template preview rows have no result column, unlike the pattern preview's rows.
            Assert.Equal({Path.Combine(dir, "notes.md") & "|　→　|n.md", Path.Combine(dir, "report.txt") & "|　→　|r.txt"}, ViewRows(Of RenamePreView)(m.Btn_Preview))
            ' Everything is selected again before Run.
            m.FileListViewMenuAll.PerformClick()
            ViewRows(Of RenameRunView)(m.Btn_Run)
            Assert.Equal({"n.md", "r.txt"}, FilesBelow(dir))
        End Using
    End Sub

    <Fact>
    Public Sub TemplateWithoutItsSheetPreviewsAndRunsNoRows()
        Dim book = Path.Combine(NewFolder(), "t.xlsx")
        Using p As New ExcelPackage(New FileInfo(book))
            ' The file name sits on Sheet1 rather than on the template's sheet.
            p.Workbook.Worksheets.Add("Sheet1").Cells(2, 1).Value = "report.txt"
            p.Save()
        End Using
        Using m = OpenMain()
            m.MainControlPages.SelectedIndex = 1
            OnNextWindow(Sub(w) ChooseFile(w, book))
            m.Bt_FileRenameLoad.PerformClick()
            ' Without a sheet of that name the preview lists no rows.
            Assert.Empty(ViewRows(Of RenamePreView)(m.Btn_Preview))
            m.FileListViewMenuAll.PerformClick()
            ' Run likewise lists no rows, even with everything selected.
            Assert.Empty(ViewRows(Of RenameRunView)(m.Btn_Run))
        End Using
    End Sub
End Class
