' Declares the controls, dialogs and components of a main window that inherits
' System.Windows.Forms.Form. These include a menu strip with help, view, tools and settings items,
' a tool strip, a status strip, a context menu, splitters, a panel and a split container, print
' and page-setup dialogs, two image lists, two color dialogs, a timer and a tray icon. Every field
' is Friend and WithEvents, so code in the same assembly can reach it, and any method with a
' matching Handles clause is attached to its events. Each field stays Nothing until it is given an
' instance. Assigning a new instance moves those handlers from the old object to the new one.
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Drawing.Bitmap
Imports System.Windows.Forms.Control
Imports VelnoRex.HelpDoc
Imports System.Threading
Imports VelnoRex
Partial Public Class frmMDIMain
    Inherits System.Windows.Forms.Form
#Region "Windows 窗体设计器生成的代码"

    Friend WithEvents HelpTocToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMainMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HelpAboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' One ToolTip component can supply tips for any number of controls, with each tip set per
    ''' control through SetToolTip.
    ''' </summary>
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents OpenToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolsMenu As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A Splitter resizes the control docked just before it in the z-order, so its Dock side must
    ''' match that control's for dragging to have any effect.
    ''' </summary>
    Friend WithEvents Splitter3 As System.Windows.Forms.Splitter
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ViewMainMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ViewZoomInToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewFullSizeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewOpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ViewRefreshToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SetMainMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetRecvMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ContextMenuStrip appears only when it is assigned to a control's ContextMenuStrip property
    ''' or shown from code.
    ''' </summary>
    Friend WithEvents ContextMenulist As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents StripMenuItemdel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StripMenuItemRet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StripMenuItemRef As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    ''' <summary>
    ''' PrintDocument raises PrintPage once per page until HasMorePages is left False. The print and
    ''' preview dialogs act on it only when their Document property refers to it.
    ''' </summary>
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents ViewZoomOutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetMailboxMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ViewFitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToobarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LargeIconToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SmallIconToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetBlackMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents SendRecvItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' A Windows.Forms.Timer raises Tick on the UI thread, so its handler can touch these controls
    ''' directly, but a slow handler freezes the window.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ColorDialog2 As System.Windows.Forms.ColorDialog
    ''' <summary>
    ''' A NotifyIcon shows in the notification area only while Visible is True and an Icon is set.
    ''' It can linger there after the form closes until it is hidden or disposed.
    ''' </summary>
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon

#End Region

End Class
