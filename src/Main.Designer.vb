<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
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
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents DirectoryPath As System.Windows.Forms.TextBox
    Friend WithEvents FileList As System.Windows.Forms.ListView
    Friend WithEvents FileListViewMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents FileListViewMenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents FileListViewMenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents FileListViewMenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents FileListViewMenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents FileListViewMenuAll As System.Windows.Forms.MenuItem
    Friend WithEvents FileListViewMenuRevert As System.Windows.Forms.MenuItem
    Friend WithEvents FileListViewMenuVPaste As System.Windows.Forms.MenuItem
    Friend WithEvents FileListViewMenuCopy As System.Windows.Forms.MenuItem
    Friend WithEvents FileListViewMenuXCut As System.Windows.Forms.MenuItem
    Friend WithEvents FileListViewMenuDel As System.Windows.Forms.MenuItem
    Friend WithEvents FileListViewMenuRefresh As System.Windows.Forms.MenuItem
    Friend WithEvents FileListViewMenuView As System.Windows.Forms.MenuItem
    Friend WithEvents FileType_Small_ImageList As System.Windows.Forms.ImageList
    Friend WithEvents FileType_Large_ImageList As System.Windows.Forms.ImageList
    Friend WithEvents FileListViewMenuSelectEx As System.Windows.Forms.MenuItem
    Friend WithEvents Btn_Browser As System.Windows.Forms.Button
    Friend WithEvents UPDir As System.Windows.Forms.Button
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel2 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents Btn_Preview As System.Windows.Forms.Button
    Friend WithEvents Btn_Close As System.Windows.Forms.Button
    Friend WithEvents Btn_Run As System.Windows.Forms.Button
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents MainControlPages As System.Windows.Forms.TabControl
    Friend WithEvents Page_ModeReName As System.Windows.Forms.TabPage
    Friend WithEvents IncludeSubDir As System.Windows.Forms.CheckBox
    Friend WithEvents CharLen As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CharStart As System.Windows.Forms.DomainUpDown
    Friend WithEvents RadioButton_Char As System.Windows.Forms.RadioButton
    Friend WithEvents NumLen As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents NumStart As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents RadioButton_Shu As System.Windows.Forms.RadioButton
    Friend WithEvents NewFileNameText As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Page_OutPut As System.Windows.Forms.TabPage
    Friend WithEvents IncludeOutPutFile As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents String_Seprator As System.Windows.Forms.TextBox
    Friend WithEvents OutPutStringStyle As System.Windows.Forms.TextBox
    Friend WithEvents OutPutFileName As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Btn_SaveAs As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Page_FileReName As System.Windows.Forms.TabPage
    Friend WithEvents TB_FileRenameDownload As System.Windows.Forms.TextBox
    Friend WithEvents Bt_FileRenameDownload As System.Windows.Forms.Button
    Private WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TB_FileRenameLoad As System.Windows.Forms.TextBox
    Friend WithEvents Bt_FileRenameLoad As System.Windows.Forms.Button
    Private WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents StatusBarPanel3 As System.Windows.Forms.StatusBarPanel

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.DirectoryPath = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Btn_Browser = New System.Windows.Forms.Button
        Me.FileList = New System.Windows.Forms.ListView
        Me.FileListViewMenu = New System.Windows.Forms.ContextMenu
        Me.FileListViewMenuView = New System.Windows.Forms.MenuItem
        Me.FileListViewMenuItem1 = New System.Windows.Forms.MenuItem
        Me.FileListViewMenuItem2 = New System.Windows.Forms.MenuItem
        Me.FileListViewMenuItem3 = New System.Windows.Forms.MenuItem
        Me.FileListViewMenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.FileListViewMenuRefresh = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.FileListViewMenuXCut = New System.Windows.Forms.MenuItem
        Me.FileListViewMenuCopy = New System.Windows.Forms.MenuItem
        Me.FileListViewMenuVPaste = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.FileListViewMenuDel = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.FileListViewMenuSelectEx = New System.Windows.Forms.MenuItem
        Me.FileListViewMenuAll = New System.Windows.Forms.MenuItem
        Me.FileListViewMenuRevert = New System.Windows.Forms.MenuItem
        Me.FileType_Large_ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.FileType_Small_ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.UPDir = New System.Windows.Forms.Button
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel2 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel3 = New System.Windows.Forms.StatusBarPanel
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer
        Me.MainControlPages = New System.Windows.Forms.TabControl
        Me.Page_ModeReName = New System.Windows.Forms.TabPage
        Me.IncludeSubDir = New System.Windows.Forms.CheckBox
        Me.CharLen = New System.Windows.Forms.NumericUpDown
        Me.Label7 = New System.Windows.Forms.Label
        Me.CharStart = New System.Windows.Forms.DomainUpDown
        Me.RadioButton_Char = New System.Windows.Forms.RadioButton
        Me.NumLen = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.NumStart = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.RadioButton_Shu = New System.Windows.Forms.RadioButton
        Me.NewFileNameText = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Page_FileReName = New System.Windows.Forms.TabPage
        Me.TB_FileRenameLoad = New System.Windows.Forms.TextBox
        Me.Bt_FileRenameLoad = New System.Windows.Forms.Button
        Me.Label12 = New System.Windows.Forms.Label
        Me.TB_FileRenameDownload = New System.Windows.Forms.TextBox
        Me.Bt_FileRenameDownload = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.Page_OutPut = New System.Windows.Forms.TabPage
        Me.IncludeOutPutFile = New System.Windows.Forms.CheckBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.String_Seprator = New System.Windows.Forms.TextBox
        Me.OutPutStringStyle = New System.Windows.Forms.TextBox
        Me.OutPutFileName = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Btn_SaveAs = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Btn_Preview = New System.Windows.Forms.Button
        Me.Btn_Run = New System.Windows.Forms.Button
        Me.Btn_Close = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.MainControlPages.SuspendLayout()
        Me.Page_ModeReName.SuspendLayout()
        CType(Me.CharLen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumLen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumStart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Page_FileReName.SuspendLayout()
        Me.Page_OutPut.SuspendLayout()
        Me.SuspendLayout()
        '
        'DirectoryPath
        '
        Me.DirectoryPath.Location = New System.Drawing.Point(6, 26)
        Me.DirectoryPath.Name = "DirectoryPath"
        Me.DirectoryPath.Size = New System.Drawing.Size(674, 21)
        Me.DirectoryPath.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "请选择目标文件夹："
        '
        'Btn_Browser
        '
        Me.Btn_Browser.Location = New System.Drawing.Point(723, 24)
        Me.Btn_Browser.Name = "Btn_Browser"
        Me.Btn_Browser.Size = New System.Drawing.Size(64, 23)
        Me.Btn_Browser.TabIndex = 2
        Me.Btn_Browser.Text = "浏览"
        '
        'FileList
        '
        Me.FileList.ContextMenu = Me.FileListViewMenu
        Me.FileList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FileList.HideSelection = False
        Me.FileList.LargeImageList = Me.FileType_Large_ImageList
        Me.FileList.Location = New System.Drawing.Point(5, 5)
        Me.FileList.Name = "FileList"
        Me.FileList.Size = New System.Drawing.Size(789, 271)
        Me.FileList.SmallImageList = Me.FileType_Small_ImageList
        Me.FileList.TabIndex = 14
        Me.FileList.UseCompatibleStateImageBehavior = False
        Me.FileList.View = System.Windows.Forms.View.List
        '
        'FileListViewMenu
        '
        Me.FileListViewMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.FileListViewMenuView, Me.MenuItem10, Me.FileListViewMenuRefresh, Me.MenuItem1, Me.FileListViewMenuXCut, Me.FileListViewMenuCopy, Me.FileListViewMenuVPaste, Me.MenuItem9, Me.FileListViewMenuDel, Me.MenuItem4, Me.FileListViewMenuSelectEx, Me.FileListViewMenuAll, Me.FileListViewMenuRevert})
        '
        'FileListViewMenuView
        '
        Me.FileListViewMenuView.Index = 0
        Me.FileListViewMenuView.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.FileListViewMenuItem1, Me.FileListViewMenuItem2, Me.FileListViewMenuItem3, Me.FileListViewMenuItem4})
        Me.FileListViewMenuView.Text = "查　看　(&V)"
        '
        'FileListViewMenuItem1
        '
        Me.FileListViewMenuItem1.Index = 0
        Me.FileListViewMenuItem1.Text = "平　铺　(&S)"
        '
        'FileListViewMenuItem2
        '
        Me.FileListViewMenuItem2.Index = 1
        Me.FileListViewMenuItem2.Text = "图　标　(&N)"
        '
        'FileListViewMenuItem3
        '
        Me.FileListViewMenuItem3.Index = 2
        Me.FileListViewMenuItem3.Text = "列　表　(&L)"
        '
        'FileListViewMenuItem4
        '
        Me.FileListViewMenuItem4.Index = 3
        Me.FileListViewMenuItem4.Text = "详细信息(&D)"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 1
        Me.MenuItem10.Text = "-"
        '
        'FileListViewMenuRefresh
        '
        Me.FileListViewMenuRefresh.Index = 2
        Me.FileListViewMenuRefresh.Shortcut = System.Windows.Forms.Shortcut.F5
        Me.FileListViewMenuRefresh.Text = "刷　新　(&R)"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 3
        Me.MenuItem1.Text = "-"
        '
        'FileListViewMenuXCut
        '
        Me.FileListViewMenuXCut.Enabled = False
        Me.FileListViewMenuXCut.Index = 4
        Me.FileListViewMenuXCut.Shortcut = System.Windows.Forms.Shortcut.CtrlX
        Me.FileListViewMenuXCut.Text = "剪　切　(&X)"
        '
        'FileListViewMenuCopy
        '
        Me.FileListViewMenuCopy.Enabled = False
        Me.FileListViewMenuCopy.Index = 5
        Me.FileListViewMenuCopy.Shortcut = System.Windows.Forms.Shortcut.CtrlC
        Me.FileListViewMenuCopy.Text = "复　制　(&C)"
        '
        'FileListViewMenuVPaste
        '
        Me.FileListViewMenuVPaste.Enabled = False
        Me.FileListViewMenuVPaste.Index = 6
        Me.FileListViewMenuVPaste.Shortcut = System.Windows.Forms.Shortcut.CtrlV
        Me.FileListViewMenuVPaste.Text = "粘　贴　(&V)"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 7
        Me.MenuItem9.Text = "-"
        '
        'FileListViewMenuDel
        '
        Me.FileListViewMenuDel.Enabled = False
        Me.FileListViewMenuDel.Index = 8
        Me.FileListViewMenuDel.Text = "删　除　(&D)"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 9
        Me.MenuItem4.Text = "-"
        '
        'FileListViewMenuSelectEx
        '
        Me.FileListViewMenuSelectEx.Index = 10
        Me.FileListViewMenuSelectEx.Text = "按 文件类型...(&L)"
        '
        'FileListViewMenuAll
        '
        Me.FileListViewMenuAll.Index = 11
        Me.FileListViewMenuAll.Shortcut = System.Windows.Forms.Shortcut.CtrlA
        Me.FileListViewMenuAll.Text = "全　选　(&A)"
        '
        'FileListViewMenuRevert
        '
        Me.FileListViewMenuRevert.Index = 12
        Me.FileListViewMenuRevert.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftA
        Me.FileListViewMenuRevert.Text = "反　选"
        '
        'FileType_Large_ImageList
        '
        Me.FileType_Large_ImageList.ImageStream = CType(resources.GetObject("FileType_Large_ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.FileType_Large_ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.FileType_Large_ImageList.Images.SetKeyName(0, "folder-l.ico")
        Me.FileType_Large_ImageList.Images.SetKeyName(1, "C.ico")
        '
        'FileType_Small_ImageList
        '
        Me.FileType_Small_ImageList.ImageStream = CType(resources.GetObject("FileType_Small_ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.FileType_Small_ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.FileType_Small_ImageList.Images.SetKeyName(0, "folder-l.ico")
        Me.FileType_Small_ImageList.Images.SetKeyName(1, "C.ico")
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "TXT"
        Me.SaveFileDialog1.FileName = "FileList_1"
        Me.SaveFileDialog1.Filter = "文本文件|*.TXT|所有文件|*.*"
        '
        'UPDir
        '
        Me.UPDir.Location = New System.Drawing.Point(693, 24)
        Me.UPDir.Name = "UPDir"
        Me.UPDir.Size = New System.Drawing.Size(24, 23)
        Me.UPDir.TabIndex = 15
        Me.UPDir.Text = "↑"
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 599)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1, Me.StatusBarPanel2, Me.StatusBarPanel3})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(799, 22)
        Me.StatusBar1.SizingGrip = False
        Me.StatusBar1.TabIndex = 16
        '
        'StatusBarPanel1
        '
        Me.StatusBarPanel1.Icon = CType(resources.GetObject("StatusBarPanel1.Icon"), System.Drawing.Icon)
        Me.StatusBarPanel1.Name = "StatusBarPanel1"
        Me.StatusBarPanel1.Text = "蓝天工作室 （张三出品）"
        Me.StatusBarPanel1.Width = 200
        '
        'StatusBarPanel2
        '
        Me.StatusBarPanel2.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanel2.Name = "StatusBarPanel2"
        Me.StatusBarPanel2.Width = 499
        '
        'StatusBarPanel3
        '
        Me.StatusBarPanel3.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.StatusBarPanel3.Name = "StatusBarPanel3"
        Me.StatusBarPanel3.Text = "青山中学"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.DirectoryPath)
        Me.SplitContainer1.Panel1.Controls.Add(Me.UPDir)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Btn_Browser)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(799, 599)
        Me.SplitContainer1.SplitterDistance = 57
        Me.SplitContainer1.TabIndex = 17
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.FileList)
        Me.SplitContainer2.Panel1.Padding = New System.Windows.Forms.Padding(5)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitContainer3)
        Me.SplitContainer2.Size = New System.Drawing.Size(799, 538)
        Me.SplitContainer2.SplitterDistance = 281
        Me.SplitContainer2.TabIndex = 0
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Name = "SplitContainer3"
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.MainControlPages)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.Btn_Preview)
        Me.SplitContainer3.Panel2.Controls.Add(Me.Btn_Run)
        Me.SplitContainer3.Panel2.Controls.Add(Me.Btn_Close)
        Me.SplitContainer3.Size = New System.Drawing.Size(799, 253)
        Me.SplitContainer3.SplitterDistance = 697
        Me.SplitContainer3.TabIndex = 19
        '
        'MainControlPages
        '
        Me.MainControlPages.Controls.Add(Me.Page_ModeReName)
        Me.MainControlPages.Controls.Add(Me.Page_FileReName)
        Me.MainControlPages.Controls.Add(Me.Page_OutPut)
        Me.MainControlPages.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainControlPages.Location = New System.Drawing.Point(0, 0)
        Me.MainControlPages.Name = "MainControlPages"
        Me.MainControlPages.SelectedIndex = 0
        Me.MainControlPages.Size = New System.Drawing.Size(697, 253)
        Me.MainControlPages.TabIndex = 19
        '
        'Page_ModeReName
        '
        Me.Page_ModeReName.Controls.Add(Me.IncludeSubDir)
        Me.Page_ModeReName.Controls.Add(Me.CharLen)
        Me.Page_ModeReName.Controls.Add(Me.Label7)
        Me.Page_ModeReName.Controls.Add(Me.CharStart)
        Me.Page_ModeReName.Controls.Add(Me.RadioButton_Char)
        Me.Page_ModeReName.Controls.Add(Me.NumLen)
        Me.Page_ModeReName.Controls.Add(Me.Label6)
        Me.Page_ModeReName.Controls.Add(Me.Label5)
        Me.Page_ModeReName.Controls.Add(Me.NumStart)
        Me.Page_ModeReName.Controls.Add(Me.Label4)
        Me.Page_ModeReName.Controls.Add(Me.RadioButton_Shu)
        Me.Page_ModeReName.Controls.Add(Me.NewFileNameText)
        Me.Page_ModeReName.Controls.Add(Me.Label3)
        Me.Page_ModeReName.Location = New System.Drawing.Point(4, 22)
        Me.Page_ModeReName.Name = "Page_ModeReName"
        Me.Page_ModeReName.Size = New System.Drawing.Size(689, 227)
        Me.Page_ModeReName.TabIndex = 0
        Me.Page_ModeReName.Text = "自动模式更名"
        '
        'IncludeSubDir
        '
        Me.IncludeSubDir.Location = New System.Drawing.Point(18, 194)
        Me.IncludeSubDir.Name = "IncludeSubDir"
        Me.IncludeSubDir.Size = New System.Drawing.Size(104, 24)
        Me.IncludeSubDir.TabIndex = 34
        Me.IncludeSubDir.Text = "显示子文件夹"
        '
        'CharLen
        '
        Me.CharLen.Location = New System.Drawing.Point(280, 138)
        Me.CharLen.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.CharLen.Name = "CharLen"
        Me.CharLen.Size = New System.Drawing.Size(56, 21)
        Me.CharLen.TabIndex = 33
        Me.CharLen.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(192, 141)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(89, 12)
        Me.Label7.TabIndex = 32
        Me.Label7.Text = "开始　　长度："
        '
        'CharStart
        '
        Me.CharStart.Items.Add("A")
        Me.CharStart.Items.Add("B")
        Me.CharStart.Items.Add("C")
        Me.CharStart.Items.Add("D")
        Me.CharStart.Items.Add("E")
        Me.CharStart.Items.Add("F")
        Me.CharStart.Items.Add("G")
        Me.CharStart.Items.Add("H")
        Me.CharStart.Items.Add("I")
        Me.CharStart.Items.Add("J")
        Me.CharStart.Items.Add("K")
        Me.CharStart.Items.Add("L")
        Me.CharStart.Items.Add("M")
        Me.CharStart.Items.Add("N")
        Me.CharStart.Items.Add("O")
        Me.CharStart.Items.Add("P")
        Me.CharStart.Items.Add("Q")
        Me.CharStart.Items.Add("R")
        Me.CharStart.Items.Add("S")
        Me.CharStart.Items.Add("T")
        Me.CharStart.Items.Add("U")
        Me.CharStart.Items.Add("V")
        Me.CharStart.Items.Add("W")
        Me.CharStart.Items.Add("X")
        Me.CharStart.Items.Add("Y")
        Me.CharStart.Items.Add("Z")
        Me.CharStart.Location = New System.Drawing.Point(136, 138)
        Me.CharStart.Name = "CharStart"
        Me.CharStart.ReadOnly = True
        Me.CharStart.Size = New System.Drawing.Size(56, 21)
        Me.CharStart.Sorted = True
        Me.CharStart.TabIndex = 31
        Me.CharStart.Text = "A"
        '
        'RadioButton_Char
        '
        Me.RadioButton_Char.Location = New System.Drawing.Point(24, 136)
        Me.RadioButton_Char.Name = "RadioButton_Char"
        Me.RadioButton_Char.Size = New System.Drawing.Size(120, 24)
        Me.RadioButton_Char.TabIndex = 27
        Me.RadioButton_Char.Text = "字母 (&R)：　从"
        '
        'NumLen
        '
        Me.NumLen.Location = New System.Drawing.Point(280, 104)
        Me.NumLen.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumLen.Name = "NumLen"
        Me.NumLen.Size = New System.Drawing.Size(56, 21)
        Me.NumLen.TabIndex = 26
        Me.NumLen.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(192, 107)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(89, 12)
        Me.Label6.TabIndex = 25
        Me.Label6.Text = "开始　　长度："
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(16, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(71, 12)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "通配符(*)："
        '
        'NumStart
        '
        Me.NumStart.Location = New System.Drawing.Point(136, 104)
        Me.NumStart.Maximum = New Decimal(New Integer() {100000000, 0, 0, 0})
        Me.NumStart.Name = "NumStart"
        Me.NumStart.Size = New System.Drawing.Size(56, 21)
        Me.NumStart.TabIndex = 22
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(89, 12)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "新文件名模板："
        '
        'RadioButton_Shu
        '
        Me.RadioButton_Shu.Checked = True
        Me.RadioButton_Shu.Location = New System.Drawing.Point(24, 102)
        Me.RadioButton_Shu.Name = "RadioButton_Shu"
        Me.RadioButton_Shu.Size = New System.Drawing.Size(120, 24)
        Me.RadioButton_Shu.TabIndex = 18
        Me.RadioButton_Shu.TabStop = True
        Me.RadioButton_Shu.Text = "数字 (&F)：　从"
        '
        'NewFileNameText
        '
        Me.NewFileNameText.Location = New System.Drawing.Point(112, 24)
        Me.NewFileNameText.Name = "NewFileNameText"
        Me.NewFileNameText.Size = New System.Drawing.Size(542, 21)
        Me.NewFileNameText.TabIndex = 17
        Me.NewFileNameText.Text = "File_(name,1,256)_(*).(?)"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(110, 52)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(550, 32)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "例如：File(*)name.Mp3，(?)表示不更改扩展名，(Name,m,n)表示原主文件名从m位置起n个字符。"
        '
        'Page_FileReName
        '
        Me.Page_FileReName.Controls.Add(Me.TB_FileRenameLoad)
        Me.Page_FileReName.Controls.Add(Me.Bt_FileRenameLoad)
        Me.Page_FileReName.Controls.Add(Me.Label12)
        Me.Page_FileReName.Controls.Add(Me.TB_FileRenameDownload)
        Me.Page_FileReName.Controls.Add(Me.Bt_FileRenameDownload)
        Me.Page_FileReName.Controls.Add(Me.Label8)
        Me.Page_FileReName.Location = New System.Drawing.Point(4, 22)
        Me.Page_FileReName.Name = "Page_FileReName"
        Me.Page_FileReName.Size = New System.Drawing.Size(689, 227)
        Me.Page_FileReName.TabIndex = 2
        Me.Page_FileReName.Text = "文件列表更名"
        Me.Page_FileReName.UseVisualStyleBackColor = True
        '
        'TB_FileRenameLoad
        '
        Me.TB_FileRenameLoad.Enabled = False
        Me.TB_FileRenameLoad.Location = New System.Drawing.Point(21, 125)
        Me.TB_FileRenameLoad.Name = "TB_FileRenameLoad"
        Me.TB_FileRenameLoad.ReadOnly = True
        Me.TB_FileRenameLoad.Size = New System.Drawing.Size(585, 21)
        Me.TB_FileRenameLoad.TabIndex = 7
        '
        'Bt_FileRenameLoad
        '
        Me.Bt_FileRenameLoad.Location = New System.Drawing.Point(612, 123)
        Me.Bt_FileRenameLoad.Name = "Bt_FileRenameLoad"
        Me.Bt_FileRenameLoad.Size = New System.Drawing.Size(64, 23)
        Me.Bt_FileRenameLoad.TabIndex = 9
        Me.Bt_FileRenameLoad.Text = "加  载"
        '
        'Label12
        '
        Me.Label12.CausesValidation = False
        Me.Label12.Location = New System.Drawing.Point(19, 100)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(375, 18)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "加载更名模板文件："
        '
        'TB_FileRenameDownload
        '
        Me.TB_FileRenameDownload.Enabled = False
        Me.TB_FileRenameDownload.Location = New System.Drawing.Point(21, 53)
        Me.TB_FileRenameDownload.Name = "TB_FileRenameDownload"
        Me.TB_FileRenameDownload.ReadOnly = True
        Me.TB_FileRenameDownload.Size = New System.Drawing.Size(585, 21)
        Me.TB_FileRenameDownload.TabIndex = 4
        '
        'Bt_FileRenameDownload
        '
        Me.Bt_FileRenameDownload.Location = New System.Drawing.Point(612, 51)
        Me.Bt_FileRenameDownload.Name = "Bt_FileRenameDownload"
        Me.Bt_FileRenameDownload.Size = New System.Drawing.Size(64, 23)
        Me.Bt_FileRenameDownload.TabIndex = 6
        Me.Bt_FileRenameDownload.Text = "下  载"
        '
        'Label8
        '
        Me.Label8.CausesValidation = False
        Me.Label8.Location = New System.Drawing.Point(19, 28)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(375, 18)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "从上面窗口中选择要更名的文件，然后下载更名模板文件："
        '
        'Page_OutPut
        '
        Me.Page_OutPut.Controls.Add(Me.IncludeOutPutFile)
        Me.Page_OutPut.Controls.Add(Me.Label11)
        Me.Page_OutPut.Controls.Add(Me.String_Seprator)
        Me.Page_OutPut.Controls.Add(Me.OutPutStringStyle)
        Me.Page_OutPut.Controls.Add(Me.OutPutFileName)
        Me.Page_OutPut.Controls.Add(Me.Label10)
        Me.Page_OutPut.Controls.Add(Me.Label9)
        Me.Page_OutPut.Controls.Add(Me.Btn_SaveAs)
        Me.Page_OutPut.Controls.Add(Me.Label2)
        Me.Page_OutPut.Location = New System.Drawing.Point(4, 22)
        Me.Page_OutPut.Name = "Page_OutPut"
        Me.Page_OutPut.Size = New System.Drawing.Size(689, 227)
        Me.Page_OutPut.TabIndex = 1
        Me.Page_OutPut.Text = "列表格式化输出"
        '
        'IncludeOutPutFile
        '
        Me.IncludeOutPutFile.Location = New System.Drawing.Point(24, 162)
        Me.IncludeOutPutFile.Name = "IncludeOutPutFile"
        Me.IncludeOutPutFile.Size = New System.Drawing.Size(16, 24)
        Me.IncludeOutPutFile.TabIndex = 12
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(16, 91)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(155, 12)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "更改文件目录分割符""\""为："
        '
        'String_Seprator
        '
        Me.String_Seprator.Location = New System.Drawing.Point(176, 88)
        Me.String_Seprator.Name = "String_Seprator"
        Me.String_Seprator.Size = New System.Drawing.Size(40, 21)
        Me.String_Seprator.TabIndex = 7
        Me.String_Seprator.Text = "/"
        '
        'OutPutStringStyle
        '
        Me.OutPutStringStyle.Location = New System.Drawing.Point(112, 13)
        Me.OutPutStringStyle.Name = "OutPutStringStyle"
        Me.OutPutStringStyle.Size = New System.Drawing.Size(547, 21)
        Me.OutPutStringStyle.TabIndex = 5
        Me.OutPutStringStyle.Text = "http://192.168.1.3/[Pdir]/[FileName]"
        '
        'OutPutFileName
        '
        Me.OutPutFileName.Enabled = False
        Me.OutPutFileName.Location = New System.Drawing.Point(48, 164)
        Me.OutPutFileName.Name = "OutPutFileName"
        Me.OutPutFileName.ReadOnly = True
        Me.OutPutFileName.Size = New System.Drawing.Size(541, 21)
        Me.OutPutFileName.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(64, 48)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(595, 32)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "说明：[Pdir] 表示当前文件至所选择目录的完整路径，[FileName] 表示当前文件全名"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(16, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(89, 12)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "输出样式模板："
        '
        'Btn_SaveAs
        '
        Me.Btn_SaveAs.Enabled = False
        Me.Btn_SaveAs.Location = New System.Drawing.Point(595, 162)
        Me.Btn_SaveAs.Name = "Btn_SaveAs"
        Me.Btn_SaveAs.Size = New System.Drawing.Size(64, 23)
        Me.Btn_SaveAs.TabIndex = 3
        Me.Btn_SaveAs.Text = "浏  览"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 139)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(149, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "保存所有输出列表到文件："
        '
        'Btn_Preview
        '
        Me.Btn_Preview.Enabled = False
        Me.Btn_Preview.Location = New System.Drawing.Point(11, 64)
        Me.Btn_Preview.Name = "Btn_Preview"
        Me.Btn_Preview.Size = New System.Drawing.Size(75, 32)
        Me.Btn_Preview.TabIndex = 18
        Me.Btn_Preview.Text = "预　览"
        '
        'Btn_Run
        '
        Me.Btn_Run.Enabled = False
        Me.Btn_Run.Location = New System.Drawing.Point(11, 113)
        Me.Btn_Run.Name = "Btn_Run"
        Me.Btn_Run.Size = New System.Drawing.Size(75, 32)
        Me.Btn_Run.TabIndex = 14
        Me.Btn_Run.Text = "执　行"
        '
        'Btn_Close
        '
        Me.Btn_Close.Location = New System.Drawing.Point(11, 164)
        Me.Btn_Close.Name = "Btn_Close"
        Me.Btn_Close.Size = New System.Drawing.Size(75, 32)
        Me.Btn_Close.TabIndex = 15
        Me.Btn_Close.Text = "关　闭"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        Me.OpenFileDialog1.Filter = "*.xls|*.xlsx"
        '
        'Main
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(799, 621)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.StatusBar1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(815, 660)
        Me.Name = "Main"
        Me.Text = "文件更名＆URL路径转换（张三出品）V:2.1"
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        Me.MainControlPages.ResumeLayout(False)
        Me.Page_ModeReName.ResumeLayout(False)
        Me.Page_ModeReName.PerformLayout()
        CType(Me.CharLen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumLen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumStart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Page_FileReName.ResumeLayout(False)
        Me.Page_FileReName.PerformLayout()
        Me.Page_OutPut.ResumeLayout(False)
        Me.Page_OutPut.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
