' Helpers for the tabbed browser: opening and closing tabs, finding the selected tab's browser,
' editing and highlighting commands on its page, reading a link target, choosing the start page,
' and clearing cookies, cache and a blacklist file. Each tab page and its browser share an integer
' Tag taken from the X counter. Pages are kept in the shared tpArray and browsers in BArray, and
' GetCurrentBrowser matches the selected page's Tag against BArray. GetCurrentBrowser also stores
' its result in Browser, which getlink reads, so a lookup must run before getlink.
Imports mshtml
Imports System.IO
Imports Microsoft.Win32
Public Class AppSubsAndFunctions
    Private Link As String
    ''' <summary>
    ''' Goes up by one for each new tab and never goes down, so a Tag is not reused after its tab is
    ''' removed.
    ''' </summary>
    Private X As Integer
    'Get the current browser as defined on the current tab
    Public Browser As AxSHDocVw.AxWebBrowser
    'This one's public
    Public BArray As New ArrayList()
    ''' <summary>
    ''' Paints every occurrence of Text in the current page's body with a yellow background and
    ''' black text.
    ''' </summary>
    Public Sub HiLiteAll(ByVal Text As String)
        Dim objBody As mshtml.HTMLBody
        Dim tr As IHTMLTxtRange
        Dim CurrentBrowser As AxSHDocVw.AxWebBrowser
        CurrentBrowser = Misc.ASF.GetCurrentBrowser(Main.ctlTab.SelectedTab)
        Dim doc As mshtml.HTMLDocument = CurrentBrowser.Document
        objBody = doc.body
        tr = objBody.createTextRange
        While (tr.findText(Text))
            tr.execCommand("BackColor", False, "yellow")
            tr.execCommand("ForeColor", False, "black")
            tr.execCommand("unselect", False, "")
            ' Moves the range to the end of the match so the next findText searches after it;
            ' without this the same match would be found again and the loop would not end.
            tr.collapse(False)
        End While
    End Sub

    ''' <summary>
    ''' Paints only the user's current selection, so Text is not used.
    ''' </summary>
    Public Sub HiLite(ByVal Text As String)
        Dim objBody As mshtml.HTMLBody
        Dim tr As IHTMLTxtRange
        Dim CurrentBrowser As AxSHDocVw.AxWebBrowser
        CurrentBrowser = Misc.ASF.GetCurrentBrowser(Main.ctlTab.SelectedTab)
        Dim doc As mshtml.IHTMLDocument2 = CurrentBrowser.Document
        tr = doc.selection.createRange()
        tr.execCommand("BackColor", False, "yellow")
        tr.execCommand("ForeColor", False, "black")
        tr.execCommand("unselect", False, "")
        tr.collapse(False)
    End Sub

    ''' <summary>
    ''' These edit methods send a built-in editing command to the selected tab's document; passing
    ''' True lets the command show any UI it has.
    ''' </summary>
    Public Sub ControlCopy()
        Dim w As AxSHDocVw.AxWebBrowser
        w = Me.GetCurrentBrowser(Main.ctlTab.SelectedTab)
        w.Document.ExecCommand("copy", True, Nothing)
    End Sub

    Public Sub ControlCut()
        Dim w As AxSHDocVw.AxWebBrowser
        w = Me.GetCurrentBrowser(Main.ctlTab.SelectedTab)
        w.Document.ExecCommand("cut", True, Nothing)
    End Sub

    Public Sub ControlPaste()
        Dim w As AxSHDocVw.AxWebBrowser
        w = Me.GetCurrentBrowser(Main.ctlTab.SelectedTab)
        w.Document.ExecCommand("paste", True, Nothing)
    End Sub

    Public Sub ControlDelete()
        Dim w As AxSHDocVw.AxWebBrowser
        w = Me.GetCurrentBrowser(Main.ctlTab.SelectedTab)
        w.Document.ExecCommand("delete", True, Nothing)
    End Sub

    Public Sub SelectAll()
        Dim w As AxSHDocVw.AxWebBrowser
        w = Me.GetCurrentBrowser(Main.ctlTab.SelectedTab)
        w.Document.execcommand("SelectAll", True, Nothing)
    End Sub

    ''' <summary>
    ''' Pulls the href value out of the focused element's HTML in Browser, which the last
    ''' GetCurrentBrowser call set.
    ''' </summary>
    Public Function getlink() As String
        Dim l As String = ""
        l = Browser.Document.ActiveElement.OuterHtml.TrimStart("")
        Dim sX As Integer = l.IndexOf("href=")
        ' Adding 7 turns the 0-based IndexOf result into the 1-based Mid position just past
        ' href=". For <a href="/x">, IndexOf is 3, sX is 10, e is /x"> and pX is 2, so Link is /x.
        sX = sX + 7

        Dim e As String = Mid(l, sX)
        Dim pX As Integer = e.IndexOf(Chr(34))

        Link = Trim(Left(e, pX))
        ' A root-relative link is resolved against the page address; for example /x on a page
        ' under a host gives that host's /x.
        If Left(Link, 1) = "/" Then
            Link = New Uri(New Uri(Browser.LocationURL.ToString), Link).AbsoluteUri
        End If
        Return Link
    End Function

    ''' <summary>
    ''' Returns the HomePage registry value, or when it is empty, the Internet Explorer start page
    ''' on XP or Server 2003, or else a fixed site.
    ''' </summary>
    Public Function GetStartPage() As String
        Dim dec As New Declares
        Dim sp As String
        sp = My.Computer.Registry.GetValue(dec.AppRegKey, "HomePage", Nothing)
        If sp <> "" Then
            Return sp
        Else
            ' InStr returns a position and 0 when absent, so any nonzero result counts as a match.
            If InStr(My.Computer.Info.OSFullName, "XP") Or InStr(My.Computer.Info.OSFullName, "2003") Then
                Return My.Computer.Registry.GetValue("hkey_current_user\software\microsoft\internet explorer\main", "start page", Nothing)
            Else
                Return "http://google.com"
            End If
        End If
    End Function

    ''' <summary>
    ''' Appends the URL followed by a comma, so the file grows as a comma-separated list; appending
    ''' creates the file if it is missing.
    ''' </summary>
    Public Sub AddURL2BlackList(ByVal URL As String)
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\blacklist.dat", URL & ",", True)
    End Sub

    ''' <summary>
    ''' Opens url in a new, selected tab. The tab page and its browser share a new Tag number, which
    ''' RemoveTab and GetCurrentBrowser match on. An empty url opens a blank page.
    ''' </summary>
    Public Sub NewTabPage(ByVal url As String)
        X += 1
        Dim tp As New TabPage
        Dim wb As New AxSHDocVw.AxWebBrowser
        tp.Tag = X
        wb.Tag = X
        ' Script error dialogs appear only while the menu item is checked.
        wb.Silent = Not Main.mnuSErrors.Checked
        wb.Offline = Misc.DEC.WorkingOffline
        AddHandler wb.ProgressChange, AddressOf Main.w_ProgressChange
        AddHandler wb.BeforeNavigate2, AddressOf Main.w_BeforeNavigate2
        AddHandler wb.NavigateComplete2, AddressOf Main.w_NavigateComplete2
        AddHandler wb.DocumentComplete, AddressOf Main.w_DocumentComplete
        AddHandler wb.NewWindow2, AddressOf Main.w_NewWindow2
        AddHandler wb.SetSecureLockIcon, AddressOf Main.WB_SetSecureLockIcon
        tp.Controls.Add(wb)
        Misc.DEC.tpArray.Add(tp)
        BArray.Add(wb)
        Main.ctlTab.TabPages.Add(tp)
        Main.ctlTab.SelectedTab = tp
        ' Closing a tab is allowed only while more than one tab exists.
        Main.ctxCloseTab.Enabled = Main.ctlTab.TabPages.Count > 1
        If url = "" Then url = "about:blank"
        wb.Navigate(url)
    End Sub

    ''' <summary>
    ''' Removes the page with this Tag from the tab control and its browser from BArray, then
    ''' updates the close-tab menu item. The page stays in tpArray.
    ''' </summary>
    Public Sub RemoveTab(ByVal oTag As Integer)
        For Each tp As TabPage In Misc.DEC.tpArray
            If tp.Tag = oTag Then
                Main.ctlTab.TabPages.Remove(tp)
            End If
        Next
        For Each ab As AxSHDocVw.AxWebBrowser In BArray
            If ab.Tag = oTag Then
                ' Exit For is needed because changing an ArrayList while For Each enumerates it
                ' makes the next step throw.
                BArray.Remove(ab)
                Exit For
            End If
        Next
        If Main.ctlTab.TabPages.Count = 1 Then
            Main.ctxCloseTab.Enabled = False
        Else
            Main.ctxCloseTab.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Returns Nothing unless sender is the selected tab and a browser in BArray carries that tab's
    ''' Tag.
    ''' </summary>
    Public Function GetCurrentBrowser(ByVal sender As Object) As AxSHDocVw.AxWebBrowser
        For Each Ax As AxSHDocVw.AxWebBrowser In BArray
            If sender.Equals(Main.ctlTab.SelectedTab) Then
                If Main.ctlTab.SelectedTab.Tag = Ax.Tag Then
                    Browser = Ax
                    Return Browser
                End If
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Deletes cookies only if the user answers OK.
    ''' </summary>
    Public Sub DeleteCookies()
        Dim yn As String
        yn = MsgBox("Are you sure you want to delete all cookies?", MsgBoxStyle.OkCancel)
        If yn = MsgBoxResult.Ok Then
            delCookies()
        Else
            Exit Sub
        End If
    End Sub

    Public Sub delCookies()
        Dim Files() As String
        Try
            ' Only files directly in the Cookies folder are checked. The first exception stops the
            ' loop and shows its message instead of the success message, and the remaining files
            ' are left.
            Files = Directory.GetFiles(System.Environment.GetFolderPath(System.Environment.SpecialFolder.Cookies))
            For Each cookieFile As String In Files
                ' CompareMethod.Text is a case-insensitive compare. The match is anywhere in the
                ' path, not only at the end.
                If InStr(cookieFile, ".txt", CompareMethod.Text) Then
                    File.Delete(cookieFile)
                End If
            Next cookieFile
            MessageBox.Show("All cookies deleted.", "Cookie Status", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
    End Sub

    ' Deletes the files of the Internet cache, or of the folder given (the History folder on exit).
    Public Sub DeleteCache(Optional ByVal Folder As Environment.SpecialFolder = Environment.SpecialFolder.InternetCache)
        Dim Files() As String
        Try
            Files = Directory.GetFiles(System.Environment.GetFolderPath(Folder))
            For Each cacheFile As String In Files
                ' GetFiles returns full paths, which contain the separator, so this test passes
                ' for each file and every file at the folder's top level is deleted; subfolders
                ' are not entered.
                If InStr(cacheFile, Path.DirectorySeparatorChar, CompareMethod.Text) Then
                    File.Delete(cacheFile)
                End If
            Next cacheFile
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, Nothing)
        End Try
    End Sub

End Class
