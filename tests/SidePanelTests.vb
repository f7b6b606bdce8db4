Imports InternetExploder
Imports Microsoft.Win32

Public Class SidePanelTests

    ' Clicks the side panel's link with this tag where the panel draws it: a bar's title line is
    ' 24 pixels high, each item 20, and 8 pixels part two bars.
    Private Shared Sub ClickLink(ByVal tag As String)
        ' top starts at a 4-pixel margin. Each click lands 40 pixels from the left and 10 pixels
        ' into the item's row. For the first bar's second item, top is 4 + 24 + 20 = 48, so the
        ' click is at y 58. An unknown tag throws rather than clicking elsewhere.
        Dim top As Integer = 4
        For Each bar In Main.XBar.Bars
            top += 24
            For Each item In bar.Items
                If tag.Equals(item.Tag) Then
                    Raise(Main.XBar, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 40, top + 10, 0))
                    Exit Sub
                End If
                top += 20
            Next
            top += 8
        Next
        Throw New ArgumentException("no link " & tag)
    End Sub

    <Fact>
    Public Sub SimpleOptionsOpensThePanelOnItsBarsAndTheButtonsSwitchAndHideIt()
        Run(Sub()
                ' The panel opens with the side bars and the tree hidden. btnShowOptions shows the
                ' tree, and btnHidePanel collapses the whole panel.
                Main.mnuSoptions.PerformClick()
                Assert.False(Main.SplitContainer1.Panel1Collapsed)
                Assert.False(Main.Tv.Visible)
                Assert.Equal({"Options", "Internet Options", "Tab Pages"}, Main.XBar.Bars.Select(Function(b) b.Text))
                Main.btnShowOptions.PerformClick()
                Assert.True(Main.Tv.Visible)
                Main.btnHidePanel.PerformClick()
                Assert.True(Main.SplitContainer1.Panel1Collapsed)
            End Sub)
    End Sub

    <Fact>
    Public Sub LinksDoWhatTheirTagsSay()
        ' Output runs everything on the UI thread. What the links write is checked after it
        ' returns.
        Dim written As String = Output(Sub()
                                           ' new_tab opens a tab on the home page, page A, so the
                                           ' commands below carry page A's URL.
                                           ClickLink("new_tab")
                                           Assert.Equal(Url(PageA), Browser.LocationURL)
                                           ClickLink("internet_options")
                                           ClickLink("page_properties")
                                           ClickLink("privacy_settings")
                                           ClickLink("desktop_shortcut")
                                           Dim errors As Boolean = Main.mnuSErrors.Checked
                                           ' script_errors toggles the menu item, so a second
                                           ' click puts it back.
                                           ClickLink("script_errors")
                                           Assert.NotEqual(errors, Main.mnuSErrors.Checked)
                                           ClickLink("script_errors")
                                           ' close_tab closes tabs until one is left. The extra
                                           ' click must leave that last tab open.
                                           While Main.ctlTab.TabPages.Count > 1
                                               ClickLink("close_tab")
                                           End While
                                           ClickLink("close_tab")
                                           Assert.Equal(1, Main.ctlTab.TabPages.Count)
                                           ClickLink("browser_options")
                                           ' The options form is closed again so that it does not
                                           ' stay open into later tests.
                                           Assert.True(MainOptionsForm.Visible)
                                           MainOptionsForm.Close()
                                       End Sub)
        Assert.Contains("Exec 3 Internet Options " & Url(PageA), written)
        Assert.Contains("ExecWB OLECMDID_PROPERTIES " & Url(PageA), written)
        Assert.Contains("ShellUIHelper.ShowBrowserUI PrivacySettings", written)
        Assert.Contains("ShellUIHelper.AddDesktopComponent " & Url(PageA) & " website", written)
    End Sub

    <Fact>
    Public Sub ShowInternetCacheReportsTheMissingCacheFolderAsViewShowCacheDoes()
        Dim shown As List(Of String) = Answering(DialogResult.OK, Sub() ClickLink("show_cache"))
        ' The side panel link and the View menu item must show the same single message about the
        ' missing file name.
        Assert.Equal(Answering(DialogResult.OK, Sub() Main.mnuScache.PerformClick()), shown)
        Assert.Contains("file name has not been provided", shown.Single())
    End Sub

    Private Shared ReadOnly Property MainOptionsForm As Form
        Get
            ' The default form instance belongs to the UI thread, so this property is read only
            ' inside Run or Output.
            Return InternetExploder.My.MyProject.Forms.MainOptions
        End Get
    End Property

    <Fact>
    Public Sub ViewFavoritesAndTheFavoritesButtonShowAndHideTheTree()
        Run(Sub()
                Main.mnuFvr.PerformClick()
                Assert.False(Main.SplitContainer1.Panel1Collapsed)
                Assert.True(Main.Tv.Visible)
                Assert.Equal("Hide Favorites", Main.mnuFvr.Text)
                Main.tsFa.PerformClick()
                Assert.True(Main.SplitContainer1.Panel1Collapsed)
                Assert.Equal("Show Favorites", Main.mnuFvr.Text)
                Main.tsFa.PerformClick()
                Main.btnHidePanel.PerformClick()
                Assert.True(Main.SplitContainer1.Panel1Collapsed)
                Assert.Equal("Show Favorites", Main.mnuFvr.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub CheckEmailAsksForAClientOnceThenStartsIt()
        Dim started As String = IO.Path.Combine(Pages, "mail-started")
        Dim client As String = IO.Path.Combine(Pages, "mail.sh")
        ' The client is a shell script that creates the marker file, and chmod makes it
        ' executable. The marker is removed and the Mail Client setting cleared, so the first
        ' click finds no client.
        IO.File.WriteAllText(client, "#!/bin/sh" & vbLf & "touch '" & started & "'" & vbLf)
        Process.Start("chmod", "+x " & client).WaitForExit()
        IO.File.Delete(started)
        Registry.SetValue("HKEY_LOCAL_MACHINE\" & AppKey, "Mail Client", "")

        ' With no client set, Check Email asks once. Answering Yes opens MailPicker.
        Dim asked As List(Of String) = Answering(DialogResult.Yes, Sub() Main.tsE.PerformClick())
        Assert.Contains("You do not currently have a mail client set", asked.Single())
        Run(Sub()
                Dim picker = InternetExploder.My.MyProject.Forms.MailPicker
                Assert.True(picker.Visible)
            End Sub)
        ' Browse picks the script, and OK stores it as Mail Client and starts it, so the marker
        ' appears.
        Choosing(client, Sub() InternetExploder.My.MyProject.Forms.MailPicker.btnBrowse.PerformClick())
        Run(Sub() InternetExploder.My.MyProject.Forms.MailPicker.btnOK.PerformClick())
        Assert.Equal(client, Setting("Mail Client"))
        WaitFor(started)
        IO.File.Delete(started)
        ' With a client set, no question is asked and the client starts again.
        Assert.Empty(Answering(DialogResult.No, Sub() Main.tsE.PerformClick()))
        WaitFor(started)
        ' A client that was moved away is reported, by Check Email and by the picker, which closes.
        IO.File.Delete(client)
        Assert.Single(Answering(DialogResult.OK, Sub() Main.tsE.PerformClick()))
        Dim moved = InternetExploder.My.MyProject.Forms.MailPicker
        ' The picker's OK with the missing path shows one message and closes the picker, which
        ' leaves it disposed.
        Assert.Single(Answering(DialogResult.OK, Sub()
                                                      moved.Show()
                                                      moved.txtClient.Text = client
                                                      moved.btnOK.PerformClick()
                                                  End Sub))
        Assert.True(moved.IsDisposed)
    End Sub

    Private Shared Sub WaitFor(ByVal file As String)
        ' Polls up to 50 times, 100 ms apart, about five seconds, because the client runs as a
        ' separate process. The final assert reports the file's path if it never appeared.
        For tries As Integer = 1 To 50
            If IO.File.Exists(file) Then Exit Sub
            Threading.Thread.Sleep(100)
        Next
        Assert.True(IO.File.Exists(file), file)
    End Sub

    <Fact>
    Public Sub SearchOpensTheChosenEnginesAddressInANewTab()
        Run(Sub()
                For Each item As ToolStripItem In {Main.cboAddy, Main.tsG, Main.tsSrc, Main.txtSrc, Misc.DEC.icoComboHost}
                    ' Placement Main means each item sits on the strip itself, not in its
                    ' overflow.
                    Assert.Equal(ToolStripItemPlacement.Main, item.Placement)
                Next
                Assert.Equal(150, Main.txtSrc.Width)
                Dim tabs As Integer = Main.ctlTab.TabPages.Count
                Main.txtSrc.Text = " new york "
                ' With no engine selected (-1), a search opens no tab. Index 3 is the Google
                ' entry. The text is trimmed and the space becomes "+": " new york " gives
                ' q=new+york in a new tab.
                Misc.DEC.icoCombo.SelectedIndex = -1
                Main.tsSrc.PerformClick()
                Assert.Equal(tabs, Main.ctlTab.TabPages.Count)
                Misc.DEC.icoCombo.SelectedIndex = 3
                Main.tsSrc.PerformClick()
                Assert.Equal(tabs + 1, Main.ctlTab.TabPages.Count)
                Assert.Equal("http://www.google.com/search?hl=en&lr=&q=new+york", Browser.LocationURL)
            End Sub)
    End Sub
End Class
