Imports System.IO
Imports System.Linq
Imports System.Windows.Forms
Imports Xunit

' 列表格式化输出 (page 2).
Public Class OutputTests
    ''' <summary>
    ''' The line expected for each selected entry: the img folder stands for the file two levels
    ''' down inside it, and report.txt stands for itself.
    ''' </summary>
    Private ReadOnly lines As String() = {"http://192.168.1.3/img/sub/b.png", "http://192.168.1.3/report.txt"}

    ' The main window on page 2 in a folder web, with img (as a folder) and report.txt selected.
    Private Shared Function OpenOutputPage() As Main
        NewFolder("img/sub/b.png", "report.txt")
        Dim m = OpenMain(subFolders:=True)
        ' Page 2 makes Preview and Run produce output lines instead of renaming.
        m.MainControlPages.SelectedIndex = 2
        SelectOnly(m, "img", "report.txt")
        Return m
    End Function

    <Fact>
    Public Sub PreviewListsTheLinesAndSavesThemInPlaceOfAnOldFile()
        ' The target is given old content so that replacing it, rather than appending to it, can
        ' be seen.
        Dim saved = Path.Combine(NewFolder(), "out.txt")
        File.WriteAllText(saved, "old")
        Using m = OpenOutputPage()
            Dim label As String = Nothing
            ' The callback runs while the preview window is open, before its rows are read and it
            ' is closed.
            Dim rows = ViewRows(Of OutputPreView)(m.Btn_Preview, Sub(v)
                                                                     ' ReplaceFile also queues OK for the question the
                                                                     ' dialog asks about overwriting an existing file.
                                                                     OnNextWindow(Sub(d) ReplaceFile(d, saved))
                                                                     v.Btn_SaveAs.PerformClick()
                                                                     label = v.SaveFileLabel.Text
                                                                 End Sub)
            Dim web = m.DirectoryPath.Text
            ' Each row holds the source path, an arrow, the output line and a check mark.
            Assert.Equal({Path.Combine(web, "img", "sub", "b.png") & "|→|" & lines(0) & "|√",
                          Path.Combine(web, "report.txt") & "|→|" & lines(1) & "|√"}, rows)
            Assert.Equal(saved & " －保存成功！", label)
            Assert.Equal(lines, File.ReadAllLines(saved))
        End Using
    End Sub

    <Fact>
    Public Sub RunAppendsTheLinesToTheChosenFileAndSaveAsReplacesIt()
        Dim saved = Path.Combine(NewFolder(), "out.txt")
        Using m = OpenOutputPage()
            ' Checking this enables the file controls, which otherwise stay disabled, as the last
            ' test shows.
            m.IncludeOutPutFile.Checked = True
            OnNextWindow(Sub(d) ChooseFile(d, saved))
            m.Btn_SaveAs.PerformClick()
            Assert.Equal(saved, m.OutPutFileName.Text)
            ' Written after the file is chosen, with a trailing newline, so the run's lines start
            ' on new lines after "old".
            File.WriteAllText(saved, "old" & Environment.NewLine)
            Dim appended As String() = Nothing
            Dim rows = ViewRows(Of OutputRunView)(m.Btn_Run, Sub(v)
                                                                 ' Read here, after the run has appended its lines
                                                                 ' but before the view's own save replaces the file.
                                                                 appended = File.ReadAllLines(saved)
                                                                 OnNextWindow(Sub(d) ReplaceFile(d, saved))
                                                                 v.Btn_SaveAs.PerformClick()
                                                             End Sub)
            Assert.All(rows, Sub(r) Assert.EndsWith("|√", r))
            Assert.Equal({"old"}.Concat(lines), appended)
            ' 另存 to the same file replaces it.
            Assert.Equal(lines, File.ReadAllLines(saved))
        End Using
    End Sub

    <Fact>
    Public Sub RunWithoutAFileWarnsAndWritesNothing()
        Using m = OpenOutputPage()
            Dim web = m.DirectoryPath.Text
            Dim before = FilesBelow(web)
            Dim title As String = Nothing
            OnNextWindow(Sub(w)
                             title = w.Text
                             Press(w, "OK")
                         End Sub)
            ' IncludeOutPutFile is left unchecked, so no file is set and Run stops at an error
            ' window.
            m.Btn_Run.PerformClick()
            Assert.Equal("错误提示", title)
            Assert.Equal(before, FilesBelow(web))
            ' Or evaluates both sides, and both controls must be disabled.
            Assert.False(m.Btn_SaveAs.Enabled Or m.OutPutFileName.Enabled)
        End Using
    End Sub
End Class
