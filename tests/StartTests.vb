Imports InternetExploder
Imports Microsoft.Win32

Public Class StartTests

    <Fact>
    Public Sub MainLoadsOneTabOnTheHomePage()
        Run(Sub()
                ' The engine list has seven entries with Google at index 3. The globe's host is on
                ' the tool strip, and the side panel has three bars.
                Assert.Equal(7, Misc.DEC.icoCombo.Items.Count)
                Assert.Equal("  Search Google", Misc.DEC.icoCombo.Items(3).ToString())
                Assert.Contains(Misc.DEC.gPicBoxHost, Main.ToolStrip1.Items.Cast(Of ToolStripItem)())
                Assert.Equal(3, Main.XBar.Bars.Count)
            End Sub)
        ' These values were recorded by UI's start when the window was first shown, so they are
        ' read outside Run.
        Assert.Equal(1, UI.StartTabs)
        Assert.Equal(Url(PageA), UI.StartAddress)
        Assert.Equal("Page A  -  Internet Exploder", UI.StartCaption)
    End Sub

    <Fact>
    Public Sub FirstStartWritesDefaultsThatTheNextStartLoads()
        Run(Sub()
                ' Deleting the key and both spellings of the blacklist file makes RunFirst act as
                ' a first start. It must write the defaults and an empty blacklist.dat.
                Registry.LocalMachine.DeleteSubKeyTree(AppKey, False)
                For Each list In {"blacklist.dat", "BlackList.dat"}
                    IO.File.Delete(IO.Path.Combine(Application.StartupPath, list))
                Next
                Misc.STP.RunFirst()
                Assert.Equal(1, Setting("ShowTTSMessage"))
                Assert.Equal(0, Setting("SOBA"))
                Assert.True(IO.File.Exists(IO.Path.Combine(Application.StartupPath, "blacklist.dat")))
                Main.mnuSBL.PerformClick()
                Assert.Equal(0, InternetExploder.My.MyProject.Forms.BlackList.bList.Items.Count)
                InternetExploder.My.MyProject.Forms.BlackList.Close()

                ' With SOBA set to 1, a second RunFirst loads it into DEC.SOBA and checks mnuSBA.
                Registry.SetValue("HKEY_LOCAL_MACHINE\" & AppKey, "SOBA", 1)
                Misc.STP.RunFirst()
                Assert.True(Misc.DEC.SOBA)
                Assert.True(Main.mnuSBA.Checked)
            End Sub)
        Run(Sub()
                ' mnuSBA is unchecked, and HomePage is written back because the key deletion
                ' removed it.
                Main.mnuSBA.Checked = False
                Registry.SetValue("HKEY_LOCAL_MACHINE\" & AppKey, "HomePage", PageA)
            End Sub)
    End Sub

    <Fact>
    Public Sub TheGlobeTurnsThroughAll21Frames()
        Run(Sub()
                ' Twenty-one ticks, frames 0 to 20, and after each one the globe must still have
                ' an image.
                For frame As Integer = 0 To 20
                    Misc.aniTime_Tick(Nothing, EventArgs.Empty)
                    Assert.NotNull(Misc.DEC.gPicBox.Image)
                Next
            End Sub)
    End Sub
End Class
