Imports InternetExploder

Public Class TabTests

    ' Tabs on pages A, B and C, and no others; C is selected.
    Private Shared Function ThreeTabs() As TabPage()
        While Main.ctlTab.TabPages.Count > 1
            ' All tabs but one are removed by Tag, and the remaining one is reused for A. Two new
            ' tabs get B and C. The returned array is in header order.
            Misc.ASF.RemoveTab(Main.ctlTab.TabPages(0).Tag)
        End While
        Browser.Navigate(PageA)
        For Each page In {PageB, PageC}
            Main.mnuNewTab.PerformClick()
            Browser.Navigate(page)
        Next
        Return Main.ctlTab.TabPages.Cast(Of TabPage)().ToArray()
    End Function

    ' A press of the button on one tab's header and its release on another's, as the mouse gives them.
    Private Shared Sub Press(ByVal button As MouseButtons, ByVal tab As TabPage, Optional ByVal releaseOn As TabPage = Nothing)
        ' HoldMouse sets the button state that Control.MouseButtons reports. It is held through
        ' the down and the move and released before the up, as a real drag is.
        HoldMouse(button)
        Raise(Main.ctlTab, "OnMouseDown", At(button, tab))
        Raise(Main.ctlTab, "OnMouseMove", At(button, If(releaseOn, tab)))
        HoldMouse(MouseButtons.None)
        Raise(Main.ctlTab, "OnMouseUp", At(button, If(releaseOn, tab)))
    End Sub

    Private Shared Function At(ByVal button As MouseButtons, ByVal tab As TabPage) As MouseEventArgs
        Dim header As Drawing.Rectangle = Main.ctlTab.GetTabRect(Main.ctlTab.TabPages.IndexOf(tab))
        ' The point is the centre of the tab's header rectangle.
        Return New MouseEventArgs(button, 1, header.X + header.Width \ 2, header.Y + header.Height \ 2, 0)
    End Function

    <Fact>
    Public Sub ClickingATabSelectsItAndTheAddressBoxFollows()
        Dim tabs As TabPage() = Nothing
        Run(Sub()
                tabs = ThreeTabs()
                Press(MouseButtons.Left, tabs(0))
                Assert.Same(tabs(0), Main.ctlTab.SelectedTab)
                Assert.Equal(tabs, Main.ctlTab.TabPages.Cast(Of TabPage)())
                Assert.Equal(Url(PageA), Main.cboAddy.Text)
                ' After tab A is clicked, the address box holds A's URL, so go reloads A in that
                ' tab. Print, outside Run, confirms that commands reach A.
                Main.tsG.PerformClick()
                Assert.Equal(Url(PageA), Browser.LocationURL)
            End Sub)
        Assert.Contains("ExecWB OLECMDID_PRINT " & Url(PageA), Output(Sub() Main.mnuPrint.PerformClick()))
    End Sub

    <Fact>
    Public Sub DraggingATabOntoAnotherMovesIt()
        Run(Sub()
                Dim tabs As TabPage() = ThreeTabs()
                ' Dropping the first tab on the third moves it to the end and keeps it selected:
                ' A, B, C becomes B, C, A.
                Press(MouseButtons.Left, tabs(0), tabs(2))
                Assert.Equal({tabs(1), tabs(2), tabs(0)}, Main.ctlTab.TabPages.Cast(Of TabPage)())
                Assert.Same(tabs(0), Main.ctlTab.SelectedTab)
            End Sub)
    End Sub

    <Fact>
    Public Sub CloseTabClosesTheRightClickedTabButNeverTheLast()
        Run(Sub()
                Dim tabs As TabPage() = ThreeTabs()
                ' The right press picks the tab that close acts on, and close removes B. After A
                ' is closed too, only C is left, and right-pressing it leaves close disabled.
                Press(MouseButtons.Right, tabs(1))
                Main.ctxCloseTab.PerformClick()
                Assert.Equal({tabs(0), tabs(2)}, Main.ctlTab.TabPages.Cast(Of TabPage)())
                Press(MouseButtons.Right, tabs(0))
                Main.ctxCloseTab.PerformClick()
                Press(MouseButtons.Right, tabs(2))
                Assert.False(Main.ctxCloseTab.Enabled)
            End Sub)
    End Sub
End Class
