' Listens through the shared speech recognizer and maps dictated phrases to browser commands.
' StartListening must run first: it creates the recognition context, whose Recognition event is
' wired through WithEvents, then loads and activates a dictation grammar held in DEC.Grammar.
' StopListening deactivates that grammar. Each recognised phrase is lowercased and matched against
' fixed phrases that navigate the selected tab's browser, open a tab, exit, or answer yes/no
' prompts. When STP.IsXPSP2 is true, a second set of phrases toggles the security menu items on
' Main.
Option Strict Off
Option Explicit On
Imports System.Windows.Forms

Public Class Hearing
    ''' <summary>
    ''' Because of WithEvents, the Recognition handler below runs only while this field holds a
    ''' context, which is after StartListening.
    ''' </summary>
    Private WithEvents RecoContext As SpeechLib.SpSharedRecoContextClass

    ''' <summary>
    ''' Creates the recognition context and its dictation grammar and turns dictation on. From then
    ''' on Speech On Browser Actions can be chosen.
    ''' </summary>
    Public Sub StartListening()
        ' Assigning a WithEvents field unhooks the handler from any previous context and hooks it
        ' to the new one, so repeated calls do not double the events.
        RecoContext = New SpeechLib.SpSharedRecoContextClass
        DEC.Grammar = RecoContext.CreateGrammar()
        DEC.Grammar.DictationLoad()
        ' The grammar has to be loaded before it is activated; SGDSActive lets the recognizer
        ' raise Recognition for free dictation.
        DEC.Grammar.DictationSetState(SpeechLib.SpeechRuleState.SGDSActive)
        DEC.VoiceEnabled = True
        Main.mnuSBA.Enabled = True
    End Sub

    Public Sub StopListening()
        ' Nothing to switch off when listening never started (UseTTS was cancelled).
        DEC.Grammar?.DictationSetState(False)
        DEC.VoiceEnabled = False
    End Sub

    Private Sub RecoContext_Recognition(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal RecognitionType As SpeechLib.SpeechRecognitionType, ByVal Result As SpeechLib.ISpeechRecoResult) Handles RecoContext.Recognition
        ' The empty Catch swallows every exception raised while handling a phrase, so a failed
        ' command, for example no browser in the selected tab, simply does nothing.
        Try

            Dim strWild As String
            ' GetText returns the whole dictated phrase and matching is exact after lowercasing,
            ' so "Navigate Back" matches but "please navigate back" does not.
            strWild = Result.PhraseInfo.GetText()
            strWild = strWild.ToLower()
            Select Case strWild
                Case Is = "navigate back"
                    Dim brBrowse As AxSHDocVw.AxWebBrowser
                    ' Every browser command acts on the browser in whichever tab is selected at
                    ' the moment the phrase is recognised.
                    brBrowse = ASF.GetCurrentBrowser(Main.ctlTab.SelectedTab)
                    brBrowse.GoBack()
                Case Is = "navigate forward"
                    Dim brBrowse As AxSHDocVw.AxWebBrowser
                    brBrowse = ASF.GetCurrentBrowser(Main.ctlTab.SelectedTab)
                    brBrowse.GoForward()
                Case Is = "navigate home"
                    Dim brBrowse As AxSHDocVw.AxWebBrowser
                    brBrowse = ASF.GetCurrentBrowser(Main.ctlTab.SelectedTab)
                    Dim StartPage As String
                    StartPage = ASF.GetStartPage()
                    brBrowse.Navigate(StartPage)
                Case Is = "refresh"
                    Dim brBrowse As AxSHDocVw.AxWebBrowser
                    brBrowse = ASF.GetCurrentBrowser(Main.ctlTab.SelectedTab)
                    brBrowse.Refresh()
                Case Is = "browser close"
                    Dim msg As String
                    msg = MsgBox("Are you sure you want to exit the application?", MsgBoxStyle.YesNo)
                    If (msg = vbYes) Then
                        ' End terminates the process at once, so dictation is switched off first.
                        StopListening()
                        End
                    End If
                Case Is = "new tab"
                    ASF.NewTabPage("about:blank")
                Case Is = "navigate address"
                    Dim brBrowse As AxSHDocVw.AxWebBrowser
                    brBrowse = ASF.GetCurrentBrowser(Main.ctlTab.SelectedTab)
                    brBrowse.Navigate(Main.cboAddy.Text)
                ' The phrases "yes" and "no" answer a spoken prompt. When DEC.SpeakExit is set,
                ' they confirm or cancel exiting. Otherwise they choose whether to open the mail
                ' client picker, and DEC.TalkX records the answer as 0 for yes and 1 for no.
                Case Is = "yes"
                    If DEC.SpeakExit Then
                        End
                    End If
                    DEC.TalkX = 0
                    MailPicker.Show()
                Case Is = "no"
                    If DEC.SpeakExit Then
                        DEC.SpeakExit = False
                        SPK.Speak("Please be more careful with your mouse gestures")
                    Else
                        DEC.TalkX = 1
                        Dim TalkDaBug As New Talking
                        If DEC.SOBA Then
                            TalkDaBug.Speak("you can choose an e mail client at anytime by clickin the email button on the toolbar")
                            ' Returning here skips the security phrase check, which "no" would not
                            ' match anyway.
                            Exit Sub
                        End If
                    End If
                Case Else
            End Select
            ' No phrase from the first list appears here, so at most one action runs per
            ' recognition.
            If STP.IsXPSP2 Then
                Select Case strWild
                    Case Is = "all security"
                        ' "all security" acts only when all five options are off, and "no
                        ' security" only when all five are on; any mixed state leaves every option
                        ' as it is.
                        If Not Main.mnuBpopups.Checked AndAlso Not Main.mnuIEsecr.Checked AndAlso Not Main.mnuRAX.Checked AndAlso Not Main.mnuRDL.Checked AndAlso Not Main.mnuUSB.Checked Then
                            Main.mnuBpopups.Checked = True
                            Main.mnuIEsecr.Checked = True
                            Main.mnuRAX.Checked = True
                            Main.mnuRDL.Checked = True
                            Main.mnuUSB.Checked = True
                        End If
                    Case Is = "no security"
                        If Main.mnuBpopups.Checked AndAlso Main.mnuIEsecr.Checked AndAlso Main.mnuRAX.Checked AndAlso Main.mnuRDL.Checked AndAlso Main.mnuUSB.Checked Then
                            Main.mnuBpopups.Checked = False
                            Main.mnuIEsecr.Checked = False
                            Main.mnuRAX.Checked = False
                            Main.mnuRDL.Checked = False
                            Main.mnuUSB.Checked = False
                        End If
                    Case Is = "hide popups"
                        ' Each single toggle checks the current state first, so repeating a phrase
                        ' keeps the option where it is instead of flipping it back.
                        If Not Main.mnuBpopups.Checked Then Main.mnuBpopups.Checked = True
                    Case Is = "show popups"
                        If Main.mnuBpopups.Checked Then Main.mnuBpopups.Checked = False
                    Case Is = "internet explorer security on"
                        If Not Main.mnuIEsecr.Checked Then Main.mnuIEsecr.Checked = True
                    Case Is = "internet explorer security off"
                        If Main.mnuIEsecr.Checked Then Main.mnuIEsecr.Checked = False
                    Case Is = "restrict active controls off"
                        If Main.mnuRAX.Checked Then Main.mnuRAX.Checked = False
                    Case Is = "restrict active controls on"
                        If Not Main.mnuRAX.Checked Then Main.mnuRAX.Checked = True
                    Case Is = "restrict downloads on"
                        If Not Main.mnuRDL.Checked Then Main.mnuRDL.Checked = True
                    Case Is = "restrict downloads off"
                        If Main.mnuRDL.Checked Then Main.mnuRDL.Checked = False
                    Case Is = "security band on"
                        If Not Main.mnuUSB.Checked Then Main.mnuUSB.Checked = True
                    Case Is = "security band off"
                        If Main.mnuUSB.Checked Then Main.mnuUSB.Checked = False
                    Case Else
                End Select
            End If
            strWild = ""
        Catch
        End Try
    End Sub
End Class
