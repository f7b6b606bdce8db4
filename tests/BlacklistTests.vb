Imports InternetExploder

Public Class BlacklistTests

    ''' <summary>
    ''' Overwrites the blacklist file beside the program with the given text, so each test starts
    ''' from a known list; an empty string lists no address.
    ''' </summary>
    Private Shared Sub List(ByVal addresses As String)
        IO.File.WriteAllText(IO.Path.Combine(Application.StartupPath, "blacklist.dat"), addresses)
    End Sub

    ''' <summary>
    ''' Opens the blacklist window through its menu item and reads back the lines of its list box,
    ''' then closes the window so the next call shows it afresh.
    ''' </summary>
    Private Shared Function Listed() As String()
        Dim shown = InternetExploder.My.MyProject.Forms.BlackList
        Main.mnuSBL.PerformClick()
        Dim lines As String() = shown.bList.Items.Cast(Of String)().ToArray()
        shown.Close()
        Return lines
    End Function

    <Fact>
    Public Sub AddedPagesAreListedAndOpeningThemIsRestricted()
        Run(Sub()
                List("")
                Main.mnuNewTab.PerformClick()
                Browser.Navigate(PageA)
                Browser.Navigate(PageB)
                Assert.Equal(Url(PageB), Browser.LocationURL)
                Assert.Empty(Listed())
                ' Each tab adds its own current page, so the list holds PageB and then PageA, in
                ' the order they were added.
                Main.mnuA2BL.PerformClick()
                Main.mnuNewTab.PerformClick()
                Browser.Navigate(PageA)
                Main.mnuA2BL.PerformClick()
                Assert.Equal({Url(PageB), Url(PageA)}, Listed())
                Browser.Navigate(PageC)
                Assert.Equal(Url(PageC), Browser.LocationURL)
                ' A listed page is refused: the browser stays on PageC, and the page body shows
                ' the restriction notice.
                Browser.Navigate(PageB)
                Assert.Equal(Url(PageC), Browser.LocationURL)
                Assert.Contains("This site has been restricted", Browser.Document.body.innerHTML)
            End Sub)
        ' With the list emptied again, PageB opens normally.
        Run(Sub()
                List("")
                Browser.Navigate(PageB)
                Assert.Equal(Url(PageB), Browser.LocationURL)
            End Sub)
    End Sub

    <Fact>
    Public Sub AnAddressIsRestrictedOnlyWhenListedWhole()
        Run(Sub()
                ' Entries end with a comma, and only the exact address matches; its parent, a page
                ' beneath it and an empty address do not. The list is emptied afterwards.
                List("http://localhost/a/,")
                Assert.True(Misc.CheckBlackList("http://localhost/a/"))
                Assert.False(Misc.CheckBlackList("http://localhost/"))
                Assert.False(Misc.CheckBlackList("http://localhost/a/b"))
                Assert.False(Misc.CheckBlackList(""))
                List("")
            End Sub)
    End Sub
End Class
