' Builds the form's side task panel and handles the embedded web browser's events for the tabbed
' browser window. XBarSetup fills the panel with link items whose Tag strings Xbar_ItemClick
' dispatches to the commands lower in the file. The w_ handlers react to navigation, progress,
' new-window and lock-icon events. Most of them work on the browser that ASF.GetCurrentBrowser
' returns for ctlTab.SelectedTab, not on the event sender. The command methods get the current
' page's document or browser the same way, then run a shell or OLE command on it, so a tab must be
' selected before any of them runs.
Imports System.Runtime.InteropServices
Imports Microsoft
Imports Microsoft.Win32
Imports System.Drawing.Drawing2D
Imports System.IO.Path
Partial Public Class Main
    Inherits System.Windows.Forms.Form
#Region "Variables"
#End Region
#Region "ToolBar Etc..."
    ''' <summary>
    ''' Must run once before the panel is used: each call attaches another ItemClick handler and
    ''' appends a fresh set of bars, so a second call would duplicate both the items and the click
    ''' dispatch.
    ''' </summary>
    Private Sub XBarSetup()

        ' add event handler
        AddHandler XBar.ItemClick, AddressOf Xbar_ItemClick
        XBar.Cursor = Cursors.Arrow

        ' add some bars
        Dim bar1 As vbAccelerator.Components.Controls.ExplorerBar
        ' Three bars are built in order (Options, Internet Options, Tab Pages) and each is added
        ' to XBar before its items are filled in, so the panel shows them in that order.
        Dim bar2 As vbAccelerator.Components.Controls.ExplorerBar
        Dim bar3 As vbAccelerator.Components.Controls.ExplorerBar
        bar1 = New vbAccelerator.Components.Controls.ExplorerBar
        bar1.Text = "Options"
        bar1.TitleForeColor = Color.Black
        bar1.TitleForeColorHot = Color.Black
        bar1.IconIndex = 0
        XBar.Bars.Add(bar1)

        ' add all the link items to the bar1
        Dim linkitem10 As vbAccelerator.Components.Controls.ExplorerBarLinkItem
        Dim linkitem11 As vbAccelerator.Components.Controls.ExplorerBarLinkItem
        linkitem10 = New vbAccelerator.Components.Controls.ExplorerBarLinkItem
        linkitem10.Text = "Browser Options"
        ' Every link item's Tag must match a Case string in Xbar_ItemClick exactly; a Tag with no
        ' matching Case is clicked silently with no effect.
        linkitem10.Tag = "browser_options"
        linkitem10.ToolTipText = "Browser Options"
        linkitem10.ForeColorHot = Color.BlueViolet
        linkitem10.ForeColor = Color.Blue
        ' IconIndex is an index into the panel's image list, so changing the list's order changes
        ' which picture each item shows.
        linkitem10.IconIndex = 8
        bar1.Items.Add(linkitem10)
        ' Add some text line
        Dim textItem10 As New vbAccelerator.Components.Controls.ExplorerBarTextItem
        ' The empty text items only add a blank row between links as a spacer; they carry no Tag
        ' and so never match a Case in the click handler.
        textItem10.Text = ""
        bar1.Items.Add(textItem10)
        linkitem11 = New vbAccelerator.Components.Controls.ExplorerBarLinkItem
        linkitem11.Text = "Check Email"
        linkitem11.Tag = "check_email"
        linkitem11.ToolTipText = "Check Email"
        linkitem11.ForeColorHot = Color.BlueViolet
        linkitem11.ForeColor = Color.Blue
        linkitem11.IconIndex = 4
        bar1.Items.Add(linkitem11)

        bar2 = New vbAccelerator.Components.Controls.ExplorerBar
        bar2.Text = "Internet Options"
        bar2.TitleForeColor = Color.Black
        bar2.TitleForeColorHot = Color.Black
        bar2.IconIndex = 1
        XBar.Bars.Add(bar2)

        'bar2 items
        Dim linkitemIO As vbAccelerator.Components.Controls.ExplorerBarLinkItem
        linkitemIO = New vbAccelerator.Components.Controls.ExplorerBarLinkItem
        linkitemIO.Text = "Internet Options"
        linkitemIO.Tag = "internet_options"
        linkitemIO.ToolTipText = "Internet Options"
        linkitemIO.ForeColorHot = Color.BlueViolet
        linkitemIO.ForeColor = Color.Blue
        linkitemIO.IconIndex = 3
        bar2.Items.Add(linkitemIO)
        'add a blank line.....
        Dim textItem12 As New vbAccelerator.Components.Controls.ExplorerBarTextItem
        textItem12.Text = ""
        bar2.Items.Add(textItem12)
        ' Add link items
        Dim linkitemIC As vbAccelerator.Components.Controls.ExplorerBarLinkItem
        linkitemIC = New vbAccelerator.Components.Controls.ExplorerBarLinkItem
        linkitemIC.Text = "Show Internet Cache"
        linkitemIC.Tag = "show_cache"
        linkitemIC.ToolTipText = "Show Internet Cache"
        linkitemIC.ForeColorHot = Color.BlueViolet
        linkitemIC.ForeColor = Color.Blue
        linkitemIC.IconIndex = 0
        bar2.Items.Add(linkitemIC)
        'add a blank line.....
        Dim textItem13 As New vbAccelerator.Components.Controls.ExplorerBarTextItem
        textItem13.Text = ""
        bar2.Items.Add(textItem13)
        ' Add a link item
        Dim linkitemP As vbAccelerator.Components.Controls.ExplorerBarLinkItem
        linkitemP = New vbAccelerator.Components.Controls.ExplorerBarLinkItem
        linkitemP.Text = "Privacy Settings"
        linkitemP.Tag = "privacy_settings"
        linkitemP.ToolTipText = "Privacy Settings"
        linkitemP.ForeColorHot = Color.BlueViolet
        linkitemP.ForeColor = Color.Blue
        linkitemP.IconIndex = 20
        bar2.Items.Add(linkitemP)
        'add a blank line.....
        Dim textItem26 As New vbAccelerator.Components.Controls.ExplorerBarTextItem
        textItem26.Text = ""
        bar2.Items.Add(textItem26)
        ' Add link items
        Dim linkitemDS As vbAccelerator.Components.Controls.ExplorerBarLinkItem
        linkitemDS = New vbAccelerator.Components.Controls.ExplorerBarLinkItem
        linkitemDS.Text = "Create Desktop Shortcut"
        linkitemDS.Tag = "desktop_shortcut"
        linkitemDS.ToolTipText = "Create Desktop Shortcut"
        linkitemDS.ForeColorHot = Color.BlueViolet
        linkitemDS.ForeColor = Color.Blue
        linkitemDS.IconIndex = 21
        bar2.Items.Add(linkitemDS)
        'add a blank line.....
        Dim textItem27 As New vbAccelerator.Components.Controls.ExplorerBarTextItem
        textItem27.Text = ""
        bar2.Items.Add(textItem27)
        'add a link items....
        Dim linkitemPP As vbAccelerator.Components.Controls.ExplorerBarLinkItem
        linkitemPP = New vbAccelerator.Components.Controls.ExplorerBarLinkItem
        linkitemPP.Text = "Page Properties"
        linkitemPP.Tag = "page_properties"
        linkitemPP.ToolTipText = "Page Properties"
        linkitemPP.ForeColorHot = Color.BlueViolet
        linkitemPP.ForeColor = Color.Blue
        linkitemPP.IconIndex = 22
        bar2.Items.Add(linkitemPP)
        'add a blank line.....
        Dim textItem28 As New vbAccelerator.Components.Controls.ExplorerBarTextItem
        textItem28.Text = ""
        bar2.Items.Add(textItem28)
        'add link item
        Dim linkitemPSE As vbAccelerator.Components.Controls.ExplorerBarLinkItem
        linkitemPSE = New vbAccelerator.Components.Controls.ExplorerBarLinkItem
        linkitemPSE.Text = "Show Script Errors"
        linkitemPSE.Tag = "script_errors"
        linkitemPSE.ToolTipText = "Show Script Errors"
        linkitemPSE.ForeColorHot = Color.BlueViolet
        linkitemPSE.ForeColor = Color.Blue
        linkitemPSE.IconIndex = 23
        bar2.Items.Add(linkitemPSE)
        'add a blank line.....
        Dim textItem43 As New vbAccelerator.Components.Controls.ExplorerBarTextItem
        textItem43.Text = ""
        bar2.Items.Add(textItem43)
        'add link items for cookies.....
        Dim linkitem14 As vbAccelerator.Components.Controls.ExplorerBarLinkItem
        linkitem14 = New vbAccelerator.Components.Controls.ExplorerBarLinkItem
        linkitem14.Text = "Delete Cookies"
        linkitem14.Tag = "delete_cookies"
        linkitem14.ToolTipText = "Delete Cookies"
        linkitem14.ForeColorHot = Color.BlueViolet
        linkitem14.ForeColor = Color.Blue
        linkitem14.IconIndex = 1
        bar2.Items.Add(linkitem14)

        ' No IconIndex is set on this bar or its two items, so they keep the control's default
        ' icon setting.
        bar3 = New vbAccelerator.Components.Controls.ExplorerBar
        bar3.Text = "Tab Pages"
        bar3.TitleForeColor = Color.Black
        bar3.TitleForeColorHot = Color.Black
        XBar.Bars.Add(bar3)

        'Bar3 items

        Dim linkitem16 As vbAccelerator.Components.Controls.ExplorerBarLinkItem
        linkitem16 = New vbAccelerator.Components.Controls.ExplorerBarLinkItem
        linkitem16.Text = "New Tabpage"
        linkitem16.Tag = "new_tab"
        linkitem16.ForeColorHot = Color.BlueViolet
        linkitem16.ForeColor = Color.Blue
        linkitem16.ToolTipText = "New Tabpage"
        bar3.Items.Add(linkitem16)
        ' add a blank line
        Dim textItem20 As New vbAccelerator.Components.Controls.ExplorerBarTextItem
        textItem20.Text = ""
        bar3.Items.Add(textItem20)

        Dim linkitem15 As vbAccelerator.Components.Controls.ExplorerBarLinkItem
        linkitem15 = New vbAccelerator.Components.Controls.ExplorerBarLinkItem
        linkitem15.Text = "Close Current Tab"
        linkitem15.Tag = "close_tab"
        linkitem15.ForeColorHot = Color.BlueViolet
        linkitem15.ForeColor = Color.Blue
        linkitem15.ToolTipText = "Close Current Tab"
        bar3.Items.Add(linkitem15)

    End Sub

    ''' <summary>
    ''' Dispatches on the clicked item's Tag, the strings set in XBarSetup. Text spacer items have
    ''' no Tag and fall through every Case.
    ''' </summary>
    Private Sub Xbar_ItemClick(ByVal Sender As Object, ByVal args As vbAccelerator.Components.Controls.ExplorerBarItemClickEventArgs)

        Select Case args.Item.Tag
            Case "browser_options"
                ' The options form is shown first and then its first radio button is checked, so
                ' it always opens on that page whatever was chosen last time.
                MainOptions.Show()
                MainOptions.Radio1.Checked = True
            Case "check_email"
                CheckEmail()
            Case "internet_options"
                InternetOptions()
            Case "show_cache"
                ' Reuses the menu item's click handler, passing this event's sender and args as
                ' its parameters.
                mnuShowCache_Click(Sender, args)
            Case "privacy_settings"
                PrivacySettings()
            Case "desktop_shortcut"
                DesktopShortcut()
            Case "page_properties"
                PageProperties()
            Case "script_errors"
                ' Flips the menu item's check state. Any effect on script error display comes from
                ' whatever reacts to mnuSErrors, not from this handler.
                If mnuSErrors.Checked = False Then
                    mnuSErrors.Checked = True
                ElseIf mnuSErrors.Checked = True Then
                    mnuSErrors.Checked = False
                End If
            Case "delete_cookies"
                ASF.DeleteCookies()
            Case "new_tab"
                ASF.NewTabPage(ASF.GetStartPage())
            Case "close_tab"
                ' The last remaining tab is never closed. Otherwise each tab's Tag holds its
                ' index, which is passed to ASF.RemoveTab.
                If ctlTab.TabPages.Count = 1 Then
                    Exit Sub
                Else
                    Dim CurrentIndex As Integer = ctlTab.SelectedTab.Tag
                    ASF.RemoveTab(CurrentIndex)
                End If

        End Select
    End Sub
    ''' <summary>
    ''' Starts the mail client saved as "Mail Client", else offers to choose one (the side panel's
    ''' Check Email and the e-mail button).
    ''' </summary>
    Private Sub CheckEmail() Handles tsE.Click
        ' A missing value comes back as Nothing, and VB compares Nothing equal to "", so a missing
        ' and an empty setting both lead to the prompt below.
        Dim emailprgm As String = My.Computer.Registry.GetValue(DEC.AppRegKey, "Mail Client", Nothing)
        If emailprgm <> "" Then
            Try
                ' Errors from starting the saved program, such as a path that no longer exists,
                ' are shown to the user instead of being raised.
                Process.Start(emailprgm)
            Catch ex As Exception
                MsgBox(ex.Message.ToString)
            End Try
        Else
            Dim Response As String = MsgBox("You do not currently have a mail client set for this application." & vbCrLf & "Would you like to set one now?", MsgBoxStyle.YesNo)
            ' Choosing No leaves the setting empty, so the prompt comes back on the next attempt.
            If Response = vbYes Then
                MailPicker.Show()
            Else
                Exit Sub
            End If
        End If
    End Sub
#End Region
#Region "Webbrowser Event Handlers"
#Region "Progress Mogul"
    ' Note: Webbrowser Progress events are raised for each control in a tab, not the tab as a whole...
    Sub w_ProgressChange(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_ProgressChangeEvent)
        'MAX=100% LOAD VALUE
        pBar.Maximum = e.progressMax
        'CURRENT LOAD VALUE, kept inside the bar's range (the control sends -1 when loading ends)
        pBar.Value = Math.Max(0, Math.Min(e.progress, e.progressMax))
    End Sub
#End Region
#Region "Blacklist"
    ''' <summary>
    ''' The blacklist check reads the address being opened; the replacement page is written into
    ''' the selected tab's current page.
    ''' </summary>
    Sub w_BeforeNavigate2(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_BeforeNavigate2Event)
        ' Turned on at the start of every navigation, before the blacklist test, so it also runs
        ' for pages that end up blocked.
        DEC.aniTime.Enabled = True

        Dim browser As AxSHDocVw.AxWebBrowser
        Dim doc As mshtml.IHTMLDocument2 ' An instance of an HTML document

        ' The browser is looked up from the selected tab, not taken from sender, so the page
        ' written below is the one in front of the user.
        browser = ASF.GetCurrentBrowser(ctlTab.SelectedTab) ' Set the browser equal to the tabpage we want to declare the document from
        doc = browser.Document

        'Checking to see if the site is in the blacklist here
        If CheckBlackList(e.uRL) Then
            ' The navigation event itself is not cancelled. Stop halts the load, and then the
            ' current document's body is replaced with the notice built below.
            browser.Stop()
            Dim tmpHTML As String = "<br><br><br><br><br>"
            tmpHTML += "<center><h2>This site has been restricted</h2></center>"
            tmpHTML += "<br><br>"
            tmpHTML += "<center><h3>Please contact your parents or administrator to find out why</h3></center>"
            doc.body.innerHTML = tmpHTML
        Else
            ' Addresses not on the list leave the navigation untouched.
            Return
        End If
    End Sub
#End Region
#Region "Nav Complete"
    ' Webbrowser document navigation has completed to a site
    ' and currently is loading the page
    Sub w_NavigateComplete2(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_NavigateComplete2Event)
        tsB.Enabled = True
        tsF.Enabled = True
    End Sub
#End Region
#Region "Doc Complete"
    ' Webbrowser document has completed loading a site
    Sub w_DocumentComplete(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_DocumentCompleteEvent)

        Dim browser As AxSHDocVw.AxWebBrowser
        Dim doc As mshtml.IHTMLDocument2 ' An instance of an HTML document

        ' As in w_BeforeNavigate2, this uses the selected tab's browser rather than sender, so the
        ' tab, address box and title below always describe the tab in front.
        browser = ASF.GetCurrentBrowser(ctlTab.SelectedTab) ' Set the browser equal to the tabpage we want to declare the document from

        'NOTE: THIS NEEDS TO BE DONE TO BE GOOD TO BE ABLE TO DECLARE DOCUMENT AS IT'S COMMONLY KNOWN 
        'LIKE (E.G. document.getElementById.className) INSTEAD OF (doc.body.getElementById.InnerHTML)    
        '-----------------------------------------------------DO NOT DELETE THIS---------------------------
        doc = browser.Document

        'UPDATE TABPAGE
        ' The tooltip holds the page's address, which ctlTab_Selected puts back in the address box;
        ' the tab caption shows the host name.
        ctlTab.SelectedTab.ToolTipText = browser.LocationURL.ToString()
        cboAddy.Text = browser.LocationURL.ToString()
        ctlTab.SelectedTab.Text = doc.location.hostname.ToString()


        'update mainform title
        Me.Text = browser.Document.Title.ToString() & "  -  " & "Internet Exploder"

        ' StopMogul runs once the document is complete, closing the work started by enabling
        ' DEC.aniTime in w_BeforeNavigate2.
        StopMogul()
        'Update the Statusbar to show completion
        SPanel1.Text = browser.LocationName.ToString

    End Sub
#End Region
#End Region
    ''' <summary>
    ''' Every new-window request is cancelled and opened as a new tab in this form instead. The
    ''' address comes from ASF.getlink, not from the event arguments.
    ''' </summary>
    Sub w_NewWindow2(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_NewWindow2Event)
        Dim link As String
        Dim browser As AxSHDocVw.AxWebBrowser
        browser = ASF.GetCurrentBrowser(ctlTab.SelectedTab)
        browser.Stop()
        e.cancel = True
        link = ASF.getlink
        ' When DEC.SOBA is True, the link is shortened to its host, the host is spoken, and only
        ' that host is opened in the new tab. When it is False, the full link is opened.
        If DEC.SOBA = True Then
            If InStr(link, "://www.") Then
                link = Mid(link, link.IndexOf("://www.") + 8)
                If InStr(link, "/") Then
                    link = Strings.Left(link, link.IndexOf("/"))
                End If
                SPK.Speak("navigating to " & link)
                ASF.NewTabPage(link)
            ElseIf InStr(link, "://") Then
                link = Mid(link, link.IndexOf("://") + 4)
                If InStr(link, "/") Then
                    link = Strings.Left(link, link.IndexOf("/"))
                End If
                SPK.Speak("navigating to " & link)
                ASF.NewTabPage(link)
            Else
                ' link's one or the other or it's nothin but link....
                SPK.Speak("navigating to " & link)
                ' A link with no scheme separator is spoken and opened unchanged.
                ASF.NewTabPage(link)
            End If
        End If
        ' Tested separately, not as an Else, so exactly one of the two branches opens a tab for
        ' any Boolean value.
        If DEC.SOBA = False Then
            ASF.NewTabPage(link)
        End If
    End Sub
#Region "Security Icons"
    ''' <summary>
    ''' Maps the control's lock-icon level (0 to 6) to a status panel picture and label. Levels 0 to
    ''' 2 use image 5, and the encrypted levels 3 to 6 use image 6. Any other value leaves the panel
    ''' as it was.
    ''' </summary>
    Public Sub WB_SetSecureLockIcon(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_SetSecureLockIconEvent)
        ' Any failure here, such as a missing image index, is swallowed so that a lock-icon update
        ' never interrupts browsing.
        Try

        Select Case e.secureLockIcon
                ' insecure
            Case 0
                ' get a bitmap icon
                Dim bmp As New Bitmap(iList1.Images.Item(5))
                ' The image list entry is copied to a Bitmap and turned into an Icon through a
                ' native icon handle, because the status panel takes an Icon rather than an Image.
                Dim myIcon As Icon = Icon.FromHandle(bmp.GetHicon)
                SPanel2.Icon = myIcon
                SPanel2.Text = "  No Security"
                ' mixed security
            Case 1
                ' get a bitmap icon
                Dim bmp As New Bitmap(iList1.Images.Item(5))
                Dim myIcon As Icon = Icon.FromHandle(bmp.GetHicon)
                SPanel2.Icon = myIcon
                SPanel2.Text = "  Mixed Security"
                ' unknown
            Case 2
                ' get a bitmap icon
                Dim bmp As New Bitmap(iList1.Images.Item(5))
                Dim myIcon As Icon = Icon.FromHandle(bmp.GetHicon)
                SPanel2.Icon = myIcon
                SPanel2.Text = "  Unknown Security"
                ' 40
            Case 3
                Dim bmp As New Bitmap(iList1.Images.Item(6))
                Dim myIcon As Icon = Icon.FromHandle(bmp.GetHicon)
                SPanel2.Icon = myIcon
                SPanel2.Text = "  40Bit Security"
                ' 56
            Case 4
                Dim bmp As New Bitmap(iList1.Images.Item(6))
                Dim myIcon As Icon = Icon.FromHandle(bmp.GetHicon)
                SPanel2.Icon = myIcon
                SPanel2.Text = "  56Bit Security"
                ' fortezza
            Case 5
                Dim bmp As New Bitmap(iList1.Images.Item(6))
                Dim myIcon As Icon = Icon.FromHandle(bmp.GetHicon)
                SPanel2.Icon = myIcon
                SPanel2.Text = "  Fortezza Security"
                ' 128
            Case 6
                Dim bmp As New Bitmap(iList1.Images.Item(6))
                Dim myIcon As Icon = Icon.FromHandle(bmp.GetHicon)
                SPanel2.Icon = myIcon
                SPanel2.Text = "  128Bit Security"
        End Select
        Catch ex As Exception

        End Try

    End Sub
#End Region
#Region "Toolbar paint event handlers holy crap!"
    ''' <summary>
    ''' All three strips are drawn entirely by the PNT routines, so their look is changed there, not
    ''' here.
    ''' </summary>
    Private Sub ToolStrip1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ToolStrip1.Paint
        PNT.PaintStrip(ToolStrip1, e)
    End Sub
    Private Sub ToolStrip2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ToolStrip2.Paint
        PNT.PaintStrip2(ToolStrip2, e)
    End Sub
    Private Sub MenuStrip1_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles MenuStrip1.Paint
        PNT.MenuPaint(MenuStrip1, e)
    End Sub
#End Region

    ''' <summary>
    ''' Casts the current document to IOleCommandTarget and runs the ViewSource command in the
    ''' cmdGUID command group. The same pattern is used in Find and InternetOptions.
    ''' </summary>
    Public Sub ViewSource()
        If DEC.SOBA = True Then SPK.Speak("view source")

        Dim ieMenuPoint As IOleCommandTarget
        Dim oValue
        oValue = Nothing

        Try
            Dim browser As AxSHDocVw.AxWebBrowser
            browser = ASF.GetCurrentBrowser(ctlTab.SelectedTab)

            ieMenuPoint = browser.Document

            ' oValue is Nothing and is passed as both the input and the output argument, because
            ' this command needs no data either way.
            ieMenuPoint.Exec(cmdGUID, MiscCommandTarget.ViewSource, 0, oValue, oValue)

        Catch
            ' Any failure, including a tab with no loaded document (where the cast fails), is
            ' raised again as a new plain Exception that carries only the message. Callers must
            ' handle it.
            Throw New Exception(Err.GetException.Message)
        End Try

    End Sub
    Public Sub Find()
        If DEC.SOBA = True Then SPK.Speak("find")
        Dim ieMenuPoint As IOleCommandTarget
        Dim oValue
        oValue = Nothing

        Try
            Dim browser As AxSHDocVw.AxWebBrowser
            browser = ASF.GetCurrentBrowser(ctlTab.SelectedTab)
            ieMenuPoint = browser.Document

            ' Opens the find dialog for the current page, with the same error behavior as
            ' ViewSource.
            ieMenuPoint.Exec(cmdGUID, MiscCommandTarget.Find, 0, oValue, oValue)

        Catch
            Throw New Exception(Err.GetException.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Unlike ViewSource and Find, failures here are swallowed, so the dialog just fails to appear
    ''' if the document cannot take the command.
    ''' </summary>
    Public Sub InternetOptions()
        If DEC.SOBA = True Then SPK.Speak("internet options")
        Dim ieMenuPoint As IOleCommandTarget
        Dim oValue
        oValue = Nothing

        Try
            Dim browser As AxSHDocVw.AxWebBrowser
            browser = ASF.GetCurrentBrowser(ctlTab.SelectedTab)
            ieMenuPoint = browser.Document

            ieMenuPoint.Exec(cmdGUID, MiscCommandTarget.Options, 0, oValue, oValue)

        Catch
        End Try


    End Sub
    Public Sub DesktopShortcut()
        If DEC.SOBA = True Then SPK.Speak("desktop shortcut")
        Dim shell As New SHDocVw.ShellUIHelper
        Dim browser As AxSHDocVw.AxWebBrowser
        Try
            browser = ASF.GetCurrentBrowser(ctlTab.SelectedTab)

            ' The current page's address is passed to the shell helper as a website desktop
            ' component. Any error is shown to the user.
            shell.AddDesktopComponent(browser.LocationURL, "website")

        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
        shell = Nothing
    End Sub
    Public Sub PrivacySettings()
        If DEC.SOBA = True Then SPK.Speak("internet privacy settings")
        Dim shell As New SHDocVw.ShellUIHelper
        Try
            ' Asks the shell helper to show its privacy settings page. This needs no browser or
            ' tab, so it works even without a loaded page.
            shell.ShowBrowserUI("PrivacySettings", Nothing)

        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
        shell = Nothing

    End Sub
    Private Sub SaveAs()
        If DEC.SOBA = True Then SPK.Speak("save as")
        Try
            Dim browser As AxSHDocVw.AxWebBrowser
            browser = ASF.GetCurrentBrowser(ctlTab.SelectedTab)
            ' With DODEFAULT, the control decides whether to prompt the user. Print and
            ' PrintPreview use the same pattern, and errors are shown as information messages
            ' rather than raised.
            browser.ExecWB(SHDocVw.OLECMDID.OLECMDID_SAVEAS, SHDocVw.OLECMDEXECOPT.OLECMDEXECOPT_DODEFAULT)

        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Information)
        End Try


    End Sub
    Private Sub PrintPreview()
        Try

            Dim browser As AxSHDocVw.AxWebBrowser
            browser = ASF.GetCurrentBrowser(ctlTab.SelectedTab)
            ' Same pattern as SaveAs, but this opens the print preview window for the selected
            ' tab's page.
            browser.ExecWB(SHDocVw.OLECMDID.OLECMDID_PRINTPREVIEW, SHDocVw.OLECMDEXECOPT.OLECMDEXECOPT_DODEFAULT)
        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub Print()
        Try
            Dim browser As AxSHDocVw.AxWebBrowser
            browser = ASF.GetCurrentBrowser(ctlTab.SelectedTab)
            ' Also sent with DODEFAULT, so whether a print dialog appears is up to the control.
            browser.ExecWB(SHDocVw.OLECMDID.OLECMDID_PRINT, SHDocVw.OLECMDEXECOPT.OLECMDEXECOPT_DODEFAULT)
        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Information)
        End Try
    End Sub
End Class
