Imports System.Runtime.InteropServices
Imports SHDocVw
Imports vbAccelerator.Components.Controls
Imports Microsoft.Win32
Imports System.Resources
Imports System.ComponentModel
Imports System.Drawing
Imports System.Diagnostics

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Main

    Inherits System.Windows.Forms.Form
    '-------------------------------------------------------------------
    'Variables
#Region "Variables"
    Private cmdGUID As Guid
    ''' <summary>
    ''' Stays Nothing until assigned, so any use before creation throws a NullReferenceException.
    ''' </summary>
    Private pBar As ProgressBar
    ''' <summary>
    ''' Holds a reference into Tv's node tree. After that node is removed it still refers to a
    ''' detached node, not Nothing.
    ''' </summary>
    Private CurNode As Windows.Forms.TreeNode
    Private MEnabled As Boolean

    Private XPbar As ExplorerBar
    ''' <summary>
    ''' A Boolean field starts as False, so settings are not saved on exit until something sets this
    ''' flag.
    ''' </summary>
    Private SaveSettingsOnExit As Boolean

    ''' <summary>
    ''' ArrayList is untyped, so every item read back is an Object and must be cast. A wrong element
    ''' type surfaces only at run time.
    ''' </summary>
    Private BarItemArray As ArrayList
    ''' <summary>
    ''' Kept beside BarItemArray. Any code that pairs the two lists by index depends on both being
    ''' added to and removed from in the same order.
    ''' </summary>
    Private BarItemTagArray As ArrayList
#End Region

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Owned components are released only on an explicit Dispose. On the finalizer path they
        ' may already be finalized, so touching them there is unsafe.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call always runs, even when components is Nothing, so the form's window handle
        ' and child controls are still released.
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Loads the settings, builds the globe, the search-engine combo, the side panel and the
    ''' favorites, and opens the first tab on the start page.
    ''' </summary>
    Private Sub Main_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' CGID_IWebBrowser, the group of the browser's Find, View Source and Options commands.
        cmdGUID = New Guid("ED016940-BD5B-11CF-BA4E-00C04FD70816")
        STP.RunFirst()
        DEC.regMGestures = My.Computer.Registry.GetValue(DEC.AppRegKey, "Mouse Gestures", Nothing)
        ' The progress bar sits in the status bar's first panel.
        pBar = New ProgressBar
        pBar.SetBounds(2, 3, SPanel0.Width - 4, StatusBar1.Height - 6)
        StatusBar1.Controls.Add(pBar)
        LoadAniArray()
        MakeGif()
        MakeIconCombo()
        XBarSetup()
        LoadFavorites()
        ' Where the system has no Favorites folder, the start goes on without the watcher.
        If IO.Directory.Exists(Environment.GetFolderPath(Environment.SpecialFolder.Favorites)) Then SetWatch()
        ASF.NewTabPage(ASF.GetStartPage())
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents tsG As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsSrc As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtSrc As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripLabel5 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents mnuGestures As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Declared as the acclExplorerBar control, which is a different declared type from the
    ''' ExplorerBar held in XPbar.
    ''' </summary>
    Friend WithEvents XBar As vbAccelerator.Components.Controls.acclExplorerBar
    Friend WithEvents Tv As System.Windows.Forms.TreeView
    Friend WithEvents FileToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNewTab As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrintPreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents XPSERVICEPACK2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuDCookies As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDelCache As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TOOLSToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cboLIST As System.Windows.Forms.ImageList
End Class
