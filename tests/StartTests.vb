Imports System.IO
Imports System.Linq
Imports System.Windows.Forms
Imports Xunit

Public Class StartTests
    <Fact>
    Public Sub StartListsTheCurrentFolder()
        Dim dir = NewFolder("a.txt")
        ' 3000 zero bytes are shown as 2KB, since 3000/1024 is about 2.93 and is cut down to 2.
        File.WriteAllBytes(Path.Combine(dir, "big.bin"), New Byte(2999) {})
        Dim rows As String() = Nothing
        ' Run blocks until the main window closes, so a timer reads its list and closes it from
        ' inside the message loop.
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               t.Stop()
                               Dim m = Application.OpenForms.OfType(Of Main)().Single()
                               ' Drops the text after each row's last "|".
                               rows = Ui.Rows(m.FileList).Select(Function(r) r.Substring(0, r.LastIndexOf("|"))).ToArray()
                               m.Close()
                           End Sub
        t.Start()
        Call New My.MyApplication().Run(New String() {})
        Assert.Equal({"a.txt|0KB|.txt", "big.bin|2KB|.bin"}, rows)
    End Sub
End Class
