<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RenameRunView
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
    Friend WithEvents Btn_Undo As System.Windows.Forms.Button
    Friend WithEvents Btn_Close As System.Windows.Forms.Button
    Friend WithEvents 源文件 As System.Windows.Forms.ColumnHeader
    Friend WithEvents 重命名 As System.Windows.Forms.ColumnHeader
    Friend WithEvents 新文件名 As System.Windows.Forms.ColumnHeader
    Public WithEvents PreFileList As System.Windows.Forms.ListView
    Friend WithEvents 操作结果 As System.Windows.Forms.ColumnHeader
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Btn_Undo = New System.Windows.Forms.Button
        Me.Btn_Close = New System.Windows.Forms.Button
        Me.PreFileList = New System.Windows.Forms.ListView
        Me.源文件 = New System.Windows.Forms.ColumnHeader
        Me.重命名 = New System.Windows.Forms.ColumnHeader
        Me.新文件名 = New System.Windows.Forms.ColumnHeader
        Me.操作结果 = New System.Windows.Forms.ColumnHeader
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "预览执行结果："
        '
        'Btn_Undo
        '
        Me.Btn_Undo.Location = New System.Drawing.Point(480, 524)
        Me.Btn_Undo.Name = "Btn_Undo"
        Me.Btn_Undo.Size = New System.Drawing.Size(75, 32)
        Me.Btn_Undo.TabIndex = 2
        Me.Btn_Undo.Text = "撤　消"
        '
        'Btn_Close
        '
        Me.Btn_Close.Location = New System.Drawing.Point(576, 524)
        Me.Btn_Close.Name = "Btn_Close"
        Me.Btn_Close.Size = New System.Drawing.Size(75, 32)
        Me.Btn_Close.TabIndex = 3
        Me.Btn_Close.Text = "关　闭"
        '
        'PreFileList
        '
        Me.PreFileList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.源文件, Me.重命名, Me.新文件名, Me.操作结果})
        Me.PreFileList.FullRowSelect = True
        Me.PreFileList.GridLines = True
        Me.PreFileList.HideSelection = False
        Me.PreFileList.Location = New System.Drawing.Point(12, 29)
        Me.PreFileList.Name = "PreFileList"
        Me.PreFileList.Size = New System.Drawing.Size(637, 483)
        Me.PreFileList.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.PreFileList.TabIndex = 4
        Me.PreFileList.UseCompatibleStateImageBehavior = False
        Me.PreFileList.View = System.Windows.Forms.View.Details
        '
        '源文件
        '
        Me.源文件.Text = "源文件"
        Me.源文件.Width = 376
        '
        '重命名
        '
        Me.重命名.Text = "重命名"
        Me.重命名.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.重命名.Width = 50
        '
        '新文件名
        '
        Me.新文件名.Text = "新文件名"
        Me.新文件名.Width = 145
        '
        '操作结果
        '
        Me.操作结果.Text = "操作结果"
        '
        'RenameRunView
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(663, 568)
        Me.Controls.Add(Me.PreFileList)
        Me.Controls.Add(Me.Btn_Close)
        Me.Controls.Add(Me.Btn_Undo)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(679, 607)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(679, 607)
        Me.Name = "RenameRunView"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "结果预览"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
