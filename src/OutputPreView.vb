Public Class OutputPreView
    Private Sub Btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Close.Click
        ' Close ends ShowDialog and the caller disposes the form; a form disposed inside its own
        ' ShowDialog leaves the main window disabled under Mono.
        Me.Close()
    End Sub

    Private Sub Btn_Run_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SaveAs.Click
        Me.SaveFileDialog1.InitialDirectory = IO.Directory.GetCurrentDirectory.ToString
        If Me.SaveFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        If Me.SaveFileDialog1.FileName.ToString = "" Then
            Beep()
            MsgBox("保存文件名不能为空！", MsgBoxStyle.Information, "错误提示")
            Exit Sub
        End If

        Dim WriteStream As IO.StreamWriter
        ' The dialog has asked before replacing a file, so an existing one is written anew.
        WriteStream = IO.File.CreateText(Me.SaveFileDialog1.FileName.ToString)

        Dim i As Integer
        Dim OpeResult As Boolean
        Dim Preview_String As String
        For i = 0 To Me.PreFileList.Items.Count - 1
            OpeResult = True
            Try
                ' Column 2 holds the output line; a row without it throws, is caught, and is
                ' marked ×.
                Preview_String = Me.PreFileList.Items(i).SubItems(2).Text.ToString
                WriteStream.WriteLine(Preview_String)
            Catch ex As Exception
                OpeResult = False
            End Try
            ' A mark from an earlier save is replaced, so it stays in the 操作结果 column.
            If Me.PreFileList.Items(i).SubItems.Count > 3 Then Me.PreFileList.Items(i).SubItems.RemoveAt(3)
            If OpeResult = True Then
                Me.PreFileList.Items(i).SubItems.Add("√")
            Else
                Me.PreFileList.Items(i).SubItems.Add("×")
            End If
        Next

        WriteStream.Flush()
        WriteStream.Close()
        Me.SaveFileLabel.Text = Me.SaveFileDialog1.FileName.ToString & " －保存成功！"
    End Sub

    Private Sub OutputPreView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.SaveFileLabel.Text = "共 " & Me.PreFileList.Items.Count.ToString & " 项记录　－预览成功！"
    End Sub
End Class
