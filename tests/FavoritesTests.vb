Imports InternetExploder
Imports Microsoft.Win32

Public Class FavoritesTests

    <Fact>
    Public Sub DoubleClickingAFavoriteOpensItInTheCurrentTab()
        Run(Sub()
                Main.mnuNewTab.PerformClick()
                Main.mnuFvr.PerformClick()
                Dim favorite As New TreeNode("Here") With {.Tag = "http://localhost:1/favorite"}
                Main.Tv.Nodes(0).Nodes.Add(favorite)
                Main.Tv.SelectedNode = favorite
                Raise(Main.Tv, "OnDoubleClick", EventArgs.Empty)
                Assert.Equal("http://localhost:1/favorite", Browser.LocationURL)
                favorite.Remove()
                Main.mnuFvr.PerformClick()
            End Sub)
    End Sub

    ' There is no Favorites, Cookies, History or cache folder on this system.
    <Fact>
    Public Sub CookiesAndCacheAreDeletedAfterAskingAndReportWhyNot()
        Assert.Equal({"Are you sure you want to delete all cookies?"}, Answering(DialogResult.Cancel, Sub() Main.tsCk.PerformClick()))
        Dim shown As List(Of String) = Answering(DialogResult.OK, Sub() Main.mnuDCookies.PerformClick())
        Assert.Equal(2, shown.Count)
        Assert.Contains("empty", shown(1))
        Assert.Single(Answering(DialogResult.OK, Sub() Main.mnuDelCache.PerformClick()))
    End Sub

    <Fact>
    Public Sub FolderButtonsReportTheMissingFolder()
        For Each button In {"tsFF", "tsHF", "tsCC"}
            Dim shown As List(Of String) = Answering(DialogResult.OK, Sub() Main.ToolStrip1.Items(button).PerformClick())
            Assert.Contains("file name has not been provided", shown.Single())
        Next
    End Sub

    <Fact>
    Public Sub ClosingRunsTheCleanUpsChosenInMainOptions()
        For Each choice In {"Delete Cookies", "Delete Cache", "Delete History"}
            Registry.SetValue("HKEY_LOCAL_MACHINE\" & AppKey, choice, 1)
        Next
        Dim shown As List(Of String) = Answering(DialogResult.OK, Sub() Raise(Main, "OnFormClosed", New FormClosedEventArgs(CloseReason.UserClosing)))
        For Each choice In {"Delete Cookies", "Delete Cache", "Delete History"}
            Registry.SetValue("HKEY_LOCAL_MACHINE\" & AppKey, choice, 0)
        Next
        Assert.Equal(3, shown.Count)
    End Sub
End Class
