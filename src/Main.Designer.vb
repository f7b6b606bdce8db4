Partial Class Main
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuNewTab = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPrintPreview = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCpy = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCt = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPst = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuWoffline = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem23 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem24 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuIOpts = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPprops = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuScache = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPsettings = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDshortcut = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSErrors = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuSoptions = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMoptions = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuVwSource = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFnd = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSall = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem36 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFvr = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAdd2Fvr = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMFvr = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuIFvr = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuExFvr = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TOOLSToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuGestures = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuVcommands = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuR2Me = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSBA = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuA2BL = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSBL = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuDCookies = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDelCache = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuScr = New System.Windows.Forms.ToolStripMenuItem
        Me.XPSERVICEPACK2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuUSB = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuIEsecr = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRDL = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRAX = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuBpopups = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAbt = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuNtb = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuOLF = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPr = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPprv = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuEx = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tsB = New System.Windows.Forms.ToolStripButton
        Me.tsF = New System.Windows.Forms.ToolStripButton
        Me.tsS = New System.Windows.Forms.ToolStripButton
        Me.tsR = New System.Windows.Forms.ToolStripButton
        Me.tsH = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator
        Me.tsFa = New System.Windows.Forms.ToolStripButton
        Me.tsE = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator
        Me.tsP = New System.Windows.Forms.ToolStripButton
        Me.tsSa = New System.Windows.Forms.ToolStripButton
        Me.tsOp = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator
        Me.tsFF = New System.Windows.Forms.ToolStripButton
        Me.tsHF = New System.Windows.Forms.ToolStripButton
        Me.tsCC = New System.Windows.Forms.ToolStripButton
        Me.tsCk = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.tsFavFolder = New System.Windows.Forms.ToolStripButton
        Me.iList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel
        Me.cboAddy = New System.Windows.Forms.ToolStripComboBox
        Me.tsG = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator
        Me.tsSrc = New System.Windows.Forms.ToolStripButton
        Me.txtSrc = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripLabel5 = New System.Windows.Forms.ToolStripLabel
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.Tv = New System.Windows.Forms.TreeView
        Me.XBar = New vbAccelerator.Components.Controls.acclExplorerBar
        Me.XPItemList = New System.Windows.Forms.ImageList(Me.components)
        Me.BarList = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelTop = New System.Windows.Forms.Panel
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.btnHidePanel = New System.Windows.Forms.Button
        Me.PanelBottom = New System.Windows.Forms.Panel
        Me.tLayout1 = New System.Windows.Forms.TableLayoutPanel
        Me.btnShowOptions = New System.Windows.Forms.Button
        Me.ctlTab = New InternetExploder.TabControlDnD
        Me.ctxTabControl = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctxNewTab = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxCloseTab = New System.Windows.Forms.ToolStripMenuItem
        Me.SPanel2 = New System.Windows.Forms.StatusBarPanel
        Me.SPanel1 = New System.Windows.Forms.StatusBarPanel
        Me.SPanel0 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.cboLIST = New System.Windows.Forms.ImageList(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.PanelTop.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.PanelBottom.SuspendLayout()
        Me.tLayout1.SuspendLayout()
        Me.ctxTabControl.SuspendLayout()
        CType(Me.SPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SPanel0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem1, Me.EditToolStripMenuItem, Me.ToolStripMenuItem23, Me.ToolStripMenuItem36, Me.ToolsToolStripMenuItem, Me.mnuScr, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(992, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem1
        '
        Me.FileToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNewTab, Me.ToolStripMenuItem2, Me.mnuPrint, Me.mnuPrintPreview, Me.ToolStripMenuItem6, Me.mnuExit})
        Me.FileToolStripMenuItem1.Name = "FileToolStripMenuItem1"
        Me.FileToolStripMenuItem1.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem1.Text = "File"
        '
        'mnuNewTab
        '
        Me.mnuNewTab.Image = My.Resources.Resources.compfile
        Me.mnuNewTab.Name = "mnuNewTab"
        Me.mnuNewTab.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.mnuNewTab.Size = New System.Drawing.Size(192, 22)
        Me.mnuNewTab.Text = "New &Tab Page"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(151, 6)
        '
        'mnuPrint
        '
        Me.mnuPrint.Image = My.Resources.Resources.fileprint
        Me.mnuPrint.Name = "mnuPrint"
        Me.mnuPrint.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuPrint.Size = New System.Drawing.Size(192, 22)
        Me.mnuPrint.Text = "&Print"
        '
        'mnuPrintPreview
        '
        Me.mnuPrintPreview.Image = My.Resources.Resources.frameprint
        Me.mnuPrintPreview.Name = "mnuPrintPreview"
        Me.mnuPrintPreview.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.mnuPrintPreview.Size = New System.Drawing.Size(192, 22)
        Me.mnuPrintPreview.Text = "Page P&review"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(151, 6)
        '
        'mnuExit
        '
        Me.mnuExit.Image = My.Resources.Resources.stop_
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.mnuExit.Size = New System.Drawing.Size(192, 22)
        Me.mnuExit.Text = "E&xit"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCpy, Me.mnuCt, Me.mnuPst, Me.ToolStripSeparator8, Me.mnuWoffline})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'mnuCpy
        '
        Me.mnuCpy.Image = My.Resources.Resources.editcopy
        Me.mnuCpy.Name = "mnuCpy"
        Me.mnuCpy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuCpy.Size = New System.Drawing.Size(152, 22)
        Me.mnuCpy.Text = "&Copy"
        '
        'mnuCt
        '
        Me.mnuCt.Image = My.Resources.Resources.editcut
        Me.mnuCt.Name = "mnuCt"
        Me.mnuCt.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.mnuCt.Size = New System.Drawing.Size(152, 22)
        Me.mnuCt.Text = "C&ut"
        '
        'mnuPst
        '
        Me.mnuPst.Image = My.Resources.Resources.editpaste
        Me.mnuPst.Name = "mnuPst"
        Me.mnuPst.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.mnuPst.Size = New System.Drawing.Size(152, 22)
        Me.mnuPst.Text = "Pas&te"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(142, 6)
        '
        'mnuWoffline
        '
        Me.mnuWoffline.CheckOnClick = True
        Me.mnuWoffline.Name = "mnuWoffline"
        Me.mnuWoffline.Size = New System.Drawing.Size(152, 22)
        Me.mnuWoffline.Text = "&Work Offline"
        '
        'ToolStripMenuItem23
        '
        Me.ToolStripMenuItem23.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem24, Me.ToolStripSeparator9, Me.mnuIOpts, Me.mnuPprops, Me.mnuScache, Me.mnuPsettings, Me.mnuDshortcut, Me.mnuSErrors, Me.ToolStripSeparator10, Me.mnuSoptions, Me.mnuMoptions, Me.ToolStripSeparator11, Me.mnuVwSource, Me.mnuFnd, Me.mnuSall, Me.ToolStripSeparator12})
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        Me.ToolStripMenuItem23.Size = New System.Drawing.Size(41, 20)
        Me.ToolStripMenuItem23.Text = "View"
        '
        'ToolStripMenuItem24
        '
        Me.ToolStripMenuItem24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ToolStripMenuItem24.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.ToolStripMenuItem24.Image = My.Resources.Resources.winxp
        Me.ToolStripMenuItem24.Name = "ToolStripMenuItem24"
        Me.ToolStripMenuItem24.Size = New System.Drawing.Size(173, 22)
        Me.ToolStripMenuItem24.Text = "INTERNET"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(170, 6)
        '
        'mnuIOpts
        '
        Me.mnuIOpts.Name = "mnuIOpts"
        Me.mnuIOpts.Size = New System.Drawing.Size(173, 22)
        Me.mnuIOpts.Text = "&Internet Options"
        '
        'mnuPprops
        '
        Me.mnuPprops.Name = "mnuPprops"
        Me.mnuPprops.Size = New System.Drawing.Size(173, 22)
        Me.mnuPprops.Text = "Pa&ge Properties"
        '
        'mnuScache
        '
        Me.mnuScache.Name = "mnuScache"
        Me.mnuScache.Size = New System.Drawing.Size(191, 22)
        Me.mnuScache.Text = "Show Cac&he"
        '
        'mnuPsettings
        '
        Me.mnuPsettings.Name = "mnuPsettings"
        Me.mnuPsettings.Size = New System.Drawing.Size(191, 22)
        Me.mnuPsettings.Text = "Privacy S&ettings"
        '
        'mnuDshortcut
        '
        Me.mnuDshortcut.Name = "mnuDshortcut"
        Me.mnuDshortcut.Size = New System.Drawing.Size(191, 22)
        Me.mnuDshortcut.Text = "Desktop Sho&rtcut"
        '
        'mnuSErrors
        '
        Me.mnuSErrors.CheckOnClick = True
        Me.mnuSErrors.Name = "mnuSErrors"
        Me.mnuSErrors.Size = New System.Drawing.Size(191, 22)
        Me.mnuSErrors.Text = "Show Scr&ipt Errors"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(170, 6)
        '
        'mnuSoptions
        '
        Me.mnuSoptions.Name = "mnuSoptions"
        Me.mnuSoptions.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.mnuSoptions.Size = New System.Drawing.Size(191, 22)
        Me.mnuSoptions.Text = "Simple &Options"
        '
        'mnuMoptions
        '
        Me.mnuMoptions.Name = "mnuMoptions"
        Me.mnuMoptions.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.mnuMoptions.Size = New System.Drawing.Size(191, 22)
        Me.mnuMoptions.Text = "&Main Options"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(170, 6)
        '
        'mnuVwSource
        '
        Me.mnuVwSource.Image = My.Resources.Resources.view_remove
        Me.mnuVwSource.Name = "mnuVwSource"
        Me.mnuVwSource.Size = New System.Drawing.Size(191, 22)
        Me.mnuVwSource.Text = "&View Source"
        '
        'mnuFnd
        '
        Me.mnuFnd.Image = My.Resources.Resources.find
        Me.mnuFnd.Name = "mnuFnd"
        Me.mnuFnd.Size = New System.Drawing.Size(191, 22)
        Me.mnuFnd.Text = "&Find"
        '
        'mnuSall
        '
        Me.mnuSall.Image = My.Resources.Resources.view_text
        Me.mnuSall.Name = "mnuSall"
        Me.mnuSall.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.mnuSall.Size = New System.Drawing.Size(191, 22)
        Me.mnuSall.Text = "&Select All"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(170, 6)
        '
        'ToolStripMenuItem36
        '
        Me.ToolStripMenuItem36.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem9, Me.ToolStripMenuItem7, Me.mnuFvr, Me.mnuAdd2Fvr, Me.mnuMFvr, Me.mnuIFvr, Me.mnuExFvr})
        Me.ToolStripMenuItem36.Name = "ToolStripMenuItem36"
        Me.ToolStripMenuItem36.Size = New System.Drawing.Size(64, 20)
        Me.ToolStripMenuItem36.Text = "Favorites"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ToolStripMenuItem9.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.ToolStripMenuItem9.Image = My.Resources.Resources.bookmark
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(171, 22)
        Me.ToolStripMenuItem9.Text = "FAVORITES"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(168, 6)
        '
        'mnuFvr
        '
        Me.mnuFvr.Name = "mnuFvr"
        Me.mnuFvr.Size = New System.Drawing.Size(171, 22)
        Me.mnuFvr.Text = "View &Favorites"
        '
        'mnuAdd2Fvr
        '
        Me.mnuAdd2Fvr.Name = "mnuAdd2Fvr"
        Me.mnuAdd2Fvr.Size = New System.Drawing.Size(171, 22)
        Me.mnuAdd2Fvr.Text = "A&dd To Favorites"
        '
        'mnuMFvr
        '
        Me.mnuMFvr.Name = "mnuMFvr"
        Me.mnuMFvr.Size = New System.Drawing.Size(171, 22)
        Me.mnuMFvr.Text = "Manage Favorites"
        '
        'mnuIFvr
        '
        Me.mnuIFvr.Name = "mnuIFvr"
        Me.mnuIFvr.Size = New System.Drawing.Size(171, 22)
        Me.mnuIFvr.Text = "Import Favorites"
        '
        'mnuExFvr
        '
        Me.mnuExFvr.Name = "mnuExFvr"
        Me.mnuExFvr.Size = New System.Drawing.Size(171, 22)
        Me.mnuExFvr.Text = "Export Favorites"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TOOLSToolStripMenuItem1, Me.ToolStripMenuItem15, Me.mnuGestures, Me.ToolStripSeparator13, Me.mnuVcommands, Me.mnuR2Me, Me.mnuSBA, Me.ToolStripSeparator14, Me.mnuA2BL, Me.mnuSBL, Me.ToolStripMenuItem14, Me.mnuDCookies, Me.mnuDelCache})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.ToolsToolStripMenuItem.Text = "Tools"
        '
        'TOOLSToolStripMenuItem1
        '
        Me.TOOLSToolStripMenuItem1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TOOLSToolStripMenuItem1.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.TOOLSToolStripMenuItem1.Image = My.Resources.Resources.configure
        Me.TOOLSToolStripMenuItem1.Name = "TOOLSToolStripMenuItem1"
        Me.TOOLSToolStripMenuItem1.Size = New System.Drawing.Size(217, 22)
        Me.TOOLSToolStripMenuItem1.Text = "TOOLS"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(214, 6)
        '
        'mnuGestures
        '
        Me.mnuGestures.CheckOnClick = True
        Me.mnuGestures.Name = "mnuGestures"
        Me.mnuGestures.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.mnuGestures.Size = New System.Drawing.Size(259, 22)
        Me.mnuGestures.Text = "&Use Mouse Gestures"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(214, 6)
        '
        'mnuVcommands
        '
        Me.mnuVcommands.CheckOnClick = True
        Me.mnuVcommands.Name = "mnuVcommands"
        Me.mnuVcommands.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.mnuVcommands.Size = New System.Drawing.Size(259, 22)
        Me.mnuVcommands.Text = "Enable Voice &Commands"
        '
        'mnuR2Me
        '
        Me.mnuR2Me.Name = "mnuR2Me"
        Me.mnuR2Me.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.mnuR2Me.Size = New System.Drawing.Size(259, 22)
        Me.mnuR2Me.Text = "Read It To Me"
        '
        'mnuSBA
        '
        Me.mnuSBA.CheckOnClick = True
        Me.mnuSBA.Enabled = False
        Me.mnuSBA.Name = "mnuSBA"
        Me.mnuSBA.Size = New System.Drawing.Size(217, 22)
        Me.mnuSBA.Text = "Speech On Browser Actions"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(214, 6)
        '
        'mnuA2BL
        '
        Me.mnuA2BL.Name = "mnuA2BL"
        Me.mnuA2BL.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.mnuA2BL.Size = New System.Drawing.Size(259, 22)
        Me.mnuA2BL.Text = "Add URL To Blacklist"
        '
        'mnuSBL
        '
        Me.mnuSBL.Name = "mnuSBL"
        Me.mnuSBL.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.mnuSBL.Size = New System.Drawing.Size(259, 22)
        Me.mnuSBL.Text = "Show Blacklist"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(214, 6)
        '
        'mnuDCookies
        '
        Me.mnuDCookies.Name = "mnuDCookies"
        Me.mnuDCookies.Size = New System.Drawing.Size(217, 22)
        Me.mnuDCookies.Text = "Delete Cookies"
        '
        'mnuDelCache
        '
        Me.mnuDelCache.Name = "mnuDelCache"
        Me.mnuDelCache.Size = New System.Drawing.Size(217, 22)
        Me.mnuDelCache.Text = "Delete Cache"
        '
        'mnuScr
        '
        Me.mnuScr.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.XPSERVICEPACK2ToolStripMenuItem, Me.ToolStripMenuItem13, Me.mnuUSB, Me.mnuIEsecr, Me.mnuRDL, Me.mnuRAX, Me.mnuBpopups})
        Me.mnuScr.Name = "mnuScr"
        Me.mnuScr.Size = New System.Drawing.Size(58, 20)
        Me.mnuScr.Text = "Security"
        Me.mnuScr.Visible = False
        '
        'XPSERVICEPACK2ToolStripMenuItem
        '
        Me.XPSERVICEPACK2ToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.XPSERVICEPACK2ToolStripMenuItem.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.XPSERVICEPACK2ToolStripMenuItem.Image = My.Resources.Resources.winxp
        Me.XPSERVICEPACK2ToolStripMenuItem.Name = "XPSERVICEPACK2ToolStripMenuItem"
        Me.XPSERVICEPACK2ToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.XPSERVICEPACK2ToolStripMenuItem.Text = "XP SERVICE PACK 2"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(209, 6)
        '
        'mnuUSB
        '
        Me.mnuUSB.CheckOnClick = True
        Me.mnuUSB.Name = "mnuUSB"
        Me.mnuUSB.Size = New System.Drawing.Size(212, 22)
        Me.mnuUSB.Text = "Use Security Band"
        '
        'mnuIEsecr
        '
        Me.mnuIEsecr.CheckOnClick = True
        Me.mnuIEsecr.Name = "mnuIEsecr"
        Me.mnuIEsecr.Size = New System.Drawing.Size(212, 22)
        Me.mnuIEsecr.Text = "Internet Explorer Security"
        '
        'mnuRDL
        '
        Me.mnuRDL.CheckOnClick = True
        Me.mnuRDL.Name = "mnuRDL"
        Me.mnuRDL.Size = New System.Drawing.Size(212, 22)
        Me.mnuRDL.Text = "Restrict Downloads"
        '
        'mnuRAX
        '
        Me.mnuRAX.CheckOnClick = True
        Me.mnuRAX.Name = "mnuRAX"
        Me.mnuRAX.Size = New System.Drawing.Size(212, 22)
        Me.mnuRAX.Text = "Restrict ActiveX Intallation"
        '
        'mnuBpopups
        '
        Me.mnuBpopups.CheckOnClick = True
        Me.mnuBpopups.Name = "mnuBpopups"
        Me.mnuBpopups.Size = New System.Drawing.Size(212, 22)
        Me.mnuBpopups.Text = "Block Popups"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAbt})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'mnuAbt
        '
        Me.mnuAbt.Image = My.Resources.Resources.info
        Me.mnuAbt.Name = "mnuAbt"
        Me.mnuAbt.Size = New System.Drawing.Size(114, 22)
        Me.mnuAbt.Text = "About"
        '
        'mnuNtb
        '
        Me.mnuNtb.Name = "mnuNtb"
        Me.mnuNtb.Size = New System.Drawing.Size(157, 22)
        Me.mnuNtb.Text = "New Tab"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(154, 6)
        '
        'mnuOLF
        '
        Me.mnuOLF.Name = "mnuOLF"
        Me.mnuOLF.Size = New System.Drawing.Size(157, 22)
        Me.mnuOLF.Text = "Open Local File"
        '
        'mnuPr
        '
        Me.mnuPr.Name = "mnuPr"
        Me.mnuPr.Size = New System.Drawing.Size(157, 22)
        Me.mnuPr.Text = "Print"
        '
        'mnuPprv
        '
        Me.mnuPprv.Name = "mnuPprv"
        Me.mnuPprv.Size = New System.Drawing.Size(157, 22)
        Me.mnuPprv.Text = "Print Preview"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(154, 6)
        '
        'mnuEx
        '
        Me.mnuEx.Name = "mnuEx"
        Me.mnuEx.Size = New System.Drawing.Size(157, 22)
        Me.mnuEx.Text = "Exit"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(6, 6)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AllowItemReorder = True
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsB, Me.tsF, Me.tsS, Me.tsR, Me.tsH, Me.ToolStripSeparator15, Me.tsFa, Me.tsE, Me.ToolStripSeparator16, Me.tsP, Me.tsSa, Me.tsOp, Me.ToolStripSeparator17, Me.tsFF, Me.tsHF, Me.tsCC, Me.tsCk, Me.ToolStripSeparator18})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(992, 31)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsB
        '
        Me.tsB.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsB.Image = My.Resources.Resources.back
        Me.tsB.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsB.Name = "tsB"
        Me.tsB.Size = New System.Drawing.Size(28, 28)
        Me.tsB.Text = "ToolStripButton1"
        '
        'tsF
        '
        Me.tsF.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsF.Image = My.Resources.Resources.forward
        Me.tsF.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsF.Name = "tsF"
        Me.tsF.Size = New System.Drawing.Size(28, 28)
        Me.tsF.Text = "ToolStripButton2"
        '
        'tsS
        '
        Me.tsS.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsS.Image = My.Resources.Resources.stop_
        Me.tsS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsS.Name = "tsS"
        Me.tsS.Size = New System.Drawing.Size(28, 28)
        Me.tsS.Text = "ToolStripButton3"
        '
        'tsR
        '
        Me.tsR.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsR.Image = My.Resources.Resources.reload
        Me.tsR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsR.Name = "tsR"
        Me.tsR.Size = New System.Drawing.Size(28, 28)
        Me.tsR.Text = "ToolStripButton4"
        '
        'tsH
        '
        Me.tsH.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsH.Image = My.Resources.Resources.gohome
        Me.tsH.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsH.Name = "tsH"
        Me.tsH.Size = New System.Drawing.Size(28, 28)
        Me.tsH.Text = "ToolStripButton5"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(6, 31)
        '
        'tsFa
        '
        Me.tsFa.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsFa.Image = My.Resources.Resources.favorites
        Me.tsFa.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsFa.Name = "tsFa"
        Me.tsFa.Size = New System.Drawing.Size(28, 28)
        Me.tsFa.Text = "ToolStripButton6"
        '
        'tsE
        '
        Me.tsE.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsE.Image = My.Resources.Resources.email
        Me.tsE.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsE.Name = "tsE"
        Me.tsE.Size = New System.Drawing.Size(28, 28)
        Me.tsE.Text = "ToolStripButton1"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(6, 31)
        '
        'tsP
        '
        Me.tsP.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsP.Image = My.Resources.Resources.fileprint
        Me.tsP.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsP.Name = "tsP"
        Me.tsP.Size = New System.Drawing.Size(28, 28)
        Me.tsP.Text = "ToolStripButton7"
        '
        'tsSa
        '
        Me.tsSa.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsSa.Image = My.Resources.Resources.filesaveas
        Me.tsSa.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSa.Name = "tsSa"
        Me.tsSa.Size = New System.Drawing.Size(28, 28)
        Me.tsSa.Text = "ToolStripButton1"
        '
        'tsOp
        '
        Me.tsOp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsOp.Image = My.Resources.Resources.fileopen
        Me.tsOp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsOp.Name = "tsOp"
        Me.tsOp.Size = New System.Drawing.Size(28, 28)
        Me.tsOp.Text = "ToolStripButton1"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(6, 31)
        '
        'tsFF
        '
        Me.tsFF.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsFF.Image = My.Resources.Resources.Favorites_folder
        Me.tsFF.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsFF.Name = "tsFF"
        Me.tsFF.Size = New System.Drawing.Size(28, 28)
        Me.tsFF.Text = "ToolStripButton1"
        '
        'tsHF
        '
        Me.tsHF.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsHF.Image = CType(resources.GetObject("tsHF.Image"), System.Drawing.Image)
        Me.tsHF.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsHF.Name = "tsHF"
        Me.tsHF.Size = New System.Drawing.Size(28, 28)
        Me.tsHF.Text = "ToolStripButton1"
        '
        'tsCC
        '
        Me.tsCC.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsCC.Image = My.Resources.Resources.cache
        Me.tsCC.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsCC.Name = "tsCC"
        Me.tsCC.Size = New System.Drawing.Size(28, 28)
        Me.tsCC.Text = "ToolStripButton1"
        '
        'tsCk
        '
        Me.tsCk.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsCk.Image = My.Resources.Resources.cookie
        Me.tsCk.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsCk.Name = "tsCk"
        Me.tsCk.Size = New System.Drawing.Size(28, 28)
        Me.tsCk.Text = "ToolStripButton1"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(6, 31)
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 6)
        '
        'tsFavFolder
        '
        Me.tsFavFolder.Name = "tsFavFolder"
        Me.tsFavFolder.Size = New System.Drawing.Size(23, 23)
        '
        'iList1
        '
        Me.iList1.ImageStream = CType(resources.GetObject("iList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.iList1.TransparentColor = System.Drawing.Color.Transparent
        Me.iList1.Images.SetKeyName(0, "folder_blue.ico")
        Me.iList1.Images.SetKeyName(1, "folder_favorites2.ico")
        Me.iList1.Images.SetKeyName(2, "")
        Me.iList1.Images.SetKeyName(3, "")
        Me.iList1.Images.SetKeyName(4, "folder_favorites.ico")
        Me.iList1.Images.SetKeyName(5, "Insecure.ico")
        Me.iList1.Images.SetKeyName(6, "secure.ico")
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel4, Me.cboAddy, Me.tsG, Me.ToolStripSeparator19, Me.tsSrc, Me.txtSrc, Me.ToolStripLabel5})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 55)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(992, 25)
        Me.ToolStrip2.TabIndex = 2
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(50, 22)
        Me.ToolStripLabel4.Text = "Address:"
        '
        'cboAddy
        '
        Me.cboAddy.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboAddy.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.AllUrl
        Me.cboAddy.Name = "cboAddy"
        Me.cboAddy.Size = New System.Drawing.Size(550, 25)
        '
        'tsG
        '
        Me.tsG.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsG.Image = My.Resources.Resources.forward
        Me.tsG.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsG.Name = "tsG"
        Me.tsG.Size = New System.Drawing.Size(23, 22)
        Me.tsG.Text = "ToolStripButton1"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(6, 25)
        '
        'tsSrc
        '
        Me.tsSrc.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsSrc.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsSrc.Image = My.Resources.Resources.find
        Me.tsSrc.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSrc.Name = "tsSrc"
        Me.tsSrc.Size = New System.Drawing.Size(23, 22)
        Me.tsSrc.Text = "ToolStripButton1"
        '
        'txtSrc
        '
        Me.txtSrc.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.txtSrc.Name = "txtSrc"
        Me.txtSrc.Size = New System.Drawing.Size(150, 25)
        ' Mono lays the box out at its preferred width, which an empty box has none of.
        Me.txtSrc.TextBox.MinimumSize = Me.txtSrc.Size
        '
        'ToolStripLabel5
        '
        Me.ToolStripLabel5.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripLabel5.Name = "ToolStripLabel5"
        Me.ToolStripLabel5.Size = New System.Drawing.Size(10, 22)
        Me.ToolStripLabel5.Text = " "
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 80)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Tv)
        Me.SplitContainer1.Panel1.Controls.Add(Me.XBar)
        Me.SplitContainer1.Panel1.Controls.Add(Me.PanelTop)
        Me.SplitContainer1.Panel1.Controls.Add(Me.PanelBottom)
        Me.SplitContainer1.Panel1Collapsed = True
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainer1.Panel2.Controls.Add(Me.ctlTab)
        Me.SplitContainer1.Size = New System.Drawing.Size(992, 539)
        Me.SplitContainer1.SplitterDistance = 210
        Me.SplitContainer1.SplitterWidth = 1
        Me.SplitContainer1.TabIndex = 6
        '
        'Tv
        '
        Me.Tv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tv.ImageIndex = 0
        Me.Tv.ImageList = Me.iList1
        Me.Tv.Location = New System.Drawing.Point(0, 23)
        Me.Tv.Name = "Tv"
        Me.Tv.SelectedImageIndex = 0
        Me.Tv.Size = New System.Drawing.Size(210, 36)
        Me.Tv.TabIndex = 5
        '
        'XBar
        '
        Me.XBar.AnimateStateChanges = True
        Me.XBar.BackColorEnd = System.Drawing.Color.Empty
        Me.XBar.BackColorStart = System.Drawing.Color.Empty
        Me.XBar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XBar.DrawingStyle = vbAccelerator.Components.Controls.ExplorerBarDrawingStyle.System
        Me.XBar.ImageList = Me.XPItemList
        Me.XBar.Location = New System.Drawing.Point(0, 23)
        Me.XBar.Mode = vbAccelerator.Components.Controls.ExplorerBarMode.Default
        Me.XBar.Name = "XBar"
        Me.XBar.Redraw = True
        Me.XBar.ShowFocusRect = True
        Me.XBar.Size = New System.Drawing.Size(210, 36)
        Me.XBar.TabIndex = 4
        Me.XBar.TitleImageList = Me.BarList
        Me.XBar.ToolTip = Nothing
        '
        'XPItemList
        '
        Me.XPItemList.ImageStream = CType(resources.GetObject("XPItemList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.XPItemList.TransparentColor = System.Drawing.Color.Transparent
        Me.XPItemList.Images.SetKeyName(0, "cache.ico")
        Me.XPItemList.Images.SetKeyName(1, "cookie.ico")
        Me.XPItemList.Images.SetKeyName(2, "email.ico")
        Me.XPItemList.Images.SetKeyName(3, "Internet.ico")
        Me.XPItemList.Images.SetKeyName(4, "mail.ico")
        Me.XPItemList.Images.SetKeyName(5, "personal.ico")
        Me.XPItemList.Images.SetKeyName(6, "xmail.ico")
        Me.XPItemList.Images.SetKeyName(7, "bookmark_add.ico")
        Me.XPItemList.Images.SetKeyName(8, "bookmark.ico")
        Me.XPItemList.Images.SetKeyName(9, "window_fullscreen.ico")
        Me.XPItemList.Images.SetKeyName(10, "window_new.ico")
        Me.XPItemList.Images.SetKeyName(11, "configure.ico")
        Me.XPItemList.Images.SetKeyName(12, "launch.ico")
        Me.XPItemList.Images.SetKeyName(13, "stop.ico")
        Me.XPItemList.Images.SetKeyName(14, "hook.ico")
        Me.XPItemList.Images.SetKeyName(15, "kdmconfig.ico")
        Me.XPItemList.Images.SetKeyName(16, "file_temporary.ico")
        Me.XPItemList.Images.SetKeyName(17, "filesave.ico")
        Me.XPItemList.Images.SetKeyName(18, "fileclose.ico")
        Me.XPItemList.Images.SetKeyName(19, "filenew.ico")
        Me.XPItemList.Images.SetKeyName(20, "privacy.ico")
        Me.XPItemList.Images.SetKeyName(21, "link.ico")
        Me.XPItemList.Images.SetKeyName(22, "page_properties.ico")
        Me.XPItemList.Images.SetKeyName(23, "x.ico")
        '
        'BarList
        '
        Me.BarList.ImageStream = CType(resources.GetObject("BarList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.BarList.TransparentColor = System.Drawing.Color.Transparent
        Me.BarList.Images.SetKeyName(0, "bar1.ico")
        Me.BarList.Images.SetKeyName(1, "bar2.ico")
        '
        'PanelTop
        '
        Me.PanelTop.Controls.Add(Me.TableLayoutPanel2)
        Me.PanelTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelTop.Location = New System.Drawing.Point(0, 0)
        Me.PanelTop.Name = "PanelTop"
        Me.PanelTop.Size = New System.Drawing.Size(210, 23)
        Me.PanelTop.TabIndex = 1
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.btnHidePanel, 0, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(167, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(42, 23)
        Me.TableLayoutPanel2.TabIndex = 2
        '
        'btnHidePanel
        '
        Me.btnHidePanel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnHidePanel.Image = My.Resources.Resources.X_
        Me.btnHidePanel.Location = New System.Drawing.Point(3, 3)
        Me.btnHidePanel.Name = "btnHidePanel"
        Me.btnHidePanel.Size = New System.Drawing.Size(36, 17)
        Me.btnHidePanel.TabIndex = 0
        Me.btnHidePanel.UseVisualStyleBackColor = True
        '
        'PanelBottom
        '
        Me.PanelBottom.Controls.Add(Me.tLayout1)
        Me.PanelBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelBottom.Location = New System.Drawing.Point(0, 59)
        Me.PanelBottom.Name = "PanelBottom"
        Me.PanelBottom.Size = New System.Drawing.Size(210, 41)
        Me.PanelBottom.TabIndex = 0
        '
        'tLayout1
        '
        Me.tLayout1.BackColor = System.Drawing.Color.Transparent
        Me.tLayout1.ColumnCount = 1
        Me.tLayout1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 49.26109!))
        Me.tLayout1.Controls.Add(Me.btnShowOptions, 0, 0)
        Me.tLayout1.Location = New System.Drawing.Point(105, 6)
        Me.tLayout1.Name = "tLayout1"
        Me.tLayout1.RowCount = 1
        Me.tLayout1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tLayout1.Size = New System.Drawing.Size(101, 31)
        Me.tLayout1.TabIndex = 0
        '
        'btnShowOptions
        '
        Me.btnShowOptions.BackColor = System.Drawing.Color.Transparent
        Me.btnShowOptions.Location = New System.Drawing.Point(3, 3)
        Me.btnShowOptions.Name = "btnShowOptions"
        Me.btnShowOptions.Size = New System.Drawing.Size(94, 25)
        Me.btnShowOptions.TabIndex = 1
        Me.btnShowOptions.Text = "Show Options"
        Me.btnShowOptions.UseVisualStyleBackColor = False
        '
        'ctlTab
        '
        Me.ctlTab.ContextMenuStrip = Me.ctxTabControl
        Me.ctlTab.Cursor = System.Windows.Forms.Cursors.Default
        Me.ctlTab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctlTab.Location = New System.Drawing.Point(0, 0)
        Me.ctlTab.Name = "ctlTab"
        Me.ctlTab.SelectedIndex = 0
        Me.ctlTab.ShowToolTips = True
        Me.ctlTab.Size = New System.Drawing.Size(992, 539)
        Me.ctlTab.TabIndex = 0
        '
        'ctxTabControl
        '
        Me.ctxTabControl.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxNewTab, Me.ctxCloseTab})
        Me.ctxTabControl.Name = "ctxTabControl"
        Me.ctxTabControl.Size = New System.Drawing.Size(133, 48)
        '
        'ctxNewTab
        '
        Me.ctxNewTab.Name = "ctxNewTab"
        Me.ctxNewTab.Size = New System.Drawing.Size(132, 22)
        Me.ctxNewTab.Text = "New Tab"
        '
        'ctxCloseTab
        '
        Me.ctxCloseTab.Name = "ctxCloseTab"
        Me.ctxCloseTab.Size = New System.Drawing.Size(132, 22)
        Me.ctxCloseTab.Text = "Close Tab"
        '
        'SPanel2
        '
        Me.SPanel2.Name = "SPanel2"
        Me.SPanel2.Width = 400
        '
        'SPanel1
        '
        Me.SPanel1.Name = "SPanel1"
        Me.SPanel1.Width = 500
        '
        'SPanel0
        '
        Me.SPanel0.Name = "SPanel0"
        Me.SPanel0.Width = 200
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 619)
        Me.StatusBar1.Margin = New System.Windows.Forms.Padding(1)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.SPanel0, Me.SPanel1, Me.SPanel2})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(992, 22)
        Me.StatusBar1.TabIndex = 5
        '
        'cboLIST
        '
        Me.cboLIST.ImageStream = CType(resources.GetObject("cboLIST.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.cboLIST.TransparentColor = System.Drawing.Color.Transparent
        Me.cboLIST.Images.SetKeyName(0, "altavista.ico")
        Me.cboLIST.Images.SetKeyName(1, "aol.ico")
        Me.cboLIST.Images.SetKeyName(2, "ask.ico")
        Me.cboLIST.Images.SetKeyName(3, "Google.ico")
        Me.cboLIST.Images.SetKeyName(4, "yahoo.ico")
        Me.cboLIST.Images.SetKeyName(5, "mw.ico")
        Me.cboLIST.Images.SetKeyName(6, "wikipedia.ico")
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(992, 641)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Internet Exploder"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.PanelTop.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.PanelBottom.ResumeLayout(False)
        Me.tLayout1.ResumeLayout(False)
        Me.ctxTabControl.ResumeLayout(False)
        CType(Me.SPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SPanel0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
