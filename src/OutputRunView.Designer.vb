<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OutputRunView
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

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Btn_SaveAs As System.Windows.Forms.Button
    Friend WithEvents Btn_Close As System.Windows.Forms.Button
    Public WithEvents PreFileList As System.Windows.Forms.ListView
    Friend WithEvents 源文件 As System.Windows.Forms.ColumnHeader
    Friend WithEvents 转换 As System.Windows.Forms.ColumnHeader
    Friend WithEvents 输出格式 As System.Windows.Forms.ColumnHeader
    Friend WithEvents 操作结果 As System.Windows.Forms.ColumnHeader
    Friend WithEvents SaveFileLabel As System.Windows.Forms.Label
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Btn_SaveAs = New System.Windows.Forms.Button()
        Me.Btn_Close = New System.Windows.Forms.Button()
        Me.PreFileList = New System.Windows.Forms.ListView()
        Me.源文件 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.转换 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.输出格式 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.操作结果 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SaveFileLabel = New System.Windows.Forms.Label()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "预览执行结果："
        '
        'Btn_SaveAs
        '
        Me.Btn_SaveAs.Location = New System.Drawing.Point(480, 523)
        Me.Btn_SaveAs.Name = "Btn_SaveAs"
        Me.Btn_SaveAs.Size = New System.Drawing.Size(75, 32)
        Me.Btn_SaveAs.TabIndex = 2
        Me.Btn_SaveAs.Text = "另存为…"
        '
        'Btn_Close
        '
        Me.Btn_Close.Location = New System.Drawing.Point(576, 523)
        Me.Btn_Close.Name = "Btn_Close"
        Me.Btn_Close.Size = New System.Drawing.Size(75, 32)
        Me.Btn_Close.TabIndex = 3
        Me.Btn_Close.Text = "关　闭"
        '
        'PreFileList
        '
        Me.PreFileList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.源文件, Me.转换, Me.输出格式, Me.操作结果})
        Me.PreFileList.FullRowSelect = True
        Me.PreFileList.GridLines = True
        Me.PreFileList.HideSelection = False
        Me.PreFileList.Location = New System.Drawing.Point(12, 31)
        Me.PreFileList.Name = "PreFileList"
        Me.PreFileList.Size = New System.Drawing.Size(639, 486)
        Me.PreFileList.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.PreFileList.TabIndex = 5
        Me.PreFileList.UseCompatibleStateImageBehavior = False
        Me.PreFileList.View = System.Windows.Forms.View.Details
        '
        '源文件
        '
        Me.源文件.Text = "源文件"
        Me.源文件.Width = 230
        '
        '转换
        '
        Me.转换.Text = "转换"
        Me.转换.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.转换.Width = 36
        '
        '输出格式
        '
        Me.输出格式.Text = "输出格式"
        Me.输出格式.Width = 300
        '
        '操作结果
        '
        Me.操作结果.Text = "操作结果"
        '
        'SaveFileLabel
        '
        Me.SaveFileLabel.AutoSize = True
        Me.SaveFileLabel.Location = New System.Drawing.Point(120, 16)
        Me.SaveFileLabel.Name = "SaveFileLabel"
        Me.SaveFileLabel.Size = New System.Drawing.Size(0, 12)
        Me.SaveFileLabel.TabIndex = 6
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "TXT"
        Me.SaveFileDialog1.FileName = "FileList_1"
        Me.SaveFileDialog1.Filter = "文本文件|*.TXT|所有文件|*.*"
        '
        'OutputRunView
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(663, 568)
        Me.Controls.Add(Me.SaveFileLabel)
        Me.Controls.Add(Me.PreFileList)
        Me.Controls.Add(Me.Btn_Close)
        Me.Controls.Add(Me.Btn_SaveAs)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(679, 607)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(679, 607)
        Me.Name = "OutputRunView"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "结果预览"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
