Imports System.IO

''' <summary>
''' The program's shared state. Misc.DEC is the instance the main window works with; MainOptions,
''' MailPicker and GetStartPage make their own, mostly for AppRegKey.
''' </summary>
Public Class Declares
    ' Setup.RunFirst takes this key's existence as the sign that settings were written before.
    Public AppRegKey As String = "HKEY_LOCAL_MACHINE\Software\Garnelix\InternetExploder"
    Public SOBA As Boolean
    Public WorkingOffline As Boolean
    Public VoiceEnabled As Boolean
    Public SpeakExit As Boolean
    Public TalkX As Integer
    Public regMGestures As Integer
    Public LinkNum As Integer
    Public animationStep As Integer
    Public delHistory As Integer
    Public delCache As Integer
    Public EatCookies As Integer
    Public Watcher As New FileSystemWatcher
    Public aniTime As New Timer
    Public globeImages(20) As Image
    Public gPicBox As New PictureBox
    Public gPicBoxHost As New ToolStripControlHost(gPicBox)
    Public icoCombo As New ComboIcon
    Public icoComboHost As New ToolStripControlHost(icoCombo)
    Public Voice As SpeechLib.SpVoiceClass
    Public m_speakFlags As SpeechLib.SpeechVoiceSpeakFlags
    Public Grammar As SpeechLib.ISpeechRecoGrammar
    Public tpArray As New ArrayList
End Class
