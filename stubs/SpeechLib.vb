' Stand-in for SpeechLib, the Microsoft Speech API 5 (a COM library, not on this machine; there is no
' speech engine or microphone here). SpVoiceClass writes what it would say as one line on standard
' output. The recogniser "hears" each line typed on the program's standard input while a dictation
' grammar is active, and raises Recognition with it on the thread that created the context (the
' program's UI thread). Only the members the program calls are here.
Imports System.Threading

Namespace Global.SpeechLib

    Public Enum SpeechVoiceSpeakFlags
        SVSFPurgeBeforeSpeak = 2
    End Enum

    Public Enum SpeechRuleState
        SGDSInactive = 0
        SGDSActive = 1
    End Enum

    Public Enum SpeechRecognitionType
        SRTStandard = 0
    End Enum

    Public Class SpVoiceClass
        Public Function Speak(ByVal Text As String, ByVal Flags As SpeechVoiceSpeakFlags) As Integer
            Console.WriteLine("Speak: " & Text)
            Return 1
        End Function
    End Class

    Public Interface ISpeechPhraseInfo
        Function GetText() As String
    End Interface

    Public Interface ISpeechRecoResult
        ReadOnly Property PhraseInfo As ISpeechPhraseInfo
    End Interface

    Public Interface ISpeechRecoGrammar
        Sub DictationLoad()
        Sub DictationSetState(ByVal State As SpeechRuleState)
    End Interface

    Friend Class RecoResult
        Implements ISpeechRecoResult, ISpeechPhraseInfo
        Private ReadOnly Phrase As String

        Public Sub New(ByVal phrase As String)
            Me.Phrase = phrase
        End Sub

        Public ReadOnly Property PhraseInfo As ISpeechPhraseInfo Implements ISpeechRecoResult.PhraseInfo
            Get
                Return Me
            End Get
        End Property

        Public Function GetText() As String Implements ISpeechPhraseInfo.GetText
            Return Phrase
        End Function
    End Class

    Friend Class RecoGrammar
        Implements ISpeechRecoGrammar
        Friend Loaded, Active As Boolean

        Public Sub DictationLoad() Implements ISpeechRecoGrammar.DictationLoad
            Loaded = True
        End Sub

        Public Sub DictationSetState(ByVal State As SpeechRuleState) Implements ISpeechRecoGrammar.DictationSetState
            Active = Loaded And State = SpeechRuleState.SGDSActive
        End Sub
    End Class

    Public Class SpSharedRecoContextClass
        Public Event Recognition(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal RecognitionType As SpeechRecognitionType, ByVal Result As ISpeechRecoResult)

        Private Shared ReadOnly Contexts As New List(Of SpSharedRecoContextClass)
        Private Shared Microphone As Thread
        Private ReadOnly Owner As SynchronizationContext = SynchronizationContext.Current
        Private ReadOnly Grammars As New List(Of RecoGrammar)
        Private Heard As Integer

        Public Sub New()
            SyncLock Contexts
                Contexts.Add(Me)
                If Microphone Is Nothing Then
                    Microphone = New Thread(AddressOf Listen)
                    Microphone.IsBackground = True
                    Microphone.Start()
                End If
            End SyncLock
        End Sub

        Public Function CreateGrammar() As ISpeechRecoGrammar
            Dim grammar As New RecoGrammar
            Grammars.Add(grammar)
            Return grammar
        End Function

        ' Each line of standard input is one phrase spoken into the microphone.
        Private Shared Sub Listen()
            Dim line As String = Console.In.ReadLine()
            While line IsNot Nothing
                Hear(line)
                line = Console.In.ReadLine()
            End While
        End Sub

        ''' <summary>A phrase reaches every context whose dictation is active.</summary>
        Public Shared Sub Hear(ByVal phrase As String)
            SyncLock Contexts
                For Each context As SpSharedRecoContextClass In Contexts
                    If context.Grammars.Exists(Function(g) g.Active) Then context.Recognize(phrase)
                Next
            End SyncLock
        End Sub

        Private Sub Recognize(ByVal phrase As String)
            Heard += 1
            Dim stream As Integer = Heard
            Dim raise As SendOrPostCallback = Sub(state) RaiseEvent Recognition(stream, 0, SpeechRecognitionType.SRTStandard, New RecoResult(phrase))
            If Owner Is Nothing Then raise(Nothing) Else Owner.Post(raise, Nothing)
        End Sub
    End Class

End Namespace
