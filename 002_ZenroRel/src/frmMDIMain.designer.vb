Partial Class frmMDIMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMDIMain))
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("接收传真", 8, 8)
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("垃圾箱", 6, 6)
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("收件箱", 7, 7, New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2})
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("等待上传", 1, 1)
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("已经上传", 2, 2)
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("发送成功", 3, 3)
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("发送失败", 4, 4)
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("群发", 5, 5)
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("发件箱", 0, 0, New System.Windows.Forms.TreeNode() {TreeNode4, TreeNode5, TreeNode6, TreeNode7, TreeNode8})
        Me.MenuStrip = New System.Windows.Forms.MenuStrip
        Me.FileMainMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.FileNewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItemRdLogin = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemexit = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewMainMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.ViewZoomInToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewZoomOutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewFitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewFullSizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewOpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.ViewRefreshToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToobarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LargeIconToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SmallIconToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolSignFaxStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiSmartPrint = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiSetup = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
        Me.SendRecvItem = New System.Windows.Forms.ToolStripMenuItem
        Me.个人信息ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SetMainMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.SetRecvMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SetBlackMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SetMailboxMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiCost = New System.Windows.Forms.ToolStripMenuItem
        Me.通讯录ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemproserver = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpMainMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpTocToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.HelpAboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.OpenToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.StatusStrip = New System.Windows.Forms.StatusStrip
        Me.tssStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.tssUserName = New System.Windows.Forms.ToolStripStatusLabel
        Me.tssFaxNum = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnOpenImage = New System.Windows.Forms.Button
        Me.btnNormal = New System.Windows.Forms.Button
        Me.btnFit = New System.Windows.Forms.Button
        Me.Splitter3 = New System.Windows.Forms.Splitter
        Me.ContextMenulist = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.StripMenuItemdel = New System.Windows.Forms.ToolStripMenuItem
        Me.StripMenuItemRet = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StripMenuItemRef = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemDropDel = New System.Windows.Forms.ToolStripMenuItem
        Me.添加备注ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.Splitter2 = New System.Windows.Forms.Splitter
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.tvwMain = New System.Windows.Forms.TreeView
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.Label3 = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.wbAd = New System.Windows.Forms.WebBrowser
        Me.lblAd = New System.Windows.Forms.Label
        Me.pbAd = New System.Windows.Forms.PictureBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ColorDialog2 = New System.Windows.Forms.ColorDialog
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStripicon = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MuntIconReturn = New System.Windows.Forms.ToolStripMenuItem
        Me.menuItemExit = New System.Windows.Forms.ToolStripMenuItem
        Me.lblFaxInfo = New System.Windows.Forms.Label
        Me.lblFileInfo = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.listView1 = New System.Windows.Forms.ListView
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnPrevious = New System.Windows.Forms.Button
        Me.btnZoomIn = New System.Windows.Forms.Button
        Me.btnZoomOut = New System.Windows.Forms.Button
        Me.cboFrameNo = New System.Windows.Forms.ComboBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Butret90 = New System.Windows.Forms.Button
        Me.Butret180 = New System.Windows.Forms.Button
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.lblNoImage = New System.Windows.Forms.Label
        Me.picImage = New System.Windows.Forms.PictureBox
        Me.WebBrowser2 = New System.Windows.Forms.WebBrowser
        Me.bgwSmartPrinter = New System.ComponentModel.BackgroundWorker
        Me.tmrU = New System.Windows.Forms.Timer(Me.components)
        Me.bgwDelFiles = New System.ComponentModel.BackgroundWorker
        Me.MenuStrip.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.ContextMenulist.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.pbAd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStripicon.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.picImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.BackColor = System.Drawing.SystemColors.Control
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMainMenu, Me.ViewMainMenu, Me.ToolsMenu, Me.SetMainMenuItem, Me.HelpMainMenu})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(924, 24)
        Me.MenuStrip.TabIndex = 5
        Me.MenuStrip.Text = "MenuStrip"
        '
        'FileMainMenu
        '
        Me.FileMainMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileNewToolStripMenuItem, Me.ToolStripSeparator5, Me.ToolStripMenuItemRdLogin, Me.ToolStripMenuItemexit})
        Me.FileMainMenu.ImageTransparentColor = System.Drawing.SystemColors.ActiveBorder
        Me.FileMainMenu.Name = "FileMainMenu"
        Me.FileMainMenu.Size = New System.Drawing.Size(59, 20)
        Me.FileMainMenu.Text = "文件(&F)"
        '
        'FileNewToolStripMenuItem
        '
        Me.FileNewToolStripMenuItem.Image = CType(resources.GetObject("FileNewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FileNewToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.FileNewToolStripMenuItem.Name = "FileNewToolStripMenuItem"
        Me.FileNewToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.FileNewToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.FileNewToolStripMenuItem.Text = "发送传真(&N)"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(174, 6)
        '
        'ToolStripMenuItemRdLogin
        '
        Me.ToolStripMenuItemRdLogin.Name = "ToolStripMenuItemRdLogin"
        Me.ToolStripMenuItemRdLogin.Size = New System.Drawing.Size(177, 22)
        Me.ToolStripMenuItemRdLogin.Text = "注销(&Z)"
        Me.ToolStripMenuItemRdLogin.Visible = False
        '
        'ToolStripMenuItemexit
        '
        Me.ToolStripMenuItemexit.Name = "ToolStripMenuItemexit"
        Me.ToolStripMenuItemexit.Size = New System.Drawing.Size(177, 22)
        Me.ToolStripMenuItemexit.Text = "退出(&X)"
        '
        'ViewMainMenu
        '
        Me.ViewMainMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator10, Me.ViewZoomInToolStripMenuItem, Me.ViewZoomOutToolStripMenuItem, Me.ViewFitToolStripMenuItem, Me.ViewFullSizeToolStripMenuItem, Me.ViewOpenToolStripMenuItem, Me.ToolStripSeparator11, Me.ViewRefreshToolStripMenuItem, Me.ToobarToolStripMenuItem})
        Me.ViewMainMenu.Name = "ViewMainMenu"
        Me.ViewMainMenu.Size = New System.Drawing.Size(59, 20)
        Me.ViewMainMenu.Text = "查看(&V)"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(133, 6)
        '
        'ViewZoomInToolStripMenuItem
        '
        Me.ViewZoomInToolStripMenuItem.Name = "ViewZoomInToolStripMenuItem"
        Me.ViewZoomInToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.ViewZoomInToolStripMenuItem.Text = "放大(&I)"
        '
        'ViewZoomOutToolStripMenuItem
        '
        Me.ViewZoomOutToolStripMenuItem.Name = "ViewZoomOutToolStripMenuItem"
        Me.ViewZoomOutToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.ViewZoomOutToolStripMenuItem.Text = "缩小(&O)"
        '
        'ViewFitToolStripMenuItem
        '
        Me.ViewFitToolStripMenuItem.Name = "ViewFitToolStripMenuItem"
        Me.ViewFitToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.ViewFitToolStripMenuItem.Text = "适合图像(&F)"
        '
        'ViewFullSizeToolStripMenuItem
        '
        Me.ViewFullSizeToolStripMenuItem.Name = "ViewFullSizeToolStripMenuItem"
        Me.ViewFullSizeToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.ViewFullSizeToolStripMenuItem.Text = "原始大小(&A)"
        '
        'ViewOpenToolStripMenuItem
        '
        Me.ViewOpenToolStripMenuItem.Name = "ViewOpenToolStripMenuItem"
        Me.ViewOpenToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.ViewOpenToolStripMenuItem.Text = "图像浏览(&B)"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(133, 6)
        '
        'ViewRefreshToolStripMenuItem
        '
        Me.ViewRefreshToolStripMenuItem.Name = "ViewRefreshToolStripMenuItem"
        Me.ViewRefreshToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.ViewRefreshToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.ViewRefreshToolStripMenuItem.Text = "刷新(&R)"
        '
        'ToobarToolStripMenuItem
        '
        Me.ToobarToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LargeIconToolStripMenuItem, Me.SmallIconToolStripMenuItem})
        Me.ToobarToolStripMenuItem.Name = "ToobarToolStripMenuItem"
        Me.ToobarToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.ToobarToolStripMenuItem.Text = "工具栏(&T)"
        '
        'LargeIconToolStripMenuItem
        '
        Me.LargeIconToolStripMenuItem.Name = "LargeIconToolStripMenuItem"
        Me.LargeIconToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.LargeIconToolStripMenuItem.Text = "大图标(&L)"
        '
        'SmallIconToolStripMenuItem
        '
        Me.SmallIconToolStripMenuItem.Name = "SmallIconToolStripMenuItem"
        Me.SmallIconToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.SmallIconToolStripMenuItem.Text = "小图标(&S)"
        '
        'ToolsMenu
        '
        Me.ToolsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolSignFaxStripMenuItem, Me.ToolStripSeparator3, Me.tsmiSmartPrint, Me.ToolStripSeparator13, Me.SendRecvItem, Me.个人信息ToolStripMenuItem})
        Me.ToolsMenu.Name = "ToolsMenu"
        Me.ToolsMenu.Size = New System.Drawing.Size(59, 20)
        Me.ToolsMenu.Text = "工具(&T)"
        '
        'ToolSignFaxStripMenuItem
        '
        Me.ToolSignFaxStripMenuItem.Name = "ToolSignFaxStripMenuItem"
        Me.ToolSignFaxStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.ToolSignFaxStripMenuItem.Text = "电子签章(&F)"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(133, 6)
        Me.ToolStripSeparator3.Visible = False
        '
        'tsmiSmartPrint
        '
        Me.tsmiSmartPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiSetup})
        Me.tsmiSmartPrint.Name = "tsmiSmartPrint"
        Me.tsmiSmartPrint.Size = New System.Drawing.Size(136, 22)
        Me.tsmiSmartPrint.Text = "虚拟打印"
        Me.tsmiSmartPrint.Visible = False
        '
        'tsmiSetup
        '
        Me.tsmiSetup.Name = "tsmiSetup"
        Me.tsmiSetup.Size = New System.Drawing.Size(124, 22)
        Me.tsmiSetup.Text = "安装/卸载"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(133, 6)
        '
        'SendRecvItem
        '
        Me.SendRecvItem.Name = "SendRecvItem"
        Me.SendRecvItem.Size = New System.Drawing.Size(136, 22)
        Me.SendRecvItem.Text = "发送接收"
        '
        '个人信息ToolStripMenuItem
        '
        Me.个人信息ToolStripMenuItem.Name = "个人信息ToolStripMenuItem"
        Me.个人信息ToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.个人信息ToolStripMenuItem.Text = "个人信息"
        '
        'SetMainMenuItem
        '
        Me.SetMainMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem4, Me.SetRecvMenuItem, Me.SetBlackMenuItem, Me.SetMailboxMenuItem, Me.tsmiCost, Me.通讯录ToolStripMenuItem, Me.ToolStripMenuItemproserver})
        Me.SetMainMenuItem.Name = "SetMainMenuItem"
        Me.SetMainMenuItem.Size = New System.Drawing.Size(59, 20)
        Me.SetMainMenuItem.Text = "设置(&S)"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(178, 22)
        Me.ToolStripMenuItem4.Text = "系统设置"
        '
        'SetRecvMenuItem
        '
        Me.SetRecvMenuItem.Name = "SetRecvMenuItem"
        Me.SetRecvMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.SetRecvMenuItem.Text = "定时接收设置(&R)..."
        '
        'SetBlackMenuItem
        '
        Me.SetBlackMenuItem.Name = "SetBlackMenuItem"
        Me.SetBlackMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.SetBlackMenuItem.Text = "短信设置(&B)"
        '
        'SetMailboxMenuItem
        '
        Me.SetMailboxMenuItem.Name = "SetMailboxMenuItem"
        Me.SetMailboxMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.SetMailboxMenuItem.Text = "邮件设置(&M)"
        '
        'tsmiCost
        '
        Me.tsmiCost.Name = "tsmiCost"
        Me.tsmiCost.Size = New System.Drawing.Size(178, 22)
        Me.tsmiCost.Text = "用户充值"
        '
        '通讯录ToolStripMenuItem
        '
        Me.通讯录ToolStripMenuItem.Name = "通讯录ToolStripMenuItem"
        Me.通讯录ToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.通讯录ToolStripMenuItem.Text = "通讯录(&T).."
        '
        'ToolStripMenuItemproserver
        '
        Me.ToolStripMenuItemproserver.Name = "ToolStripMenuItemproserver"
        Me.ToolStripMenuItemproserver.Size = New System.Drawing.Size(178, 22)
        Me.ToolStripMenuItemproserver.Text = "代理服务器(&D)"
        '
        'HelpMainMenu
        '
        Me.HelpMainMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpTocToolStripMenuItem, Me.ToolStripSeparator8, Me.HelpAboutToolStripMenuItem})
        Me.HelpMainMenu.Name = "HelpMainMenu"
        Me.HelpMainMenu.Size = New System.Drawing.Size(59, 20)
        Me.HelpMainMenu.Text = "帮助(&H)"
        '
        'HelpTocToolStripMenuItem
        '
        Me.HelpTocToolStripMenuItem.Name = "HelpTocToolStripMenuItem"
        Me.HelpTocToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.HelpTocToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.HelpTocToolStripMenuItem.Text = "目录(&C)"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(156, 6)
        '
        'HelpAboutToolStripMenuItem
        '
        Me.HelpAboutToolStripMenuItem.Name = "HelpAboutToolStripMenuItem"
        Me.HelpAboutToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.HelpAboutToolStripMenuItem.Text = "关于(&A) ..."
        '
        'ToolStrip
        '
        Me.ToolStrip.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.NewToolStripButton, Me.OpenToolStripButton, Me.ToolStripButton3, Me.PrintToolStripButton, Me.HelpToolStripButton, Me.ToolStripSeparator2, Me.ToolStripButton1})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(924, 35)
        Me.ToolStrip.TabIndex = 6
        Me.ToolStrip.Text = "ToolStrip"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 35)
        '
        'NewToolStripButton
        '
        Me.NewToolStripButton.Image = CType(resources.GetObject("NewToolStripButton.Image"), System.Drawing.Image)
        Me.NewToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.NewToolStripButton.Name = "NewToolStripButton"
        Me.NewToolStripButton.Size = New System.Drawing.Size(57, 32)
        Me.NewToolStripButton.Text = "发送传真"
        Me.NewToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'OpenToolStripButton
        '
        Me.OpenToolStripButton.Image = CType(resources.GetObject("OpenToolStripButton.Image"), System.Drawing.Image)
        Me.OpenToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.OpenToolStripButton.Name = "OpenToolStripButton"
        Me.OpenToolStripButton.Size = New System.Drawing.Size(57, 32)
        Me.OpenToolStripButton.Text = "电子签章"
        Me.OpenToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Black
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(45, 32)
        Me.ToolStripButton3.Text = "通讯录"
        Me.ToolStripButton3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'PrintToolStripButton
        '
        Me.PrintToolStripButton.Image = CType(resources.GetObject("PrintToolStripButton.Image"), System.Drawing.Image)
        Me.PrintToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.Size = New System.Drawing.Size(57, 32)
        Me.PrintToolStripButton.Text = "个人信息"
        Me.PrintToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'HelpToolStripButton
        '
        Me.HelpToolStripButton.Image = CType(resources.GetObject("HelpToolStripButton.Image"), System.Drawing.Image)
        Me.HelpToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.HelpToolStripButton.Name = "HelpToolStripButton"
        Me.HelpToolStripButton.Size = New System.Drawing.Size(33, 32)
        Me.HelpToolStripButton.Text = "帮助"
        Me.HelpToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Black
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(57, 32)
        Me.ToolStripButton1.Text = "发送接收"
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'StatusStrip
        '
        Me.StatusStrip.AutoSize = False
        Me.StatusStrip.BackColor = System.Drawing.SystemColors.Control
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssStatus, Me.ToolStripStatusLabel1, Me.tssUserName, Me.tssFaxNum})
        Me.StatusStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.StatusStrip.Location = New System.Drawing.Point(0, 624)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(924, 22)
        Me.StatusStrip.TabIndex = 7
        Me.StatusStrip.Text = "StatusStrip"
        '
        'tssStatus
        '
        Me.tssStatus.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.tssStatus.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tssStatus.Name = "tssStatus"
        Me.tssStatus.Size = New System.Drawing.Size(39, 16)
        Me.tssStatus.Text = "状态:"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.AutoSize = False
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(311, 17)
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tssUserName
        '
        Me.tssUserName.AutoSize = False
        Me.tssUserName.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.tssUserName.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tssUserName.Name = "tssUserName"
        Me.tssUserName.Size = New System.Drawing.Size(240, 16)
        Me.tssUserName.Spring = True
        Me.tssUserName.Text = "用户名:"
        Me.tssUserName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tssFaxNum
        '
        Me.tssFaxNum.AutoSize = False
        Me.tssFaxNum.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.tssFaxNum.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tssFaxNum.Name = "tssFaxNum"
        Me.tssFaxNum.Size = New System.Drawing.Size(240, 16)
        Me.tssFaxNum.Text = "传真号:"
        Me.tssFaxNum.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnOpenImage
        '
        Me.btnOpenImage.Image = CType(resources.GetObject("btnOpenImage.Image"), System.Drawing.Image)
        Me.btnOpenImage.Location = New System.Drawing.Point(330, 3)
        Me.btnOpenImage.Name = "btnOpenImage"
        Me.btnOpenImage.Size = New System.Drawing.Size(24, 24)
        Me.btnOpenImage.TabIndex = 51
        Me.ToolTip.SetToolTip(Me.btnOpenImage, "Edit Mode")
        '
        'btnNormal
        '
        Me.btnNormal.Image = CType(resources.GetObject("btnNormal.Image"), System.Drawing.Image)
        Me.btnNormal.Location = New System.Drawing.Point(300, 3)
        Me.btnNormal.Name = "btnNormal"
        Me.btnNormal.Size = New System.Drawing.Size(24, 24)
        Me.btnNormal.TabIndex = 52
        Me.ToolTip.SetToolTip(Me.btnNormal, "View Mode")
        '
        'btnFit
        '
        Me.btnFit.Image = My.Resources.Resources.DOC
        Me.btnFit.Location = New System.Drawing.Point(270, 3)
        Me.btnFit.Name = "btnFit"
        Me.btnFit.Size = New System.Drawing.Size(24, 24)
        Me.btnFit.TabIndex = 53
        Me.ToolTip.SetToolTip(Me.btnFit, "View Mode")
        '
        'Splitter3
        '
        Me.Splitter3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter3.Location = New System.Drawing.Point(178, 260)
        Me.Splitter3.Name = "Splitter3"
        Me.Splitter3.Size = New System.Drawing.Size(746, 3)
        Me.Splitter3.TabIndex = 31
        Me.Splitter3.TabStop = False
        '
        'ContextMenulist
        '
        Me.ContextMenulist.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StripMenuItemdel, Me.StripMenuItemRet, Me.ToolStripMenuItem, Me.StripMenuItemRef, Me.ToolStripMenuItemDropDel, Me.添加备注ToolStripMenuItem})
        Me.ContextMenulist.Name = "ContextMenulist"
        Me.ContextMenulist.Size = New System.Drawing.Size(131, 136)
        '
        'StripMenuItemdel
        '
        Me.StripMenuItemdel.Name = "StripMenuItemdel"
        Me.StripMenuItemdel.ShowShortcutKeys = False
        Me.StripMenuItemdel.Size = New System.Drawing.Size(130, 22)
        Me.StripMenuItemdel.Text = "删除"
        '
        'StripMenuItemRet
        '
        Me.StripMenuItemRet.Name = "StripMenuItemRet"
        Me.StripMenuItemRet.Size = New System.Drawing.Size(130, 22)
        Me.StripMenuItemRet.Text = "转发"
        '
        'ToolStripMenuItem
        '
        Me.ToolStripMenuItem.Name = "ToolStripMenuItem"
        Me.ToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.ToolStripMenuItem.Text = "详情"
        '
        'StripMenuItemRef
        '
        Me.StripMenuItemRef.Name = "StripMenuItemRef"
        Me.StripMenuItemRef.Size = New System.Drawing.Size(130, 22)
        Me.StripMenuItemRef.Text = "刷新"
        '
        'ToolStripMenuItemDropDel
        '
        Me.ToolStripMenuItemDropDel.Name = "ToolStripMenuItemDropDel"
        Me.ToolStripMenuItemDropDel.Size = New System.Drawing.Size(130, 22)
        Me.ToolStripMenuItemDropDel.Text = "清空垃圾箱"
        '
        '添加备注ToolStripMenuItem
        '
        Me.添加备注ToolStripMenuItem.Name = "添加备注ToolStripMenuItem"
        Me.添加备注ToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.添加备注ToolStripMenuItem.Text = "添加备注"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "My Uploads XP.ico")
        Me.ImageList1.Images.SetKeyName(1, "My Logon Files XP.ico")
        Me.ImageList1.Images.SetKeyName(2, "Folder Star.ico")
        Me.ImageList1.Images.SetKeyName(3, "My Frontpage XP.ico")
        Me.ImageList1.Images.SetKeyName(4, "N xp.ico")
        Me.ImageList1.Images.SetKeyName(5, "14.ICO")
        Me.ImageList1.Images.SetKeyName(6, "")
        Me.ImageList1.Images.SetKeyName(7, "My Downloads XP.ico")
        Me.ImageList1.Images.SetKeyName(8, "5.ICO")
        Me.ImageList1.Images.SetKeyName(9, "In Box.ico")
        Me.ImageList1.Images.SetKeyName(10, "EAR.ICO")
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "")
        Me.ImageList2.Images.SetKeyName(1, "")
        Me.ImageList2.Images.SetKeyName(2, "")
        Me.ImageList2.Images.SetKeyName(3, "")
        Me.ImageList2.Images.SetKeyName(4, "")
        Me.ImageList2.Images.SetKeyName(5, "")
        Me.ImageList2.Images.SetKeyName(6, "")
        Me.ImageList2.Images.SetKeyName(7, "")
        Me.ImageList2.Images.SetKeyName(8, "")
        Me.ImageList2.Images.SetKeyName(9, "")
        '
        'Splitter2
        '
        Me.Splitter2.Location = New System.Drawing.Point(175, 59)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(3, 565)
        Me.Splitter2.TabIndex = 29
        Me.Splitter2.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.SplitContainer1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 59)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(175, 565)
        Me.Panel1.TabIndex = 28
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.tvwMain)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label2)
        Me.SplitContainer1.Size = New System.Drawing.Size(175, 565)
        Me.SplitContainer1.SplitterDistance = 149
        Me.SplitContainer1.TabIndex = 0
        '
        'tvwMain
        '
        Me.tvwMain.BackColor = System.Drawing.Color.White
        Me.tvwMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvwMain.ImageIndex = 0
        Me.tvwMain.ImageList = Me.ImageList1
        Me.tvwMain.Indent = 20
        Me.tvwMain.Location = New System.Drawing.Point(0, 0)
        Me.tvwMain.Name = "tvwMain"
        TreeNode1.ImageIndex = 8
        TreeNode1.Name = "recvfax"
        TreeNode1.SelectedImageIndex = 8
        TreeNode1.Text = "接收传真"
        TreeNode2.ImageIndex = 6
        TreeNode2.Name = "recvfax-del"
        TreeNode2.SelectedImageIndex = 6
        TreeNode2.Text = "垃圾箱"
        TreeNode3.ImageIndex = 7
        TreeNode3.Name = "recvfax"
        TreeNode3.SelectedImageIndex = 7
        TreeNode3.Text = "收件箱"
        TreeNode4.ImageIndex = 1
        TreeNode4.Name = "sendfax-9"
        TreeNode4.SelectedImageIndex = 1
        TreeNode4.Text = "等待上传"
        TreeNode5.ImageIndex = 2
        TreeNode5.Name = "sendfax-11"
        TreeNode5.SelectedImageIndex = 2
        TreeNode5.Text = "已经上传"
        TreeNode6.ImageIndex = 3
        TreeNode6.Name = "sendfax-12"
        TreeNode6.SelectedImageIndex = 3
        TreeNode6.Text = "发送成功"
        TreeNode7.ImageIndex = 4
        TreeNode7.Name = "sendfax-13"
        TreeNode7.SelectedImageIndex = 4
        TreeNode7.Text = "发送失败"
        TreeNode8.ImageIndex = 5
        TreeNode8.Name = "sendfax-55"
        TreeNode8.SelectedImageIndex = 5
        TreeNode8.Text = "群发"
        TreeNode9.ImageIndex = 0
        TreeNode9.Name = "sendfax"
        TreeNode9.SelectedImageIndex = 0
        TreeNode9.Text = "发件箱"
        Me.tvwMain.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode3, TreeNode9})
        Me.tvwMain.SelectedImageIndex = 0
        Me.tvwMain.ShowNodeToolTips = True
        Me.tvwMain.Size = New System.Drawing.Size(175, 149)
        Me.tvwMain.TabIndex = 20
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.AutoScroll = True
        Me.SplitContainer2.Panel1.BackColor = System.Drawing.Color.AliceBlue
        Me.SplitContainer2.Panel1.BackgroundImage = CType(resources.GetObject("SplitContainer2.Panel1.BackgroundImage"), System.Drawing.Image)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label3)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.AutoScroll = True
        Me.SplitContainer2.Panel2.BackColor = System.Drawing.Color.AliceBlue
        Me.SplitContainer2.Panel2.BackgroundImage = CType(resources.GetObject("SplitContainer2.Panel2.BackgroundImage"), System.Drawing.Image)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Panel5)
        Me.SplitContainer2.Panel2.Controls.Add(Me.lblAd)
        Me.SplitContainer2.Panel2.Controls.Add(Me.pbAd)
        Me.SplitContainer2.Size = New System.Drawing.Size(175, 412)
        Me.SplitContainer2.SplitterDistance = 206
        Me.SplitContainer2.SplitterWidth = 1
        Me.SplitContainer2.TabIndex = 18
        '
        'Label3
        '
        Me.Label3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Image = CType(resources.GetObject("Label3.Image"), System.Drawing.Image)
        Me.Label3.Location = New System.Drawing.Point(9, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(156, 194)
        Me.Label3.TabIndex = 13
        '
        'Panel5
        '
        Me.Panel5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel5.Controls.Add(Me.wbAd)
        Me.Panel5.Location = New System.Drawing.Point(8, 12)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(157, 185)
        Me.Panel5.TabIndex = 18
        Me.Panel5.Visible = False
        '
        'wbAd
        '
        Me.wbAd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wbAd.Location = New System.Drawing.Point(0, 0)
        Me.wbAd.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbAd.Name = "wbAd"
        Me.wbAd.ScrollBarsEnabled = False
        Me.wbAd.Size = New System.Drawing.Size(157, 185)
        Me.wbAd.TabIndex = 0
        '
        'lblAd
        '
        Me.lblAd.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAd.ForeColor = System.Drawing.Color.Red
        Me.lblAd.Image = CType(resources.GetObject("lblAd.Image"), System.Drawing.Image)
        Me.lblAd.Location = New System.Drawing.Point(8, 14)
        Me.lblAd.Name = "lblAd"
        Me.lblAd.Size = New System.Drawing.Size(156, 183)
        Me.lblAd.TabIndex = 16
        '
        'pbAd
        '
        Me.pbAd.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbAd.BackColor = System.Drawing.Color.LightCyan
        Me.pbAd.BackgroundImage = CType(resources.GetObject("pbAd.BackgroundImage"), System.Drawing.Image)
        Me.pbAd.InitialImage = Nothing
        Me.pbAd.Location = New System.Drawing.Point(11, 14)
        Me.pbAd.Name = "pbAd"
        Me.pbAd.Size = New System.Drawing.Size(153, 183)
        Me.pbAd.TabIndex = 17
        Me.pbAd.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(0, 12)
        Me.Label2.TabIndex = 1
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStripicon
        Me.NotifyIcon1.Visible = True
        '
        'ContextMenuStripicon
        '
        Me.ContextMenuStripicon.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MuntIconReturn, Me.menuItemExit})
        Me.ContextMenuStripicon.Name = "ContextMenulist"
        Me.ContextMenuStripicon.Size = New System.Drawing.Size(95, 48)
        '
        'MuntIconReturn
        '
        Me.MuntIconReturn.Name = "MuntIconReturn"
        Me.MuntIconReturn.Size = New System.Drawing.Size(94, 22)
        Me.MuntIconReturn.Text = "还原"
        '
        'menuItemExit
        '
        Me.menuItemExit.Name = "menuItemExit"
        Me.menuItemExit.Size = New System.Drawing.Size(94, 22)
        Me.menuItemExit.Text = "退出"
        '
        'lblFaxInfo
        '
        Me.lblFaxInfo.AutoSize = True
        Me.lblFaxInfo.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblFaxInfo.Location = New System.Drawing.Point(3, 6)
        Me.lblFaxInfo.Name = "lblFaxInfo"
        Me.lblFaxInfo.Size = New System.Drawing.Size(56, 14)
        Me.lblFaxInfo.TabIndex = 3
        Me.lblFaxInfo.Text = "文件夹:"
        '
        'lblFileInfo
        '
        Me.lblFileInfo.AutoSize = True
        Me.lblFileInfo.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblFileInfo.Location = New System.Drawing.Point(3, 6)
        Me.lblFileInfo.Name = "lblFileInfo"
        Me.lblFileInfo.Size = New System.Drawing.Size(56, 14)
        Me.lblFileInfo.TabIndex = 4
        Me.lblFileInfo.Text = "文件夹:"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Controls.Add(Me.lblFileInfo)
        Me.Panel2.Controls.Add(Me.lblFaxInfo)
        Me.Panel2.Controls.Add(Me.listView1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(178, 59)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(0, 25, 0, 0)
        Me.Panel2.Size = New System.Drawing.Size(746, 201)
        Me.Panel2.TabIndex = 30
        '
        'listView1
        '
        Me.listView1.BackColor = System.Drawing.Color.White
        Me.listView1.ContextMenuStrip = Me.ContextMenulist
        Me.listView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.listView1.FullRowSelect = True
        Me.listView1.GridLines = True
        Me.listView1.LargeImageList = Me.ImageList1
        Me.listView1.Location = New System.Drawing.Point(0, 25)
        Me.listView1.Name = "listView1"
        Me.listView1.ShowItemToolTips = True
        Me.listView1.Size = New System.Drawing.Size(746, 176)
        Me.listView1.SmallImageList = Me.ImageList1
        Me.listView1.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.listView1.TabIndex = 2
        Me.listView1.UseCompatibleStateImageBehavior = False
        Me.listView1.View = System.Windows.Forms.View.Details
        '
        'btnNext
        '
        Me.btnNext.Image = CType(resources.GetObject("btnNext.Image"), System.Drawing.Image)
        Me.btnNext.Location = New System.Drawing.Point(94, 3)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(24, 24)
        Me.btnNext.TabIndex = 40
        '
        'btnPrevious
        '
        Me.btnPrevious.Image = CType(resources.GetObject("btnPrevious.Image"), System.Drawing.Image)
        Me.btnPrevious.Location = New System.Drawing.Point(5, 3)
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.Size = New System.Drawing.Size(24, 24)
        Me.btnPrevious.TabIndex = 41
        '
        'btnZoomIn
        '
        Me.btnZoomIn.Image = CType(resources.GetObject("btnZoomIn.Image"), System.Drawing.Image)
        Me.btnZoomIn.Location = New System.Drawing.Point(180, 3)
        Me.btnZoomIn.Name = "btnZoomIn"
        Me.btnZoomIn.Size = New System.Drawing.Size(24, 24)
        Me.btnZoomIn.TabIndex = 42
        '
        'btnZoomOut
        '
        Me.btnZoomOut.Image = CType(resources.GetObject("btnZoomOut.Image"), System.Drawing.Image)
        Me.btnZoomOut.Location = New System.Drawing.Point(150, 3)
        Me.btnZoomOut.Name = "btnZoomOut"
        Me.btnZoomOut.Size = New System.Drawing.Size(24, 24)
        Me.btnZoomOut.TabIndex = 43
        '
        'cboFrameNo
        '
        Me.cboFrameNo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.cboFrameNo.Location = New System.Drawing.Point(33, 5)
        Me.cboFrameNo.Name = "cboFrameNo"
        Me.cboFrameNo.Size = New System.Drawing.Size(56, 20)
        Me.cboFrameNo.TabIndex = 48
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.Control
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Butret90)
        Me.Panel3.Controls.Add(Me.Butret180)
        Me.Panel3.Controls.Add(Me.btnFit)
        Me.Panel3.Controls.Add(Me.btnNormal)
        Me.Panel3.Controls.Add(Me.btnOpenImage)
        Me.Panel3.Controls.Add(Me.cboFrameNo)
        Me.Panel3.Controls.Add(Me.btnZoomOut)
        Me.Panel3.Controls.Add(Me.btnZoomIn)
        Me.Panel3.Controls.Add(Me.btnPrevious)
        Me.Panel3.Controls.Add(Me.btnNext)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(178, 263)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(746, 32)
        Me.Panel3.TabIndex = 35
        '
        'Butret90
        '
        Me.Butret90.Image = CType(resources.GetObject("Butret90.Image"), System.Drawing.Image)
        Me.Butret90.Location = New System.Drawing.Point(240, 3)
        Me.Butret90.Name = "Butret90"
        Me.Butret90.Size = New System.Drawing.Size(24, 24)
        Me.Butret90.TabIndex = 55
        '
        'Butret180
        '
        Me.Butret180.Image = CType(resources.GetObject("Butret180.Image"), System.Drawing.Image)
        Me.Butret180.Location = New System.Drawing.Point(210, 3)
        Me.Butret180.Name = "Butret180"
        Me.Butret180.Size = New System.Drawing.Size(24, 24)
        Me.Butret180.TabIndex = 54
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Location = New System.Drawing.Point(178, 295)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(746, 329)
        Me.WebBrowser1.TabIndex = 40
        '
        'Panel4
        '
        Me.Panel4.AutoScroll = True
        Me.Panel4.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4.Controls.Add(Me.lblNoImage)
        Me.Panel4.Controls.Add(Me.picImage)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(178, 295)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Padding = New System.Windows.Forms.Padding(3)
        Me.Panel4.Size = New System.Drawing.Size(746, 329)
        Me.Panel4.TabIndex = 41
        '
        'lblNoImage
        '
        Me.lblNoImage.AutoSize = True
        Me.lblNoImage.ForeColor = System.Drawing.Color.Red
        Me.lblNoImage.Location = New System.Drawing.Point(5, 5)
        Me.lblNoImage.Name = "lblNoImage"
        Me.lblNoImage.Size = New System.Drawing.Size(113, 12)
        Me.lblNoImage.TabIndex = 36
        Me.lblNoImage.Text = "未找到指定的图像！"
        '
        'picImage
        '
        Me.picImage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picImage.Location = New System.Drawing.Point(3, 3)
        Me.picImage.Name = "picImage"
        Me.picImage.Size = New System.Drawing.Size(474, 120)
        Me.picImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picImage.TabIndex = 34
        Me.picImage.TabStop = False
        '
        'WebBrowser2
        '
        Me.WebBrowser2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser2.Location = New System.Drawing.Point(178, 295)
        Me.WebBrowser2.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser2.Name = "WebBrowser2"
        Me.WebBrowser2.Size = New System.Drawing.Size(746, 329)
        Me.WebBrowser2.TabIndex = 43
        Me.WebBrowser2.Visible = False
        '
        'tmrU
        '
        Me.tmrU.Enabled = True
        Me.tmrU.Interval = 10000
        '
        'frmMDIMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(924, 646)
        Me.Controls.Add(Me.WebBrowser2)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Splitter3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Splitter2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me.StatusStrip)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "frmMDIMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.ContextMenulist.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        CType(Me.pbAd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStripicon.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.picImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
