Imports InternetExploder

Public Class BrowserTests

    ''' <summary>
    ''' Types the address into the address box and clicks the go button, so the load takes the same
    ''' path as an address a user enters.
    ''' </summary>
    Private Shared Sub Go(ByVal address As String)
        Main.cboAddy.Text = address
        Main.tsG.PerformClick()
    End Sub

    ''' <summary>
    ''' Runs the select-all menu item and then reads the document's selection range, so the result
    ''' is the page's visible text without markup. For page A this is "Alpha text". It also leaves
    ''' the whole page selected.
    ''' </summary>
    Private Shared Function PageText() As String
        Main.mnuSall.PerformClick()
        Return Browser.Document.selection.createRange().text
    End Function

    <Fact>
    Public Sub GoShowsThePageAndBackAndForwardMoveBetweenPages()
        Run(Sub()
                Main.mnuNewTab.PerformClick()
                Go(PageA)
                ' The browser and the address box both hold the file URI that Url builds, not the
                ' plain path that Go typed.
                Assert.Equal(Url(PageA), Browser.LocationURL)
                Assert.Equal(Url(PageA), Main.cboAddy.Text)
                ' The caption is the page title, two spaces, a dash and two spaces, then the
                ' program's name.
                Assert.Equal("Page A  -  Internet Exploder", Main.Text)
                Assert.Equal("Alpha text", PageText())
                ' The control ends each load with progress -1.
                Main.w_ProgressChange(Browser, New AxSHDocVw.DWebBrowserEvents2_ProgressChangeEvent With {.progress = -1, .progressMax = 100})
                Go(PageB)
                ' Back after loading B has to return to A, and forward then returns to B, so the
                ' history holds both entries in order.
                Main.tsB.PerformClick()
                Assert.Equal(Url(PageA), Browser.LocationURL)
                Main.tsF.PerformClick()
                Assert.Equal(Url(PageB), Browser.LocationURL)
                Assert.Equal("Bravo text", PageText())
            End Sub)
    End Sub

    <Fact>
    Public Sub RefreshReloadsAndHomeOpensTheStartPage()
        Dim page As String = IO.Path.Combine(Pages, "changing.html")
        ' The file is rewritten between the first load and the refresh, so the "after" check
        ' passes only if refresh reads the file again.
        IO.File.WriteAllText(page, "before")
        Run(Sub()
                Main.mnuNewTab.PerformClick()
                Go(page)
                IO.File.WriteAllText(page, "after")
                Main.tsR.PerformClick()
                Assert.Equal("after", PageText())
                ' Home goes to the HomePage setting that UI's start writes, which is page A.
                Main.tsH.PerformClick()
                Assert.Equal(Url(PageA), Browser.LocationURL)
            End Sub)
    End Sub

    <Fact>
    Public Sub SelectAllAndCopyPutThePageTextOnTheClipboard()
        Run(Sub()
                Main.mnuNewTab.PerformClick()
                Go(PageA)
                Main.mnuSall.PerformClick()
                Main.mnuCpy.PerformClick()
                ' The clipboard text may carry a trailing line end, hence TrimEnd.
                Assert.Equal("Alpha text", Clipboard.GetText().TrimEnd())
                ' Cut and then paste on a page that cannot be edited must leave its text as it
                ' was.
                Main.mnuCt.PerformClick()
                Main.mnuPst.PerformClick()
                Assert.Equal("Alpha text", PageText())
                ' Ctrl+X in the address box is the box's own cut, not a menu's shortcut (the
                ' program's Exit is unhooked while the key is tried).
                Dim exitItem As ToolStripMenuItem = Main.mnuExit
                Main.mnuExit = Nothing
                ' The message is WM_KEYDOWN (0x100) for X, addressed to the combo box's own
                ' window. ToolStripManager's shared ProcessCmdKey is not public, so it is reached
                ' by reflection. It returns True when a tool strip item takes Ctrl+X as its
                ' shortcut.
                Dim key As Message = Message.Create(Main.cboAddy.ComboBox.Handle, &H100, New IntPtr(Keys.X), IntPtr.Zero)
                Dim taken As Boolean = GetType(ToolStripManager).GetMethod("ProcessCmdKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).Invoke(Nothing, {key, Keys.Control Or Keys.X})
                ' Exit is restored before the assertion, so a failure does not leave it unhooked
                ' for later tests.
                Main.mnuExit = exitItem
                Assert.False(taken)
            End Sub)
    End Sub

    <Fact>
    Public Sub PageCommandsReachTheBrowserWithTheCurrentPage()
        ' Output runs the whole sequence on the UI thread and returns what it wrote to standard
        ' output. Each expected line is a command followed by page B's URL, which shows every
        ' command went to the selected tab's browser.
        Dim written As String = Output(Sub()
                                           Main.mnuNewTab.PerformClick()
                                           Go(PageB)
                                           Main.mnuPrint.PerformClick()
                                           Main.mnuPrintPreview.PerformClick()
                                           Main.mnuPprops.PerformClick()
                                           Main.tsSa.PerformClick()
                                           Main.mnuFnd.PerformClick()
                                           Main.mnuVwSource.PerformClick()
                                           Main.mnuIOpts.PerformClick()
                                       End Sub)
        ' The trailing space in each string separates the command from the URL appended in the
        ' check below.
        For Each line As String In {"ExecWB OLECMDID_PRINT ", "ExecWB OLECMDID_PRINTPREVIEW ", "ExecWB OLECMDID_PROPERTIES ",
                                    "ExecWB OLECMDID_SAVEAS ", "Exec 1 Find ", "Exec 2 View Source ", "Exec 3 Internet Options "}
            Assert.Contains(line & Url(PageB), written)
        Next
    End Sub

    <Fact>
    Public Sub NewTabOpensABlankPageAndCloseTabNeverClosesTheLast()
        Run(Sub()
                ' The count is taken first, so the check holds whatever tabs earlier tests left
                ' open.
                Dim tabs As Integer = Main.ctlTab.TabPages.Count
                Main.mnuNewTab.PerformClick()
                Assert.Equal(tabs + 1, Main.ctlTab.TabPages.Count)
                Assert.Equal("about:blank", Browser.LocationURL)
                Assert.True(Main.ctxCloseTab.Enabled)
                While Main.ctlTab.TabPages.Count > 1
                    ' The close item closes the tab whose Tag is in Misc.TagID, so each pass
                    ' closes the first tab until one is left.
                    Misc.TagID = Main.ctlTab.TabPages(0).Tag
                    Main.ctxCloseTab.PerformClick()
                End While
                Assert.False(Main.ctxCloseTab.Enabled)
                ' A click on the disabled item must leave the last tab and its browser in place.
                Main.ctxCloseTab.PerformClick()
                Assert.Equal(1, Main.ctlTab.TabPages.Count)
                Assert.NotNull(Browser)
            End Sub)
    End Sub

    <Fact>
    Public Sub ScriptErrorsShowOnlyWhileChecked()
        Run(Sub()
                ' The item toggles: checked means script errors are shown, so the browser is not
                ' silent. The second click unchecks it, and every browser in BArray, including the
                ' tab opened afterwards, must then be silent.
                Main.mnuSErrors.PerformClick()
                Assert.True(Main.mnuSErrors.Checked)
                Assert.False(Browser.Silent)
                Main.mnuSErrors.PerformClick()
                Main.mnuNewTab.PerformClick()
                Assert.All(Misc.ASF.BArray.Cast(Of AxSHDocVw.AxWebBrowser)(), Sub(b) Assert.True(b.Silent))
            End Sub)
    End Sub

    ' A click on the address that a page shows for a link that opens a new window.
    Private Shared Sub ClickPopupLink(ByVal tab As TabPage, ByVal address As String)
        Main.ctlTab.SelectedTab = tab
        ' tab.Controls(0) is the tab's browser, as the cast in the popup test shows. The link
        ' event is raised on the first control inside it.
        Raise(tab.Controls(0).Controls(0), "OnLinkClicked", New LinkClickedEventArgs(address))
    End Sub

    <Fact>
    Public Sub APopupLinkOpensInANewSelectedTab()
        Dim page As String = IO.Path.Combine(Pages, "popup.html")
        ' Both links have target _blank. The first uses only page B's path, so it resolves against
        ' this file page. The second is an http address on port 1 of localhost.
        IO.File.WriteAllText(page, "<a href=""" & New Uri(PageB).AbsolutePath & """ target=""_blank"">B</a> <a href=""http://localhost:1/far/page"" target=_blank>Far</a>")
        Dim opener As TabPage = Nothing
        Run(Sub()
                Main.mnuNewTab.PerformClick()
                Go(page)
                opener = Main.ctlTab.SelectedTab
                Dim tabs As Integer = Main.ctlTab.TabPages.Count
                ClickPopupLink(opener, Url(PageB))
                Assert.Equal(tabs + 1, Main.ctlTab.TabPages.Count)
                Assert.Equal(Url(PageB), Browser.LocationURL)
                Assert.Equal(Url(page), CType(opener.Controls(0), AxSHDocVw.AxWebBrowser).LocationURL)
                ' Checked here so that the second popup's navigation is spoken. The "Speak:" line
                ' it writes is captured by Output below.
                Main.mnuSBA.Checked = True
            End Sub)
        ' Output calls Run itself, so it sits outside Run. opener carries the tab across the
        ' calls.
        Dim spoken As String = Output(Sub() ClickPopupLink(opener, "http://localhost:1/far/page"))
        Run(Sub()
                Main.mnuSBA.Checked = False
                ' The new tab is expected on the host's root address, not on the link's full path.
                Assert.Equal("http://localhost:1/", Browser.LocationURL)
            End Sub)
        Assert.Contains("Speak: navigating to localhost:1", spoken)
    End Sub

    <Fact>
    Public Sub WorkOfflineLoadsNoHttpPageInOpenOrNewTabsButFiles()
        Run(Sub()
                Main.mnuNewTab.PerformClick()
                ' While work offline is on, an http address shows the offline notice, both in the
                ' open tab and in a tab opened afterwards. A file page still loads. Once it is
                ' turned off, the same address gives the ordinary failure page.
                Main.mnuWoffline.PerformClick()
                Go("http://localhost:1/")
                Assert.StartsWith("This page is not available offline", PageText())
                Main.mnuNewTab.PerformClick()
                Go("http://localhost:1/")
                Assert.StartsWith("This page is not available offline", PageText())
                Go(PageA)
                Assert.Equal("Alpha text", PageText())
                Main.mnuWoffline.PerformClick()
                Go("http://localhost:1/")
                Assert.StartsWith("The page cannot be displayed", PageText())
            End Sub)
    End Sub

    <Fact>
    Public Sub OpenShowsTheChosenFileInTheCurrentTab()
        Run(Sub() Main.mnuNewTab.PerformClick())
        ' Choosing runs the click on the UI thread and enters page B in the file dialog the click
        ' opens. The selected tab's browser then has to show page B.
        Choosing(PageB, Sub() Main.tsOp.PerformClick())
        Run(Sub() Assert.Equal(Url(PageB), Browser.LocationURL))
    End Sub
End Class
