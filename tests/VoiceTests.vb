Imports InternetExploder
Imports Microsoft.Win32

Public Class VoiceTests

    ''' <summary>
    ''' Passes the phrase to SpSharedRecoContextClass.Hear; each test follows these calls with
    ''' Application.DoEvents before asserting, so that any work the phrase queues on the form can
    ''' run first.
    ''' </summary>
    Private Shared Sub Hear(ByVal phrase As String)
        SpeechLib.SpSharedRecoContextClass.Hear(phrase)
    End Sub

    ''' <summary>
    ''' Writes an integer under HKEY_LOCAL_MACHINE joined with AppKey, so a test can set the options
    ''' the program reads, and Setting can later check the values the program wrote back.
    ''' </summary>
    Private Shared Sub Store(ByVal name As String, ByVal value As Integer)
        Registry.SetValue("HKEY_LOCAL_MACHINE\" & AppKey, name, value)
    End Sub

    <Fact>
    Public Sub EnablingShowsUseTTSThenVoiceCommandsActUntilUnchecked()
        ' With UseTTS at 0 and ShowTTSMessage at 1, checking the voice commands menu is expected
        ' to show the UseTTS message.
        Store("UseTTS", 0)
        Store("ShowTTSMessage", 1)
        Run(Sub()
                Main.mnuVcommands.PerformClick()
                Assert.True(Main.mnuVcommands.Checked)
                Dim message = InternetExploder.My.MyProject.Forms.UseTTS
                Assert.True(message.Visible)
                ' Confirming with OK turns voice on and enables the speech on browser actions
                ' menu, which a later test enables by hand.
                message.btnOK.PerformClick()
                Assert.True(Misc.DEC.VoiceEnabled)
                Assert.True(Main.mnuSBA.Enabled)
            End Sub)
        ' This is checked after Run returns, which shows the OK choice was stored as 1.
        Assert.Equal(1, Setting("UseTTS"))
        Run(Sub()
                Dim tabs As Integer = Main.ctlTab.TabPages.Count
                Hear("New Tab")
                Application.DoEvents()
                Assert.Equal(tabs + 1, Main.ctlTab.TabPages.Count)
                Main.cboAddy.Text = PageB
                Hear("navigate address")
                Application.DoEvents()
                Assert.Equal(Url(PageB), Browser.LocationURL)
                Hear("navigate back")
                ' An unrecognised phrase comes between the real commands; the next asserts show
                ' that it neither navigates nor adds a tab.
                Hear("not a command")
                Application.DoEvents()
                Assert.Equal("about:blank", Browser.LocationURL)
                Assert.Equal(tabs + 1, Main.ctlTab.TabPages.Count)
                ' Unchecking the menu turns voice off, so the following "new tab" must leave the
                ' tab count at tabs + 1.
                Main.mnuVcommands.PerformClick()
                Assert.False(Misc.DEC.VoiceEnabled)
                Hear("new tab")
                Application.DoEvents()
                Assert.Equal(tabs + 1, Main.ctlTab.TabPages.Count)
            End Sub)
        ' Unchecking also writes UseTTS back as 0.
        Assert.Equal(0, Setting("UseTTS"))
    End Sub

    <Fact>
    Public Sub CancellingUseTTSUnchecksAndTurningTheMessageOffListensAtOnce()
        Store("UseTTS", 0)
        Store("ShowTTSMessage", 1)
        Run(Sub()
                Main.mnuVcommands.PerformClick()
                ' Cancel must leave the menu unchecked and voice off.
                InternetExploder.My.MyProject.Forms.UseTTS.btnCancel.PerformClick()
                Assert.False(Main.mnuVcommands.Checked)
                Assert.False(Misc.DEC.VoiceEnabled)
                Main.mnuVcommands.PerformClick()
                Dim message = InternetExploder.My.MyProject.Forms.UseTTS
                ' Ticking the box before OK stores ShowTTSMessage as 0, which is checked at the
                ' end of the test.
                message.cbxDontShow.Checked = True
                message.btnOK.PerformClick()
                ' Turning voice off and on again must not show the message, and voice is on at
                ' once.
                Main.mnuVcommands.PerformClick()
                Main.mnuVcommands.PerformClick()
                Assert.False(InternetExploder.My.MyProject.Forms.UseTTS.Visible)
                Assert.True(Misc.DEC.VoiceEnabled)
                Main.mnuVcommands.PerformClick()
            End Sub)
        Assert.Equal(0, Setting("ShowTTSMessage"))
    End Sub

    ' These phrases are heard where the Security menu shows (Windows XP SP2).
    <Fact>
    Public Sub RestrictActiveControlsOnChecksAndOffUnchecks()
        Run(Sub()
                Store("UseTTS", 1)
                Misc.STP.IsXPSP2 = True
                Main.mnuVcommands.PerformClick()
                Hear("restrict active controls on")
                Application.DoEvents()
                Assert.True(Main.mnuRAX.Checked)
                Hear("restrict active controls off")
                Application.DoEvents()
                Assert.False(Main.mnuRAX.Checked)
                ' These steps restore the state changed here, so later tests start with voice off
                ' and IsXPSP2 false.
                Main.mnuVcommands.PerformClick()
                Main.mnuUSB.Checked = False
                Misc.STP.IsXPSP2 = False
            End Sub)
    End Sub

    <Fact>
    Public Sub ReadItToMeSpeaksTheSelectedText()
        Dim spoken As String = Output(Sub()
                                          Main.mnuNewTab.PerformClick()
                                          Browser.Navigate(PageA)
                                          ' Selecting all before Read It To Me means the spoken
                                          ' line holds the page's text.
                                          Main.mnuSall.PerformClick()
                                          Main.mnuR2Me.PerformClick()
                                      End Sub)
        Assert.Contains("Speak: Alpha text", spoken)
    End Sub

    <Fact>
    Public Sub SpeechOnBrowserActionsSpeaksThemAndIsKept()
        Dim spoken As String = Output(Sub()
                                          ' The menu is enabled by hand because it is otherwise
                                          ' enabled only once voice has been turned on.
                                          Main.mnuSBA.Enabled = True
                                          Main.mnuSBA.PerformClick()
                                          Main.mnuPrint.PerformClick()
                                          ' The second click turns speech off, so "Speak: print"
                                          ' must appear exactly once.
                                          Main.mnuSBA.PerformClick()
                                          Main.mnuPrint.PerformClick()
                                      End Sub)
        Assert.Single(spoken.Split(vbLf).Where(Function(l) l = "Speak: print"))
        ' Two clicks (on, then off) leave SOBA at 0; one more click stores 1, and the final click
        ' sets it back.
        Assert.Equal(0, Setting("SOBA"))
        Output(Sub() Main.mnuSBA.PerformClick())
        Assert.Equal(1, Setting("SOBA"))
        Output(Sub() Main.mnuSBA.PerformClick())
    End Sub
End Class
