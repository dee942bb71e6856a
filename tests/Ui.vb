Imports System.IO
Imports System.Reflection
Imports System.Linq
Imports System.Windows.Forms
Imports Xunit

' The tests share the current folder and the windows of one thread, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test helpers: a new folder of files, the main window shown in it, and answers to the modal
''' windows that a click opens.
''' </summary>
Friend Module Ui
    ' The answers still waiting for their window; a main window that closes drops them.
    Private ReadOnly waiting As New List(Of Timer)

    ' The folders that the tests make lie below this one, which each run empties first.
    Private ReadOnly root As String = MakeRoot()

    Private Function MakeRoot() As String
        Dim dir = Path.Combine(Path.GetTempPath(), "part.Tests")
        If Directory.Exists(dir) Then Directory.Delete(dir, True)
        Return dir
    End Function

    ''' <summary>
    ''' Makes a new folder holding the given files (paths below it, "/" between folders; a name
    ''' ending in "/" is an empty folder), makes it the current folder and returns its path.
    ''' </summary>
    Function NewFolder(ParamArray names() As String) As String
        Dim dir = Path.Combine(root, Path.GetRandomFileName())
        Directory.CreateDirectory(dir)
        For Each name In names
            Dim full = Path.Combine(dir, name)
            Directory.CreateDirectory(Path.GetDirectoryName(full))
            If Not name.EndsWith("/") Then File.WriteAllText(full, name)
        Next
        Directory.SetCurrentDirectory(dir)
        Return dir
    End Function

    ''' <summary>The main window, shown in the current folder.</summary>
    Function OpenMain(Optional subFolders As Boolean = False) As Main
        Dim m As New Main
        AddHandler m.Disposed, Sub()
                                   waiting.ForEach(Sub(t) t.Dispose())
                                   waiting.Clear()
                               End Sub
        m.Show()
        m.IncludeSubDir.Checked = subFolders
        Application.DoEvents()
        Return m
    End Function

    ''' <summary>From a timer started now, hands the next window that opens to answer.</summary>
    Sub OnNextWindow(answer As Action(Of Form))
        Dim known = Application.OpenForms.Cast(Of Form)().ToList()
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim f = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Visible AndAlso Not known.Contains(x))
                               If f Is Nothing Then Return
                               t.Dispose()
                               waiting.Remove(t)
                               answer(f)
                           End Sub
        waiting.Add(t)
        t.Start()
    End Sub

    ''' <summary>
    ''' Clicks the button; hands the view of type T that it opens (RenamePreView, RenameRunView,
    ''' OutputPreView or OutputRunView) to use, then returns its rows and closes it with 关闭.
    ''' </summary>
    Function ViewRows(Of T As Form)(button As Button, Optional use As Action(Of T) = Nothing) As String()
        Dim lines As String() = Nothing
        OnNextWindow(Sub(w)
                         Dim v = DirectCast(w, T)
                         If use IsNot Nothing Then use(v)
                         lines = Rows(v.Controls.OfType(Of ListView)().Single())
                         Press(v, "关　闭")
                     End Sub)
        button.PerformClick()
        Return lines
    End Function

    ''' <summary>A double-click on the control, as the mouse gives it.</summary>
    Sub DoubleClick(c As Control)
        GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>Clicks the button of the window that shows this text.</summary>
    Sub Press(window As Form, text As String)
        window.Controls.OfType(Of Button)().First(Function(b) b.Text = text).PerformClick()
    End Sub

    ''' <summary>Answers a file dialog with this path.</summary>
    Sub ChooseFile(dialog As Form, fullPath As String)
        dialog.Controls.OfType(Of ComboBox)().Last(Function(c) c.GetType() Is GetType(ComboBox)).Text = fullPath
        Press(dialog, If(dialog.Text = "Open", "Open", "Save"))
    End Sub

    ''' <summary>Answers a save dialog with this existing file, and confirms replacing it.</summary>
    Sub ReplaceFile(dialog As Form, fullPath As String)
        OnNextWindow(Sub(w) Press(w, "OK"))
        ChooseFile(dialog, fullPath)
    End Sub

    ''' <summary>Selects the list's items with these names, and no other.</summary>
    Sub SelectOnly(m As Main, ParamArray names() As String)
        For Each it As ListViewItem In m.FileList.Items
            it.Selected = names.Contains(it.Text)
        Next
    End Sub

    ''' <summary>Each row of the list as its texts joined by "|".</summary>
    Function Rows(list As ListView) As String()
        Return list.Items.Cast(Of ListViewItem)().Select(Function(it) String.Join("|", it.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))).ToArray()
    End Function

    ''' <summary>The files below dir, as paths relative to it with "/", sorted.</summary>
    Function FilesBelow(dir As String) As String()
        Return Directory.GetFiles(dir, "*", SearchOption.AllDirectories).Select(Function(f) f.Substring(dir.Length + 1).Replace(Path.DirectorySeparatorChar, "/"c)).OrderBy(Function(f) f, StringComparer.Ordinal).ToArray()
    End Function
End Module
