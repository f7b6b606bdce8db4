' Drives the main window's menus, toolbar buttons and side panel for a tabbed browser built on the
' WebBrowser ActiveX control. Most handlers speak a short announcement through SPK when DEC.SOBA
' is set. They then act on the browser that ASF.GetCurrentBrowser returns for the selected tab, or
' call a helper on the form. The security items write paired registry values: a setting under
' DEC.AppRegKey and a per-executable feature-control flag under HKEY_LOCAL_MACHINE. These items
' keep the security band item consistent by setting each other's Checked state, which runs their
' handlers again. The favorites tree Tv is rebuilt from the user's Favorites folder by
' LoadFavorites, LoadSubFolders and GetUrl after the favorites dialogs and whenever the watcher
' set up by SetWatch reports a .url change; a double-click navigates to the node kept in CurNode.
Partial Public Class Main
    Inherits System.Windows.Forms.Form



    Private Sub mnuManageFavorites_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMFvr.Click
        ' Each menu handler speaks its action only while DEC.SOBA is True, so turning that item
        ' off silences every announcement in this file except read-to-me.
        If DEC.SOBA = True Then SPK.Speak("manage favorites")
        Dim mSH As New SHDocVw.ShellUIHelper
        Try
            ' Opens the shell's Organize Favorites dialog, which blocks until the user closes it,
            ' so the LoadFavorites call below sees the edits already on disk.
            mSH.ShowBrowserUI("OrganizeFavorites", Nothing)
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
        mSH = Nothing
        ' Rebuilds the tree even when the dialog failed, so it always matches the Favorites folder
        ' afterwards.
        LoadFavorites()

    End Sub
    Private Sub mnuAdd2Favorites_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdd2Fvr.Click
        If DEC.SOBA = True Then SPK.Speak("add to favorites")
        Dim mSH As New SHDocVw.ShellUIHelper
        Dim IE As AxSHDocVw.AxWebBrowser
        Try
            ' Adds the page in the selected tab, using its current URL and title; if there is no
            ' browser or page, the failure is shown in a message box.
            IE = ASF.GetCurrentBrowser(ctlTab.SelectedTab)
            mSH.AddFavorite(IE.LocationURL, IE.LocationName)

        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
        mSH = Nothing
        ' Reload so the new favorite appears in the tree without waiting for the watcher.
        LoadFavorites()

    End Sub


    Private Sub mnuDeleteCookies_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDCookies.Click, tsCk.Click
        If DEC.SOBA = True Then SPK.Speak("deleting cookies")
        ASF.DeleteCookies()
    End Sub

    Private Sub mnuPageProperties_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPprops.Click
        If DEC.SOBA = True Then SPK.Speak("page properties")

        PageProperties()

    End Sub

    ''' <summary>
    ''' One handler serves the menu item and the toolbar button; the Handles list binds all of them,
    ''' so renaming a control means updating this list.
    ''' </summary>
    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPr.Click, _
    tsP.Click, mnuPrint.Click
        If DEC.SOBA = True Then SPK.Speak("print")

        Print()
    End Sub
    Private Sub mnuPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPprv.Click, mnuPrintPreview.Click
        If DEC.SOBA = True Then SPK.Speak("print preview")

        PrintPreview()

    End Sub
    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEx.Click, mnuExit.Click
        If DEC.SOBA = True Then SPK.Speak("exiting application")

        End
    End Sub
    Private Sub mnuShowCache_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuScache.Click, tsCC.Click

        If DEC.SOBA = True Then SPK.Speak("internet cache folder")

        InetCache()
    End Sub
    Private Sub mnuPrivacySettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPsettings.Click
        If DEC.SOBA = True Then SPK.Speak("privacy settings")

        PrivacySettings()
    End Sub

    Private Sub mnuImportFavorites_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuIFvr.Click

        If DEC.SOBA = True Then SPK.Speak("import i e favorites")
        Dim fld As New OpenFileDialog
        ' Starts the picker in the user's Favorites folder, the same folder LoadFavorites reads.
        fld.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Favorites)
        ' Cancelling the dialog imports nothing.
        If fld.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim mSH As New SHDocVw.ShellUIHelper
        Try
            ' True imports into the favorites from the chosen file.
            mSH.ImportExportFavorites(True, fld.FileName)
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
        mSH = Nothing

    End Sub
    Private Sub mnuExportFavorites_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExFvr.Click
        If DEC.SOBA = True Then SPK.Speak("export i e favorites")


        Dim fld As New SaveFileDialog
        fld.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Favorites)
        ' Cancelling the save dialog exits before any export is attempted.
        If fld.ShowDialog() <> DialogResult.OK Then Exit Sub

        Dim mSH As New SHDocVw.ShellUIHelper
        Try
            ' False exports the favorites to the chosen file.
            mSH.ImportExportFavorites(False, fld.FileName)
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
        mSH = Nothing

    End Sub

    Private Sub mnuDesktopShortcut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDshortcut.Click
        If DEC.SOBA = True Then SPK.Speak("desktop shortcut")

        DesktopShortcut()
    End Sub
    Private Sub mnuOpenLocalFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOLF.Click, tsOp.Click
        If DEC.SOBA = True Then SPK.Speak("open file")

        Dim fbox As New OpenFileDialog
        Try
            fbox.Filter = "HTML Files (*.htm)|*.htm|HTML Files (*.html)|*.html|PDF (*.pdf)|*.pdf|TextFiles(*.txt)|*.txt|Gif Files (*.gif)|*.gif|JPEG Files (*.jpg)|*.jpeg|PNG Files (*.png)|*.png|Art Files (*.art)|*.art|AU Fles (*.au)|*.au|AIFF Files (*.aif|*.aiff|XBM Files (*.xbm)|*.xbm|All Files (*.*)|*.*"
            fbox.Title = "Open local file.."
            fbox.ShowDialog()
            ' On cancel FileName stays empty, so no navigation happens. A failure here is shown
            ' in a message box.
            If fbox.FileName > "" Then
                Dim IE As AxSHDocVw.AxWebBrowser
                IE = ASF.GetCurrentBrowser(ctlTab.SelectedTab)
                IE.Navigate(fbox.FileName)
            End If
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
    End Sub

    Private Sub mnuWorkOffline_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWoffline.CheckStateChanged
        ' The two If blocks are exclusive and map the checked state straight onto
        ' DEC.WorkingOffline, which is then copied to every browser.
        If mnuWoffline.Checked = True Then
            DEC.WorkingOffline = True
            If DEC.SOBA = True Then SPK.Speak("working offline")

        End If
        If mnuWoffline.Checked = False Then
            DEC.WorkingOffline = False
            If DEC.SOBA = True Then SPK.Speak("working online")
        End If
        ' Each open browser works offline as the item says; NewTabPage hands it to new ones.
        For Each browser As AxSHDocVw.AxWebBrowser In ASF.BArray
            browser.Offline = DEC.WorkingOffline
        Next

    End Sub

    Private Sub mnuOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSoptions.Click

        ' Three cases: a collapsed panel is opened on the options view; an open panel showing the
        ' tree switches to options; an open panel already on options is left alone. Only the first
        ' case is announced.
        If SplitContainer1.Panel1Collapsed = True Then
            If DEC.SOBA = True Then SPK.Speak("show simple options")

            SplitContainer1.Panel1Collapsed = False
            Tv.Visible = False
            ' The button label names the view the button will switch to next, not the one now
            ' shown.
            btnShowOptions.Text = "Show Favorites"
        Else
            If SplitContainer1.Panel1Collapsed = False And Tv.Visible = True Then
                Tv.Visible = False
                btnShowOptions.Text = "Show Favorites"

            End If
        End If
    End Sub

    Private Sub mnuAppOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMoptions.Click
        If DEC.SOBA = True Then SPK.Speak("main options")

        MainOptions.Show()


    End Sub


    Private Sub mnuUseSecurityBand_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUSB.CheckedChanged
        ' Checking writes 1 to both the app's UseSBand value and the security band feature flag
        ' for the executable name; unchecking writes 0 to both.
        If mnuUSB.Checked = True Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\software\microsoft\internet explorer\main\featurecontrol\feature_securityband", "ultra browse.exe", 1)
            My.Computer.Registry.SetValue(DEC.AppRegKey, "UseSBand", 1)
            If DEC.SOBA = True Then SPK.Speak("internet explorer security band, enabled")

        End If
        If mnuUSB.Checked = False Then
            ' Unchecking the band first unchecks every dependent option; each of those changes
            ' runs its own handler, which writes its 0 values before the band's own values are
            ' cleared below.
            If mnuRDL.Checked = True Then mnuRDL.Checked = False
            If mnuRAX.Checked = True Then mnuRAX.Checked = False
            ' This one is guarded by CanSelect rather than by its current checked state.
            If mnuIEsecr.CanSelect = True Then mnuIEsecr.Checked = False

            If mnuBpopups.Checked = True Then mnuBpopups.Checked = False
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\software\microsoft\internet explorer\main\featurecontrol\feature_securityband", "ultra browse.exe", 0)
            My.Computer.Registry.SetValue(DEC.AppRegKey, "UseSBand", 0)

            If DEC.SOBA = True Then SPK.Speak("internet explorer security band, disabled")
        End If
    End Sub

    Private Sub mnuIESecurity_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuIEsecr.CheckedChanged


        If mnuIEsecr.Checked = True Then
            ' Each dependent option forces the band on first; that fires
            ' mnuUseSecurityBand_CheckedChanged, which writes the band flags before this option
            ' writes its own.
            If mnuUSB.Checked = False Then mnuUSB.Checked = True
            My.Computer.Registry.SetValue(DEC.AppRegKey, "IE Security", 1)
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\software\microsoft\internet explorer\main\featurecontrol\feature_localmachine_lockdown", "ultra browse.exe", 1)
            If DEC.SOBA = True Then SPK.Speak("internet explorer security, enabled")

        End If
        ' Turning this option off writes 0 to both values but says nothing, unlike turning it on.
        If mnuIEsecr.Checked = False Then
            My.Computer.Registry.SetValue(DEC.AppRegKey, "IE Security", 0)
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\software\microsoft\internet explorer\main\featurecontrol\feature_localmachine_lockdown", "ultra browse.exe", 0)
        End If
    End Sub

    Private Sub mnuRestrictDownloads_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRDL.CheckedChanged
        If mnuRDL.Checked = True Then
            ' Same pattern as IE Security: ensure the band is on, then store the app setting and
            ' the download-restriction feature flag together.
            If mnuUSB.Checked = False Then mnuUSB.Checked = True
            My.Computer.Registry.SetValue(DEC.AppRegKey, "RestrictDownloads", 1)
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\software\microsoft\internet explorer\main\featurecontrol\feature_restrict_download", "ultra browse.exe", 1)
            If DEC.SOBA = True Then SPK.Speak("restricting downloads")
        End If
        If mnuRDL.Checked = False Then
            My.Computer.Registry.SetValue(DEC.AppRegKey, "RestrictDownloads", 0)
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\software\microsoft\internet explorer\main\featurecontrol\feature_restrict_download", "ultra browse.exe", 0)

        End If

    End Sub

    Private Sub mnuRestrictAX_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRAX.CheckedChanged
        If mnuRAX.Checked = True Then
            ' Same pattern: band on first, then the app setting and the ActiveX-install feature
            ' flag.
            If mnuUSB.Checked = False Then mnuUSB.Checked = True
            My.Computer.Registry.SetValue(DEC.AppRegKey, "RestrictAX", 1)
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\software\microsoft\internet explorer\main\featurecontrol\feature_restrict_activexinstall", "ultra browse.exe", 1)

            If DEC.SOBA = True Then SPK.Speak("restricting active x control downloads")
        End If
        If mnuRAX.Checked = False Then
            My.Computer.Registry.SetValue(DEC.AppRegKey, "RestrictAX", 0)
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\software\microsoft\internet explorer\main\featurecontrol\feature_restrict_activexinstall", "ultra browse.exe", 0)
        End If

    End Sub

    Private Sub mnuBlockPopups_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBpopups.CheckedChanged
        If mnuBpopups.Checked = True Then

            ' Same pattern: band on first, then the app setting and the pop-up management feature
            ' flag.
            If mnuUSB.Checked = False Then mnuUSB.Checked = True
            My.Computer.Registry.SetValue(DEC.AppRegKey, "BlockPopups", 1)
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\software\microsoft\internet explorer\main\featurecontrol\feature_weboc_popupmanagement", "ultra browse.exe", 1)

            If DEC.SOBA = True Then SPK.Speak("blocking popups")
        End If
        If mnuBpopups.Checked = False Then
            My.Computer.Registry.SetValue(DEC.AppRegKey, "BlockPopups", 0)
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\software\microsoft\internet explorer\main\featurecontrol\feature_weboc_popupmanagement", "ultra browse.exe", 0)
        End If
    End Sub

    Private Sub mnuVoiceEnabled_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuVcommands.CheckedChanged
        If mnuVcommands.Checked = True Then
            ' A missing registry value comes back as Nothing and converts to 0, so a first run
            ' reads as UseTTS 0.
            Dim mTTS As Integer = My.Computer.Registry.GetValue(DEC.AppRegKey, "UseTTS", Nothing)
            Dim mTTSMessage As Integer = My.Computer.Registry.GetValue(DEC.AppRegKey, "ShowTTSMessage", Nothing)
            ' The prompt form appears only when voice has never been enabled (UseTTS 0) and the
            ' prompt flag is nonzero. For example, UseTTS 0 and ShowTTSMessage 1 opens the prompt;
            ' UseTTS 0 and ShowTTSMessage 0 starts listening at once and stores UseTTS 1.
            If mTTS = 0 And mTTSMessage <> 0 Then
                UseTTS.Show()
            Else
                ListenForCommands(mTTS)

            End If
        End If
        If mnuVcommands.Checked = False Then

            If DEC.SOBA = True Then SPK.Speak("not listening for commands")
            LST.StopListening()
            ' Clearing UseTTS means the next time the item is checked, the prompt rules above
            ' apply again.
            My.Computer.Registry.SetValue(DEC.AppRegKey, "UseTTS", 0)

        End If
    End Sub

    ''' <summary>
    ''' Starts listening for voice commands; UseTTS goes on through here as well.
    ''' </summary>
    Friend Sub ListenForCommands(ByVal mTTS As Integer)
        If DEC.SOBA = True Then SPK.Speak("now listening for your commands")
        LST.StartListening()
        ' Only a stored 0 is changed, so an existing nonzero value is kept as it is.
        If mTTS = 0 Then My.Computer.Registry.SetValue(DEC.AppRegKey, "UseTTS", 1)
    End Sub

    Private Sub mnuReadText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuR2Me.Click
        Dim IE As AxSHDocVw.AxWebBrowser
        Dim oDOC As mshtml.IHTMLDocument2
        Dim oSel As mshtml.IHTMLTxtRange
        Dim mText As String

        IE = ASF.GetCurrentBrowser(ctlTab.SelectedTab)
        oDOC = IE.Document
        ' Builds a text range from the page's current selection; mText is whatever text that range
        ' holds, which is empty when nothing is selected.
        oSel = oDOC.selection.createRange()
        mText = oSel.text
        ' Speaks regardless of DEC.SOBA, because speaking is the action itself here.
        SPK.Speak(mText)


    End Sub
    Private Sub mnuNewTabPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNtb.Click, mnuNewTab.Click
        ' An empty address is passed, so the new tab's start behavior is left to ASF.NewTabPage.
        ASF.NewTabPage("")
    End Sub


    Private Sub mnuAdd2BlackList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuA2BL.Click
        Dim IE As AxSHDocVw.AxWebBrowser
        IE = ASF.GetCurrentBrowser(ctlTab.SelectedTab)
        ' Passes the full URL of the page in the selected tab as the blacklist entry.
        ASF.AddURL2BlackList(IE.LocationURL.ToString)
        If DEC.SOBA = True Then SPK.Speak("site has been added to blacklist")
    End Sub

    Private Sub mnuViewBlackList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSBL.Click
        If DEC.SOBA = True Then SPK.Speak("show blacklist")

        BlackList.Show()
    End Sub

    Private Sub mnuSOBA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSBA.CheckedChanged
        ' Updates the in-memory flag read by every handler and persists it as 1 or 0 under
        ' DEC.AppRegKey.
        If mnuSBA.Checked = True Then
            DEC.SOBA = True
            My.Computer.Registry.SetValue(DEC.AppRegKey, "SOBA", 1)


        Else
            DEC.SOBA = False
            My.Computer.Registry.SetValue(DEC.AppRegKey, "SOBA", 0)
        End If
    End Sub

    Private Sub mnuDelCache_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelCache.Click
        ASF.DeleteCache()
    End Sub
    Private Sub btnHidePanel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHidePanel.Click

        If SplitContainer1.Panel1Collapsed = False Then
            SplitContainer1.Panel1Collapsed = True
            ' The menu text is only switched when it still reads Hide Favorites, so the View
            ' Favorites item stays in step with the collapsed panel.
            If mnuFvr.Text = "Hide Favorites" Then mnuFvr.Text = "Show Favorites"
        End If
    End Sub

    ' View Favorites and the Favorites button show the side panel on the favorites tree, or hide it
    ' when the tree already shows.
    Private Sub mnuFavorites_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFvr.Click, tsFa.Click
        ' After hiding, Tv stays visible, so the next click takes the else branch because the
        ' panel is collapsed and opens it on the tree again.
        If SplitContainer1.Panel1Collapsed = False And Tv.Visible = True Then
            SplitContainer1.Panel1Collapsed = True
            mnuFvr.Text = "Show Favorites"
        Else
            SplitContainer1.Panel1Collapsed = False
            Tv.Visible = True
            btnShowOptions.Text = "Show Options"
            mnuFvr.Text = "Hide Favorites"
        End If
    End Sub

    Private Sub btnShowOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowOptions.Click
        ' Switches the open panel between the favorites tree and the options without collapsing
        ' it; the label names what the next click shows.
        If Tv.Visible = True Then
            Tv.Visible = False
            btnShowOptions.Text = "Show Favorites"
        Else
            If Tv.Visible = False Then
                Tv.Visible = True
                btnShowOptions.Text = "Show Options"
            End If
        End If
    End Sub

    Private Sub btnHidePanel_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SplitContainer1.Panel1Collapsed = True
    End Sub
    Private Sub LoadFavorites()
        ' Clears and rebuilds the whole tree each time. Root node 0 is Favorites; image 0 is the
        ' normal icon and image 1 the selected icon for every node.
        Tv.Nodes.Clear()
        Tv.Nodes.Add("Favorites")
        Tv.Nodes(0).ImageIndex = 0
        Tv.Nodes(0).SelectedImageIndex = 1

        Dim subnode As TreeNode
        Try
            ' Folders are added before files, so folder nodes come first under the root; each
            ' folder is filled recursively by LoadSubFolders before the next one is added.
            Dim mFolders() As String = IO.Directory.GetDirectories(Environment.GetFolderPath(Environment.SpecialFolder.Favorites))
            For Each f As String In mFolders
                subnode = New TreeNode
                Dim ar() As String
                Dim last As Int16
                ' The last piece of the path split on backslashes is the folder name; for example,
                ' a path ending in \Favorites\News gives the node text News, while Tag keeps the
                ' full path.
                ar = Split(f, "\", , CompareMethod.Text)
                last = UBound(ar)
                subnode.ImageIndex = 0
                subnode.SelectedImageIndex = 1
                subnode.Text = ar(last)
                subnode.Tag = f
                Tv.Nodes(0).Nodes.Add(subnode)
                LoadSubFolders(subnode, f)

            Next
            mFolders = IO.Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.Favorites))
            For Each l As String In mFolders
                ' Any file whose path contains .ini anywhere, in any letter case, is skipped; all
                ' other files become link nodes.
                If InStr(l, ".ini", CompareMethod.Text) Then

                Else
                    subnode = New TreeNode
                    Dim fs As New IO.FileInfo(l)
                    Dim ar() As String
                    ' Drops the .url extension for the label: News.url gives News; a name without
                    ' .url keeps its full name.
                    ar = Split(fs.Name, ".url", , CompareMethod.Text)
                    subnode.Text = ar(0)
                    subnode.ImageIndex = 0
                    subnode.SelectedImageIndex = 1
                    ' Link nodes carry the URL in Tag, or Nothing when GetUrl cannot read one;
                    ' tv_DoubleClick relies on this to tell links from folders.
                    subnode.Tag = GetUrl(l)
                    Tv.Nodes(0).Nodes.Add(subnode)
                End If

            Next
        Catch ex As Exception

        End Try
        subnode = Nothing
    End Sub
    ''' <summary>
    ''' Mirrors LoadFavorites for one folder: child folders first, each filled recursively, then its
    ''' files as link nodes under mNode. An error stops only this folder's listing.
    ''' </summary>
    Private Sub LoadSubFolders(ByVal mNode As TreeNode, ByVal mPath As String)
        Dim subnode As TreeNode
        Try
            Dim mFolders() As String = IO.Directory.GetDirectories(mPath)
            For Each f As String In mFolders
                subnode = New TreeNode
                Dim ar() As String
                Dim last As Int16
                ar = Split(f, "\", , CompareMethod.Text)
                last = UBound(ar)
                subnode.ImageIndex = 0
                subnode.SelectedImageIndex = 1
                subnode.Text = ar(last)
                subnode.Tag = f
                mNode.Nodes.Add(subnode)
                LoadSubFolders(subnode, f)

            Next
            mFolders = IO.Directory.GetFiles(mPath)
            For Each l As String In mFolders
                If InStr(l, ".ini", CompareMethod.Text) Then

                Else
                    subnode = New TreeNode
                    Dim fs As New IO.FileInfo(l)
                    Dim ar() As String
                    ar = Split(fs.Name, ".url", , CompareMethod.Text)
                    subnode.Text = ar(0)
                    subnode.ImageIndex = 0
                    subnode.SelectedImageIndex = 1
                    subnode.Tag = GetUrl(l)
                    mNode.Nodes.Add(subnode)
                End If

            Next

        Catch ex As Exception

        End Try
        subnode = Nothing
    End Sub
    Private Function GetUrl(ByVal mPath As String) As String
        Dim fs As IO.FileStream
        Dim sr As IO.StreamReader
        Dim lb As ListBox
        Dim fline As String
        Dim xline() As String
        Try
            ' Reads every line of the shortcut file into a throwaway ListBox, which is only used
            ' as a line list.
            fs = New IO.FileStream(mPath, IO.FileMode.Open, IO.FileAccess.Read)
            sr = New IO.StreamReader(fs)
            lb = New ListBox
            lb.Items.Clear()

            Do
                fline = sr.ReadLine
                If fline IsNot Nothing Then lb.Items.Add(fline)
            Loop Until fline Is Nothing
            ' Takes the second line (index 1) and returns the text after URL=; for example, a
            ' second line URL=X yields X.
            xline = Split(lb.Items(1), "URL=", , CompareMethod.Text)
            Return xline(1)
        Catch ex As Exception

        Finally
            ' Finally runs after the Return above as well, so the streams are closed on success
            ' and on failure.
            If sr IsNot Nothing Then sr.Close()
            If fs IsNot Nothing Then fs.Close()
            fs = Nothing
            sr = Nothing
            lb = Nothing

        End Try

        Return Nothing
    End Function
    Private Sub tv_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Tv.AfterSelect
        ' Remembers the selected node, because the DoubleClick event does not supply one.
        CurNode = e.Node

    End Sub

    Private Sub tv_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tv.DoubleClick
        Dim mSite As AxSHDocVw.AxWebBrowser
        mSite = ASF.GetCurrentBrowser(ctlTab.SelectedTab)
        If CurNode Is Nothing Then Exit Sub
        If InStr(CurNode.Tag, "http://", CompareMethod.Text) Or InStr(CurNode.Tag, "https://", CompareMethod.Text) Then
            mSite.Navigate(CurNode.Tag)

        End If

        If InStr(CurNode.Tag, "FTP://", CompareMethod.Text) Then
            mSite.Navigate(CurNode.Tag)
        End If

    End Sub
    Private Sub RefreshTV()
        Tv.Refresh()
    End Sub


    Private Sub SetWatch()
        ' Call once: each call adds another set of handlers to the same watcher, and each set
        ' reloads the tree again for every event.
        DEC.Watcher.Filter = "*.url"
        ' Only *.url files in the Favorites folder that LoadFavorites reads, and its subfolders,
        ' raise events.
        DEC.Watcher.Path = Environment.GetFolderPath(Environment.SpecialFolder.Favorites)
        DEC.Watcher.IncludeSubdirectories = True
        AddHandler DEC.Watcher.Changed, AddressOf watcher_change
        AddHandler DEC.Watcher.Created, AddressOf watcher_change
        AddHandler DEC.Watcher.Deleted, AddressOf watcher_change
        AddHandler DEC.Watcher.Renamed, AddressOf watcher_renamed
        DEC.Watcher.EnableRaisingEvents = True
    End Sub


    Private Sub watcher_change(ByVal sender As System.Object, ByVal e As System.IO.FileSystemEventArgs)
        ' Created, Changed and Deleted all lead to a full rebuild rather than to an update of a
        ' single node.
        If e.ChangeType = IO.WatcherChangeTypes.Created Then
            LoadFavorites()
        End If

        If e.ChangeType = IO.WatcherChangeTypes.Changed Then
            LoadFavorites()
        End If
        If e.ChangeType = IO.WatcherChangeTypes.Deleted Then
            LoadFavorites()
        End If
    End Sub
    Private Sub watcher_renamed(ByVal sender As System.Object, ByVal e As System.IO.RenamedEventArgs)
        If e.ChangeType = IO.WatcherChangeTypes.Renamed Then

            ' A rename also triggers a full reload, so renamed favorites show their new names.
            LoadFavorites()
        End If

    End Sub

    Private Sub mnuGestures_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGestures.CheckedChanged
        EnableGestures(mnuGestures.Checked)
    End Sub

    Private Sub tsFF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsFF.Click
        InetCache(Environment.SpecialFolder.Favorites)
    End Sub

    Private Sub tsHF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsHF.Click
        InetCache(Environment.SpecialFolder.History)
    End Sub

    ' The clean-ups chosen in Main Options ("... On Browser Exit").
    Private Sub Main_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Each clean-up runs only when its stored value is exactly 1; a missing value reads as
        ' Nothing, which compares as 0 and is skipped.
        If My.Computer.Registry.GetValue(DEC.AppRegKey, "Delete Cookies", Nothing) = 1 Then ASF.delCookies()
        If My.Computer.Registry.GetValue(DEC.AppRegKey, "Delete Cache", Nothing) = 1 Then ASF.DeleteCache()
        ' History is cleared through the same DeleteCache routine, given the History special
        ' folder.
        If My.Computer.Registry.GetValue(DEC.AppRegKey, "Delete History", Nothing) = 1 Then ASF.DeleteCache(Environment.SpecialFolder.History)
    End Sub

    Private Sub tsB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsB.Click
        ' The toolbar navigation buttons always act on the browser of the tab selected at the
        ' moment of the click.
        ASF.GetCurrentBrowser(ctlTab.SelectedTab).GoBack()
    End Sub

    Private Sub tsF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsF.Click
        ASF.GetCurrentBrowser(ctlTab.SelectedTab).GoForward()
    End Sub

    Private Sub tsS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsS.Click
        ASF.GetCurrentBrowser(ctlTab.SelectedTab).Stop()
    End Sub

    Private Sub tsR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsR.Click
        ASF.GetCurrentBrowser(ctlTab.SelectedTab).Refresh()
    End Sub

    Private Sub tsH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsH.Click
        ' Home navigates to the address returned by ASF.GetStartPage.
        ASF.GetCurrentBrowser(ctlTab.SelectedTab).Navigate(ASF.GetStartPage())
    End Sub

    ' Go opens the address typed in the address box in the current tab.
    Private Sub tsG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsG.Click
        ASF.GetCurrentBrowser(ctlTab.SelectedTab).Navigate(cboAddy.Text)
    End Sub

    Private Sub tsSa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsSa.Click
        SaveAs()
    End Sub

    Private Sub tsSrc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsSrc.Click
        Search()
    End Sub

    Private Sub mnuCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCpy.Click
        ASF.ControlCopy()
    End Sub

    Private Sub mnuCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCt.Click
        ASF.ControlCut()
    End Sub

    Private Sub mnuPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPst.Click
        ASF.ControlPaste()
    End Sub

    Private Sub mnuSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSall.Click
        ASF.SelectAll()
    End Sub

    Private Sub mnuViewSource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuVwSource.Click
        Try
            ViewSource()
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
    End Sub

    Private Sub mnuFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFnd.Click
        Try
            Find()
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
    End Sub

    Private Sub mnuInternetOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuIOpts.Click
        InternetOptions()
    End Sub

    ' A browser shows script errors only while Show Script Errors is checked.
    Private Sub mnuScriptErrors_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSErrors.CheckedChanged
        For Each browser As AxSHDocVw.AxWebBrowser In ASF.BArray
            ' Silent suppresses script error dialogs, so it is set to the opposite of the checkbox
            ' for each browser now in ASF.BArray.
            browser.Silent = Not mnuSErrors.Checked
        Next
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbt.Click
        ' Title and version come from the assembly information.
        MsgBox(My.Application.Info.Title & " " & My.Application.Info.Version.ToString, MsgBoxStyle.Information, "About")
    End Sub
End Class
