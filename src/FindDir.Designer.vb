<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FindDir
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。 
    '不要使用代码编辑器修改它。
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents FileType_ImageList As System.Windows.Forms.ImageList
    Friend WithEvents tvwRoot As System.Windows.Forms.TreeView
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FindDir))
        Me.tvwRoot = New System.Windows.Forms.TreeView
        Me.FileType_ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'tvwRoot
        '
        Me.tvwRoot.ImageIndex = 1
        Me.tvwRoot.ImageList = Me.FileType_ImageList
        Me.tvwRoot.Location = New System.Drawing.Point(12, 33)
        Me.tvwRoot.Name = "tvwRoot"
        Me.tvwRoot.SelectedImageIndex = 0
        Me.tvwRoot.Size = New System.Drawing.Size(544, 463)
        Me.tvwRoot.Sorted = True
        Me.tvwRoot.TabIndex = 0
        '
        'FileType_ImageList
        '
        Me.FileType_ImageList.ImageStream = CType(resources.GetObject("FileType_ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.FileType_ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.FileType_ImageList.Images.SetKeyName(0, "A1.ico")
        Me.FileType_ImageList.Images.SetKeyName(1, "folder-l.ico")
        Me.FileType_ImageList.Images.SetKeyName(2, "C.ico")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "请选择目标文件夹："
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(404, 504)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(64, 24)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "确　定"
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Location = New System.Drawing.Point(492, 504)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(64, 24)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "取　消"
        '
        'FindDir
        '
        Me.AcceptButton = Me.Button1
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.CancelButton = Me.Button2
        Me.ClientSize = New System.Drawing.Size(568, 538)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tvwRoot)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(584, 577)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(584, 577)
        Me.Name = "FindDir"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "查找目录文件夹"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
