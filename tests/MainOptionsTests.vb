Imports System.Reflection
Imports InternetExploder
Imports Microsoft.Win32

Public Class MainOptionsTests

    Private Shared Property Options As MainOptions
        Get
            ' The program's default MainOptions instance. Setting it to Nothing makes the next use
            ' create a fresh form.
            Return InternetExploder.My.MyProject.Forms.MainOptions
        End Get
        Set(ByVal value As MainOptions)
            InternetExploder.My.MyProject.Forms.MainOptions = value
        End Set
    End Property

    ' Whether the form's window is shown on the X display.
    Private Shared Function Mapped(ByVal form As Form) As Boolean
        ' XplatUI.IsVisible is internal, so it is reached by reflection. It reports whether the
        ' window is actually shown, which Form.Visible alone does not tell.
        Return GetType(Control).Assembly.GetType("System.Windows.Forms.XplatUI").GetMethod("IsVisible", BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, {form.Handle})
    End Function

    <Fact>
    Public Sub AStartWithSettingsKeepsMainOptionsHiddenUntilOpenedOnThem()
        Run(Sub()
                Registry.SetValue("HKEY_LOCAL_MACHINE\" & AppKey, "Mouse Gestures", 1)
                Options = Nothing
                ' RunFirst, with settings present, creates the options form and loads them into
                ' it; cbxEnableGestures follows "Mouse Gestures" = 1. It must not show the form.
                ' The menu click shows it, and the next Run checks that after events have run.
                Misc.STP.RunFirst()
                Assert.False(Mapped(Options))
                Main.mnuMoptions.PerformClick()
            End Sub)
        Run(Sub()
                Assert.True(Mapped(Options))
                Assert.True(Options.cbxEnableGestures.Checked)
                Options.Close()
                ' Turned off, so later gesture tests start with gestures off.
                Main.mnuGestures.Checked = False
            End Sub)
    End Sub

    <Fact>
    Public Sub UseCurrentlyOpenPageMakesThePageTheHomePage()
        Run(Sub()
                Main.mnuNewTab.PerformClick()
                Browser.Navigate(PageB)
                Main.mnuMoptions.PerformClick()
                ' Checking the box fills in the open page's URL. Unchecking it brings back the
                ' saved value, page A's plain path. OK then saves page B's URL, and the setting is
                ' restored after the check.
                Options.cbxHPage.Checked = True
                Assert.Equal(Url(PageB), Options.txtHomePage.Text)
                Options.cbxHPage.Checked = False
                Assert.Equal(PageA, Options.txtHomePage.Text)
                Options.cbxHPage.Checked = True
                Options.btnOK.PerformClick()
            End Sub)
        Assert.Equal(Url(PageB), Setting("HomePage"))
        Registry.SetValue("HKEY_LOCAL_MACHINE\" & AppKey, "HomePage", PageA)
    End Sub
End Class
