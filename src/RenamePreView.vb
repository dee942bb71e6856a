' Renames each file listed in PreFileList within its own folder when Run is clicked, taking the
' full current path from column 0 and the new name from column 2. A failed rename beeps and shows
' its error, but the loop still moves on to the next row.
Imports System.IO

Public Class RenamePreView

    Private Sub Btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Close.Click
        Me.Close()
    End Sub

    Private Sub Btn_Run_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Run.Click
        Dim i As Integer
        Dim OpeResult As Boolean
        Dim FormerName, LateName As String
        Dim SrcFile As FileInfo
        For i = 0 To PreFileList.Items.Count - 1
            OpeResult = True
            FormerName = PreFileList.Items(i).SubItems(0).Text.ToString
            SrcFile = New FileInfo(FormerName.ToString)
            ' A root folder such as C:\ already ends in a separator, so C:\a.txt with new name
            ' b.txt gives C:\b.txt, while D:\docs\a.txt gives D:\docs + \ + b.txt.
            If Microsoft.VisualBasic.Right(SrcFile.DirectoryName.ToString, 1) = "\" Then
                LateName = SrcFile.DirectoryName.ToString + PreFileList.Items(i).SubItems(2).Text.ToString
            Else
                LateName = SrcFile.DirectoryName.ToString + "\" + PreFileList.Items(i).SubItems(2).Text.ToString

            End If
            Try
                Rename(FormerName, LateName)
            Catch ex As Exception
                OpeResult = False
                Beep()
                MsgBox(ex.Message.ToString, 0, "命名错误")
            Finally
                ' Finally runs on both outcomes, so every row gets exactly one new √ or × subitem
                ' per click.
                If OpeResult Then
                    PreFileList.Items(i).SubItems.Add("√")
                Else
                    PreFileList.Items(i).SubItems.Add("×")
                End If
            End Try

        Next
    End Sub
End Class
