''' <summary>
''' Writes the third-column text of each row in PreFileList to a text file, one line per row, and
''' adds a √ or × mark as a fourth subitem showing whether that row was written. On load, the path
''' is taken from SaveFileLabel and the rows are appended to that file. Save As rewrites the rows to
''' a file chosen in a dialog. SaveFileLabel holds the path on entry and a status message
''' afterwards.
''' </summary>
Public Class OutputRunView
    Private Sub Btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Close.Click
        Me.Close()
    End Sub

    Private Sub RunView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With an empty path nothing is written and no rows get a mark.
        If Me.SaveFileLabel.Text.ToString = "" Then
            Beep()
            MsgBox("文件名不能为空！", MsgBoxStyle.Information, "错误提示")
            Me.SaveFileLabel.Text = "无文件名，保存失败！请尝试另存。"
            Exit Sub
        End If

        Dim WriteStream As IO.StreamWriter
        ' AppendText keeps the file's existing lines and adds new rows after them, creating the
        ' file if it is absent.
        WriteStream = IO.File.AppendText(Me.SaveFileLabel.Text.ToString)

        Dim i As Integer
        Dim OpeResult As Boolean
        Dim Preview_String As String
        For i = 0 To Me.PreFileList.Items.Count - 1
            OpeResult = True
            Try
                ' A row with fewer than three subitems throws here, so it is marked × and the loop
                ' goes on to the next row.
                Preview_String = Me.PreFileList.Items(i).SubItems(2).Text.ToString
                WriteStream.WriteLine(Preview_String)
            Catch ex As Exception
                OpeResult = False
            End Try
            If OpeResult = True Then
                Me.PreFileList.Items(i).SubItems.Add("√")
            Else
                Me.PreFileList.Items(i).SubItems.Add("×")
            End If
        Next

        WriteStream.Flush()
        WriteStream.Close()
        ' The path stays at the front of the label, for example "out.txt －保存成功！".
        Me.SaveFileLabel.Text &= " －保存成功！"
    End Sub

    ''' <summary>
    ''' Btn_SaveAs, not a run button, is handled here.
    ''' </summary>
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
                Preview_String = Me.PreFileList.Items(i).SubItems(2).Text.ToString
                WriteStream.WriteLine(Preview_String)
            Catch ex As Exception
                OpeResult = False
            End Try
            ' A mark from the save on opening is replaced, so it stays in the 操作结果 column.
            If Me.PreFileList.Items(i).SubItems.Count > 3 Then Me.PreFileList.Items(i).SubItems.RemoveAt(3)
            If OpeResult = True Then
                Me.PreFileList.Items(i).SubItems.Add("√")
            Else
                Me.PreFileList.Items(i).SubItems.Add("×")
            End If
        Next

        WriteStream.Flush()
        WriteStream.Close()
        Me.SaveFileLabel.Text = Me.SaveFileDialog1.FileName.ToString & " －另存成功！"
    End Sub
End Class
