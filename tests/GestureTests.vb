Imports System.Drawing
Imports InternetExploder

Public Class GestureTests
    ''' <summary>
    ''' Window message numbers for right-button down, mouse move and right-button up.
    ''' </summary>
    Private Const WM_RBUTTONDOWN As Integer = &H204, WM_MOUSEMOVE As Integer = &H200, WM_RBUTTONUP As Integer = &H205

    ' A right-button drag along these points, through the application's message filters.
    Private Shared Sub Drag(ByVal ParamArray path() As Point)
        ' The messages carry zero parameters, so the cursor is moved before each one; its position
        ' is all that tells the filters where the mouse is.
        Cursor.Position = path(0)
        Filter(WM_RBUTTONDOWN)
        For Each p As Point In path.Skip(1)
            Cursor.Position = p
            Filter(WM_MOUSEMOVE)
        Next
        Filter(WM_RBUTTONUP)
    End Sub

    Private Shared Sub Filter(ByVal msg As Integer)
        Dim m As Message = Message.Create(Main.Handle, msg, IntPtr.Zero, IntPtr.Zero)
        ' FilterMessage passes the message through the application's message filters only; it is
        ' not dispatched to the window.
        Application.FilterMessage(m)
    End Sub

    <Fact>
    Public Sub UseMouseGesturesTurnsGesturesOnAndOff()
        Run(Sub()
                Main.mnuNewTab.PerformClick()
                Browser.Navigate(PageA)
                Browser.Navigate(PageB)
                ' Gestures are reset to their first-use state, then switched on by the click. The
                ' first drag below therefore asks whether to keep them.
                Misc.DEC.regMGestures = 0
                Main.mnuGestures.Checked = False
                Main.mnuGestures.PerformClick()
            End Sub)
        Assert.Equal({"This is the first time a mouse gesture has been performed." & vbCrLf & "Do you want mouse gestures to remain enabled?"},
                     Answering(DialogResult.Yes, Sub() Drag(New Point(500, 300), New Point(300, 300))))
        Run(Sub()
                Dim reported As New List(Of Gestures.GestureType)
                AddHandler Misc.GestureFilter.MouseGesture, Sub(sender, args) reported.Add(args.GestureType)
                Assert.Equal(Url(PageA), Browser.LocationURL)
                ' A drag to the right goes forward to B and is reported once, as Right.
                Drag(New Point(300, 300), New Point(500, 300))
                Assert.Equal(Url(PageB), Browser.LocationURL)
                Assert.Equal(Gestures.GestureType.Right, reported.Single())
            End Sub)
        Assert.Equal(1, Setting("Mouse Gestures"))
        ' A drag down and then left asks to exit. Answering No brings the second message.
        Dim asked As List(Of String) = Answering(DialogResult.No, Sub() Drag(New Point(400, 300), New Point(400, 340), New Point(400, 380), New Point(400, 400), New Point(350, 400), New Point(300, 400)))
        Assert.Equal({"Are you sure you want to exit the application?", "Be more careful with your mouse gestures next time.."}, asked)
        Run(Sub()
                ' Clicking the item again turns gestures off, so the leftward drag must no longer
                ' go back.
                Main.mnuGestures.PerformClick()
                Drag(New Point(500, 300), New Point(300, 300))
                Assert.Equal(Url(PageB), Browser.LocationURL)
            End Sub)
    End Sub

    <Fact>
    Public Sub UncheckingTheSecurityBandClearsEachDependentItem()
        Run(Sub()
                For Each item In {Main.mnuRDL, Main.mnuRAX, Main.mnuBpopups}
                    item.Checked = False
                    ' Each item is unchecked and then clicked, so the click checks it. Afterwards
                    ' the security band item is checked as well, and BlockPopups is written as 1.
                    item.PerformClick()
                    Assert.True(item.Checked)
                Next
                Assert.True(Main.mnuUSB.Checked)
                Assert.Equal(1, Setting("BlockPopups"))
                ' Unchecking the band writes 0 for it and for all three dependent settings, and
                ' unchecks the popup item.
                Main.mnuUSB.PerformClick()
            End Sub)
        For Each name In {"UseSBand", "RestrictDownloads", "RestrictAX", "BlockPopups"}
            Assert.Equal(0, Setting(name))
        Next
        Run(Sub() Assert.False(Main.mnuBpopups.Checked))
    End Sub
End Class
