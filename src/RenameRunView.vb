' Renames each listed file as soon as the form opens, then lets Undo reverse those renames.
' PreFileList rows carry the original full path in column 0 and the new name in column 2. Loading
' appends a √ or × result as column 3, which Undo reads to choose the rows it reverts.
Imports System.IO

Public Class RenameRunView

    Private Sub Btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Close.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Renaming starts in Load, before the user can act, so the form reports results rather than
    ''' asking for confirmation.
    ''' </summary>
    Private Sub RunView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim OpeResult As Boolean
        Dim FormerName, LateName As String
        Dim SrcFile As FileInfo
        For i = 0 To PreFileList.Items.Count - 1
            OpeResult = True
            FormerName = PreFileList.Items(i).SubItems(0).Text.ToString
            SrcFile = New FileInfo(FormerName.ToString)
            ' A folder path already ending in \, such as C:\, gets no second separator.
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
                ' The appended mark becomes SubItems(3), provided the row held exactly three
                ' subitems beforehand.
                If OpeResult Then
                    PreFileList.Items(i).SubItems.Add("√")
                Else
                    PreFileList.Items(i).SubItems.Add("×")
                End If
            End Try

        Next
    End Sub

    ''' <summary>
    ''' 撤消: each file that the run renamed (marked √) gets its original path back, and its mark
    ''' shows √ or × for this rename.
    ''' </summary>
    Private Sub Btn_Run_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Undo.Click
        Dim i As Integer
        Dim FormerName, LateName As String
        For i = 0 To PreFileList.Items.Count - 1
            ' Only rows whose run succeeded are reverted. Rows marked × are left alone, since
            ' their file was never moved.
            If PreFileList.Items(i).SubItems(3).Text = "√" Then
                FormerName = PreFileList.Items(i).SubItems(0).Text.ToString
                ' Path.Combine adds a separator only when needed, giving the same path the run
                ' built by hand.
                LateName = Path.Combine(New FileInfo(FormerName).DirectoryName, PreFileList.Items(i).SubItems(2).Text.ToString)
                Try
                    ' The arguments are reversed from the run, moving the file from its new name
                    ' back to the original path.
                    Rename(LateName, FormerName)
                Catch ex As Exception
                    ' On failure the mark is changed in place, so a later Undo click skips this
                    ' row.
                    PreFileList.Items(i).SubItems(3).Text = "×"
                    Beep()
                    MsgBox(ex.Message.ToString, 0, "命名错误")
                End Try
            End If
        Next
    End Sub
End Class
