Imports System.Reflection
Imports InternetExploder
Imports Microsoft.Win32

Public Class FavoritesTests

    <Fact>
    Public Sub DoubleClickingAFavoriteOpensItInTheCurrentTab()
        Run(Sub()
                Main.mnuNewTab.PerformClick()
                ' Showing the favorites fills Tv with its root node. The test favorite goes under
                ' that root, and its Tag is the address a double click opens.
                Main.mnuFvr.PerformClick()
                Dim favorite As New TreeNode("Here") With {.Tag = "http://localhost:1/favorite"}
                Main.Tv.Nodes(0).Nodes.Add(favorite)
                Main.Tv.SelectedNode = favorite
                Raise(Main.Tv, "OnDoubleClick", EventArgs.Empty)
                Assert.Equal("http://localhost:1/favorite", Browser.LocationURL)
                ' The same node gets an https address, so the secure scheme has to open as given
                ' too.
                favorite.Tag = "https://localhost:1/secure"
                Raise(Main.Tv, "OnDoubleClick", EventArgs.Empty)
                Assert.Equal("https://localhost:1/secure", Browser.LocationURL)
                favorite.Remove()
                ' A double click before any favorite was selected does nothing.
                Main.GetType().GetField("CurNode", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(Main, Nothing)
                Raise(Main.Tv, "OnDoubleClick", EventArgs.Empty)
                Main.mnuFvr.PerformClick()
            End Sub)
    End Sub

    <Fact>
    Public Sub FavoritesShowInTheirFoldersAtEveryDepth()
        Dim favorites As String = IO.Path.Combine(Pages, "Favorites")
        ' The .url file sits two folders below the favorites folder. Its URL line must become the
        ' Tag of the third-level node, which shows that LoadSubFolders descends into nested
        ' folders.
        IO.Directory.CreateDirectory(IO.Path.Combine(favorites, "One", "Two"))
        IO.File.WriteAllText(IO.Path.Combine(favorites, "One", "Two", "Deep.url"), "[InternetShortcut]" & vbCrLf & "URL=http://localhost:1/deep" & vbCrLf)
        Run(Sub()
                Dim root As New TreeNode("Favorites")
                ' LoadSubFolders is private, so it is invoked by reflection with a fresh root node
                ' and the folder path.
                Main.GetType().GetMethod("LoadSubFolders", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Main, {root, favorites})
                Assert.Equal("http://localhost:1/deep", root.Nodes(0).Nodes(0).Nodes(0).Tag)
            End Sub)
    End Sub

    <Fact>
    Public Sub ExportAndImportUseTheChosenFileAndCancelDoesNothing()
        Dim file As String = IO.Path.Combine(Pages, "favorites.htm")
        ' The file is deleted first. A cancelled export writes nothing, an export writes False and
        ' the path, and an import of an existing file writes True and the path.
        IO.File.Delete(file)
        Assert.Equal("", Output(Sub() Choosing(Nothing, Sub() Main.mnuExFvr.PerformClick())))
        Assert.Equal("ShellUIHelper.ImportExportFavorites False " & file, Output(Sub() Choosing(file, Sub() Main.mnuExFvr.PerformClick())).Trim())
        IO.File.WriteAllText(file, "<html></html>")
        Assert.Equal("ShellUIHelper.ImportExportFavorites True " & file, Output(Sub() Choosing(file, Sub() Main.mnuIFvr.PerformClick())).Trim())
    End Sub

    ' There is no Favorites, Cookies, History or cache folder on this system.
    <Fact>
    Public Sub CookiesAndCacheAreDeletedAfterAskingAndReportWhyNot()
        ' Cancel at the question ends after that one message. With OK, a second message follows
        ' that mentions "empty". Deleting the cache shows only one message.
        Assert.Equal({"Are you sure you want to delete all cookies?"}, Answering(DialogResult.Cancel, Sub() Main.tsCk.PerformClick()))
        Dim shown As List(Of String) = Answering(DialogResult.OK, Sub() Main.mnuDCookies.PerformClick())
        Assert.Equal(2, shown.Count)
        Assert.Contains("empty", shown(1))
        Assert.Single(Answering(DialogResult.OK, Sub() Main.mnuDelCache.PerformClick()))
    End Sub

    <Fact>
    Public Sub FolderButtonsReportTheMissingFolder()
        For Each button In {"tsFF", "tsHF", "tsCC"}
            ' Each button is looked up by name on the tool strip, and each must show exactly one
            ' message about the missing path.
            Dim shown As List(Of String) = Answering(DialogResult.OK, Sub() Main.ToolStrip1.Items(button).PerformClick())
            Assert.Contains("file name has not been provided", shown.Single())
        Next
    End Sub

    <Fact>
    Public Sub ClosingRunsTheCleanUpsChosenInMainOptions()
        For Each choice In {"Delete Cookies", "Delete Cache", "Delete History"}
            ' All three clean-ups are switched on before the close and back off afterwards, so
            ' later tests do not run them. One message is expected per clean-up.
            Registry.SetValue("HKEY_LOCAL_MACHINE\" & AppKey, choice, 1)
        Next
        ' OnFormClosed is raised directly, so the main window itself stays open for later tests.
        Dim shown As List(Of String) = Answering(DialogResult.OK, Sub() Raise(Main, "OnFormClosed", New FormClosedEventArgs(CloseReason.UserClosing)))
        For Each choice In {"Delete Cookies", "Delete Cache", "Delete History"}
            Registry.SetValue("HKEY_LOCAL_MACHINE\" & AppKey, choice, 0)
        Next
        Assert.Equal(3, shown.Count)
    End Sub
End Class
