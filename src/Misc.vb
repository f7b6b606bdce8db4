' Holds the app-wide helper objects and shared state, plus routines for the toolbar globe
' animation, the search combo, the address blacklist, the Internet Options and cache folders, link
' counting and mouse gestures. LoadAniArray fills DEC.globeImages; MakeGif then hooks the timer
' whose ticks cycle those frames, and StopMogul stops it. MakeIconCombo fixes the item order that
' Search turns into a URL opened through ASF.NewTabPage. LoadBlackList and CheckBlackList both
' read blacklist.dat in the startup folder. EnableGestures installs a GestureFilter message
' filter, whose MouseGesture event reaches PerformGesture.
Imports InternetExploder.Gestures
Imports Microsoft.VisualBasic.FileIO
Imports mshtml

Module Misc
    ''' <summary>
    ''' Each module-level New makes one instance shared by every caller of Misc; DEC holds the
    ''' controls, images, timer, counters and flags that the routines below read and write.
    ''' </summary>
    Public DEC As New Declares
    Public ASF As New AppSubsAndFunctions
    Public SPK As New Talking
    Public PNT As New Paint
    Public STP As New Setup
    Public LST As New Hearing
    Public FromSub As Boolean
    Public FromSubTXT As String
    Public TagID As Integer
    Public IpCollection As New Collection


    ''' <summary>
    ''' Loads 21 frames into slots 0 to 20, the same range that aniTime_Tick wraps at. It must run
    ''' before the timer ticks or StopMogul runs, since both read these slots.
    ''' </summary>
    Sub LoadAniArray()
        DEC.globeImages(0) = My.Resources.ani_mogul_1
        DEC.globeImages(1) = My.Resources.ani_mogul_2
        DEC.globeImages(2) = My.Resources.ani_mogul_3
        DEC.globeImages(3) = My.Resources.ani_mogul_4
        DEC.globeImages(4) = My.Resources.ani_mogul_5
        DEC.globeImages(5) = My.Resources.ani_mogul_6
        DEC.globeImages(6) = My.Resources.ani_mogul_7
        DEC.globeImages(7) = My.Resources.ani_mogul_8
        DEC.globeImages(8) = My.Resources.ani_mogul_9
        DEC.globeImages(9) = My.Resources.ani_mogul_10
        DEC.globeImages(10) = My.Resources.ani_mogul_11
        DEC.globeImages(11) = My.Resources.ani_mogul_12
        DEC.globeImages(12) = My.Resources.ani_mogul_13
        DEC.globeImages(13) = My.Resources.ani_mogul_14
        DEC.globeImages(14) = My.Resources.ani_mogul_15
        DEC.globeImages(15) = My.Resources.ani_mogul_16
        DEC.globeImages(16) = My.Resources.ani_mogul_17
        DEC.globeImages(17) = My.Resources.ani_mogul_18
        DEC.globeImages(18) = My.Resources.ani_mogul_19
        DEC.globeImages(19) = My.Resources.ani_mogul_20
        DEC.globeImages(20) = My.Resources.ani_mogul_21
    End Sub

    ''' <summary>
    ''' The order of the Add calls fixes the SelectedIndex values that Search maps to URLs, so
    ''' inserting or reordering entries must be matched there. The second argument of each item
    ''' follows the same 0 to 6 order.
    ''' </summary>
    Sub MakeIconCombo()
        DEC.icoCombo.Width = 150
        DEC.icoCombo.Height = 25
        DEC.icoCombo.ImageList = (Main.cboLIST)
        DEC.icoCombo.Items.Add(New ComboBoxIconItem("  Search Altavista", 0))
        DEC.icoCombo.Items.Add(New ComboBoxIconItem("  Search AOL", 1))
        DEC.icoCombo.Items.Add(New ComboBoxIconItem("  Search Ask.com", 2))
        DEC.icoCombo.Items.Add(New ComboBoxIconItem("  Search Google", 3))
        DEC.icoCombo.Items.Add(New ComboBoxIconItem("  Search Yahoo!", 4))
        DEC.icoCombo.Items.Add(New ComboBoxIconItem("  Dictionary Lookup", 5))
        DEC.icoCombo.Items.Add(New ComboBoxIconItem("  Encyclopedia Lookup", 6))
        ' DropDownList blocks typed text, so SelectedIndex is -1 until the user picks an entry,
        ' and 0 to 6 after.
        DEC.icoCombo.DropDownStyle = ComboBoxStyle.DropDownList
        DEC.icoComboHost.Alignment = ToolStripItemAlignment.Right
        Main.ToolStrip2.Items.Add(DEC.icoComboHost)
    End Sub

    ''' <summary>
    ''' The box is 2 pixels wider and taller than the first frame, leaving 1 pixel on each side for
    ''' the FixedSingle border. The handler is attached here, but the timer is not started; frames
    ''' change only while DEC.aniTime is enabled.
    ''' </summary>
    Sub MakeGif()
        'Set Up Globe Variables
        DEC.gPicBox.Width = My.Resources.ani_mogul_1.Width + 2
        DEC.gPicBox.Height = My.Resources.ani_mogul_1.Height + 2
        DEC.gPicBox.BorderStyle = BorderStyle.FixedSingle
        DEC.gPicBoxHost.AutoSize = True
        DEC.gPicBoxHost.Alignment = ToolStripItemAlignment.Right
        Main.ToolStrip1.Items.Add(DEC.gPicBoxHost)
        AddHandler DEC.aniTime.Tick, AddressOf aniTime_Tick
    End Sub

    ''' <summary>
    ''' The step is raised before it is checked, so after 20 it becomes 21 and resets to 0: frames
    ''' run 1, 2 ... 20, 0, 1 ... Case Else is reached only by a negative step, which shows frame 1.
    ''' </summary>
    Sub aniTime_Tick(ByVal obj As Object, ByVal e As System.EventArgs)
        DEC.animationStep += 1
        If DEC.animationStep > 20 Then DEC.animationStep = 0
        Select Case DEC.animationStep
            Case Is = 0 : DEC.gPicBox.Image = DEC.globeImages(0)
            Case Is = 1 : DEC.gPicBox.Image = DEC.globeImages(1)
            Case Is = 2 : DEC.gPicBox.Image = DEC.globeImages(2)
            Case Is = 3 : DEC.gPicBox.Image = DEC.globeImages(3)
            Case Is = 4 : DEC.gPicBox.Image = DEC.globeImages(4)
            Case Is = 5 : DEC.gPicBox.Image = DEC.globeImages(5)
            Case Is = 6 : DEC.gPicBox.Image = DEC.globeImages(6)
            Case Is = 7 : DEC.gPicBox.Image = DEC.globeImages(7)
            Case Is = 8 : DEC.gPicBox.Image = DEC.globeImages(8)
            Case Is = 9 : DEC.gPicBox.Image = DEC.globeImages(9)
            Case Is = 10 : DEC.gPicBox.Image = DEC.globeImages(10)
            Case Is = 11 : DEC.gPicBox.Image = DEC.globeImages(11)
            Case Is = 12 : DEC.gPicBox.Image = DEC.globeImages(12)
            Case Is = 13 : DEC.gPicBox.Image = DEC.globeImages(13)
            Case Is = 14 : DEC.gPicBox.Image = DEC.globeImages(14)
            Case Is = 15 : DEC.gPicBox.Image = DEC.globeImages(15)
            Case Is = 16 : DEC.gPicBox.Image = DEC.globeImages(16)
            Case Is = 17 : DEC.gPicBox.Image = DEC.globeImages(17)
            Case Is = 18 : DEC.gPicBox.Image = DEC.globeImages(18)
            Case Is = 19 : DEC.gPicBox.Image = DEC.globeImages(19)
            Case Is = 20 : DEC.gPicBox.Image = DEC.globeImages(20)
            Case Else : DEC.gPicBox.Image = DEC.globeImages(1)
        End Select
    End Sub
    ''' <summary>
    ''' Stops the timer and shows frame 0 as the resting image. DEC.animationStep is not reset, so
    ''' the next run resumes from the step it reached.
    ''' </summary>
    Sub StopMogul()
        DEC.aniTime.Enabled = False
        DEC.gPicBox.Image = DEC.globeImages(0)
    End Sub

    Sub Search()

        ' Text that is empty after trimming still builds a URL, with an empty query.
        Dim SearchStr, loc As String
        SearchStr = Main.txtSrc.Text
        SearchStr = Trim(SearchStr)
        ' UrlEncode escapes &, # and + and turns each space into +, so a trimmed "new york" becomes
        ' "new+york" and "a  b" becomes "a++b".
        SearchStr = Net.WebUtility.UrlEncode(SearchStr)

        ' With no entry chosen (index -1), no case matches and no tab opens. The dictionary URL
        ' puts the query straight after the question mark, with no parameter name.
        Select Case DEC.icoCombo.SelectedIndex
            Case Is = 0 : loc = "http://www.altavista.com/web/results?itag=ody&q=" & SearchStr & "&kgs=1&kls=0"
                Call ASF.NewTabPage(loc)
            Case Is = 1 : loc = "http://search.aol.com/aolcom/search?query=" & SearchStr
                Call ASF.NewTabPage(loc)
            Case Is = 2 : loc = "http://www.ask.com/web?q=" & SearchStr & "&qsrc=0&o=333&l=dir"
                Call ASF.NewTabPage(loc)
            Case Is = 3 : loc = "http://www.google.com/search?hl=en&lr=&q=" & SearchStr
                Call ASF.NewTabPage(loc)
            Case Is = 4 : loc = "http://search.yahoo.com/search?p=" & SearchStr & "&fr=yfp-t-500&toggle=1&cop=&ei=UTF-8"
                Call ASF.NewTabPage(loc)
            Case Is = 5 : loc = "http://www.m-w.com/cgi-bin/dictionary?" & SearchStr
                Call ASF.NewTabPage(loc)
            Case Is = 6 : loc = "http://www.wikipedia.org/search-redirect.php?language=en&search=" & SearchStr
                Call ASF.NewTabPage(loc)
        End Select

    End Sub

    ''' <summary>
    ''' Entries are appended to whatever BlackList.bList already holds. Only malformed lines are
    ''' caught and skipped; other exceptions, such as a missing file, reach the caller.
    ''' </summary>
    Sub LoadBlackList()
        Dim currentRow As String()
        Using blacklistReader As New FileIO.TextFieldParser(Application.StartupPath & "\blacklist.dat")
            blacklistReader.TextFieldType = FieldType.Delimited
            ' AddURL2BlackList ends each address with a comma, so fields are split on commas and
            ' the empty field after the last comma is skipped.
            blacklistReader.SetDelimiters(",")
            While Not blacklistReader.EndOfData
                Try
                    currentRow = blacklistReader.ReadFields()
                    ' A line holding "a.com,b.com," yields the fields "a.com", "b.com" and "", and
                    ' only the first two are added.
                    For Each currentField In currentRow
                        If currentField <> "" Then BlackList.bList.Items.Add(currentField)
                    Next
                Catch ex As FileIO.MalformedLineException
                    MsgBox("Line " & ex.LineNumber & " is not valid and will be skipped.")
                End Try
            End While
        End Using

    End Sub
    ''' <summary>
    ''' True when url is on the list that AddURL2BlackList writes, each address followed by a comma.
    ''' </summary>
    Function CheckBlackList(ByVal url As String) As Boolean
        Try
            Return ("," & My.Computer.FileSystem.ReadAllText(Application.StartupPath & "\blacklist.dat")).Contains("," & url & ",")
        Catch ex As IO.FileNotFoundException
            ' No list yet: nothing is blocked.
            Return False
        End Try
    End Function

    Sub InetOptions()
        Try
            ' Shell starts rundll32 to open the Internet Properties control panel; a failure to
            ' launch is shown to the user instead of being thrown.
            Shell("rundll32.exe shell32.dll,Control_RunDLL inetcpl.cpl,,0", vbNormalFocus)
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' Process.Start on a folder path opens it in Explorer. Callers may pass any SpecialFolder;
    ''' with none given, the Internet cache folder opens.
    ''' </summary>
    Sub InetCache(Optional ByVal Folder As Environment.SpecialFolder = Environment.SpecialFolder.InternetCache)
        '
        'Open Internet Cache Folder, or the system folder given
        '
        Dim PAth As String
        PAth = System.Environment.GetFolderPath _
          (Folder)
        Try
            ' A system without that folder gets an empty path, which is reported as InetOptions does.
            System.Diagnostics.Process.Start(PAth)
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' Counts links into DEC.LinkNum, which persists between calls and is not reset here, so the
    ''' cap of 10 applies across all calls. Example: with LinkNum at 7 and a page of 5 links, the
    ''' third link raises it to 10 and the loop exits. The links themselves are not kept.
    ''' </summary>
    Sub extractLinks(ByVal URL As String)
        If DEC.LinkNum >= 10 Then
            MsgBox("Link Limit Reached")
            Exit Sub
        End If

        Dim html As IHTMLDocument2
        Dim cHTMLDoc As New mshtml.HTMLDocumentClass
        html = cHTMLDoc
        Dim html4 As IHTMLDocument4
        html4 = cHTMLDoc
        Dim o As IHTMLElement
        Try

            '
            'Delete Past HTML Content
            '
            html.write("<html></html>")
            html.close()

            '
            'Create New Document
            '
            html = html4.createDocumentFromUrl(URL, "")

            '
            'Wait for page to load
            '
            While Not html.readyState = "complete"
                ' DoEvents runs pending messages so the page load can progress and the window
                ' stays responsive; the 100 ms sleep spaces out the readyState checks.
                Application.DoEvents()
                Threading.Thread.Sleep(100)
                Debug.WriteLine(Now & " : " & html.readyState)
            End While

            For Each o In html.links
                DEC.LinkNum += 1
                If DEC.LinkNum >= 10 Then
                    Exit Sub
                End If
            Next

        Catch ex As Exception
            MsgBox("No Links Found On Page")
            Exit Sub
        End Try


    End Sub


    ''' <summary>
    ''' WithEvents with the Handles clause below ties the MouseGesture handler to whichever instance
    ''' the field holds, so the new filter made in EnableGestures raises into it.
    ''' </summary>
    Public WithEvents GestureFilter As GestureFilter

    ' Filter the mouse gestures, then read them and ...
    Public Sub GestureFilter_MouseGesture(ByVal sender As Object, ByVal args As GestureEventArgs) Handles GestureFilter.MouseGesture
        PerformGesture(args.GestureType)
        ' Okay, we have caught the gesture, so don't dispatch it to others...
        args.AcceptGesture = True
    End Sub

    ''' <summary>
    ''' The browser of the selected tab is fetched before anything else. Right goes forward, Left
    ''' goes back, UpAndRight starts ultra browse.exe from the startup folder, DownAndLeft asks
    ''' before exiting and DownAndRight exits at once. Every other gesture does nothing. Exceptions
    ''' from any action, such as GoBack with no history, are swallowed.
    ''' </summary>
    Public Sub PerformGesture(ByVal gesture As GestureType)
        Dim xBrowser As AxSHDocVw.AxWebBrowser = ASF.GetCurrentBrowser(Main.ctlTab.SelectedTab)
        ' On the first gesture, both answers store 1 in the registry and in DEC.regMGestures, so
        ' the question is never asked again. Answering No also turns gestures off and drops the
        ' gesture.
        If DEC.regMGestures = 0 Then
            Dim ansMsgB As String
            ansMsgB = MsgBox("This is the first time a mouse gesture has been performed." & vbNewLine & _
                       "Do you want mouse gestures to remain enabled?", MsgBoxStyle.YesNo)

            If ansMsgB = vbYes Then
                My.Computer.Registry.SetValue(DEC.AppRegKey, "Mouse Gestures", 1)
                DEC.regMGestures = 1
                EnableGestures(True)
            Else
                My.Computer.Registry.SetValue(DEC.AppRegKey, "Mouse Gestures", 1)
                DEC.regMGestures = 1
                EnableGestures(False)
                Exit Sub
            End If
        End If
        Try
            Select Case gesture
                Case GestureType.Up
                Case GestureType.Down
                Case GestureType.Right
                    ' When DEC.SOBA is set, SPK announces the action before the browser navigates.
                    If DEC.SOBA = True Then SPK.Speak("navigating forward")
                    xBrowser.GoForward()
                Case GestureType.Left
                    If DEC.SOBA = True Then SPK.Speak("navigating backward")
                    xBrowser.GoBack()
                Case GestureType.UpAndLeft
                Case GestureType.LeftAndUp
                Case GestureType.RightAndUp
                Case GestureType.UpAndRight
                    System.Diagnostics.Process.Start(Application.StartupPath & "\ultra browse.exe")
                Case GestureType.DownAndLeft
                    Dim SayExit As Boolean
                    ' The spoken question is used only when DEC.SOBA and DEC.VoiceEnabled are both
                    ' set. It sets DEC.SpeakExit and returns, leaving the answer to whatever code
                    ' reads that flag; otherwise a message box asks.
                    If DEC.SOBA = True And DEC.VoiceEnabled = True Then
                        SayExit = True
                    Else
                        SayExit = False
                    End If
                    If SayExit = True Then
                        SPK.Speak("Are you sure you want to exit the application? Say, yes, to exit or, no, not to exit the application.")
                        DEC.SpeakExit = True
                        Exit Sub
                    Else
                        Dim ansMsgB As String
                        ansMsgB = MsgBox("Are you sure you want to exit the application?", MsgBoxStyle.YesNo)
                        If ansMsgB = vbYes Then
                            End
                        ElseIf ansMsgB = vbNo Then
                            MsgBox("Be more careful with your mouse gestures next time..", MsgBoxStyle.Information)
                        End If
                    End If
                Case GestureType.LeftAndDown
                Case GestureType.RightAndDown
                ' End stops the process at once, with no confirmation and without running form
                ' closing events.
                Case GestureType.DownAndRight
                    End
                Case Else
            End Select
        Catch ex As Exception
        End Try
    End Sub


    Public Sub EnableGestures(ByVal MEnabled As Boolean)
        If MEnabled = True Then
            ' Each enable replaces the filter held in GestureFilter, which disabling removes.
            Application.RemoveMessageFilter(GestureFilter)
            GestureFilter = New GestureFilter
            Application.AddMessageFilter(GestureFilter)
        ElseIf MEnabled = False Then
            ' Disabling leaves the old instance in GestureFilter, but with it removed from the
            ' message loop no gesture reaches PerformGesture until gestures are enabled again.
            Application.RemoveMessageFilter(GestureFilter)
        End If
    End Sub

End Module
