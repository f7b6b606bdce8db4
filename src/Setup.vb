''' <summary>
''' Applies stored settings at startup or writes defaults on first run. RunFirst checks for the
''' application's key under HKEY_LOCAL_MACHINE: if it exists, LoadSettings sets menu checks and
''' other state from the stored values and registers Internet Explorer context menu entries that
''' point to scripts under the startup folder. Otherwise, default values go under AppRegKey and
''' empty AdList.dat and blacklist.dat files are created. IsXPSP2 is set by LoadSettings and gates
''' the security menu items.
''' </summary>
Public Class Setup
    Private IEcontext As String = "HKEY_CURRENT_USER\Software\Microsoft\Internet Explorer\MenuExt\"
    Public IsXPSP2 As Boolean = False

    Public Sub RunFirst()
        Try
            ' Only the key's existence decides between loading and writing defaults; the default
            ' values themselves go under AppRegKey.
            If Not My.Computer.Registry.LocalMachine.OpenSubKey("Software\Garnelix\InternetExploder") Is Nothing Then
                LoadSettings()
            Else
                My.Computer.Registry.SetValue(Misc.DEC.AppRegKey, "First Run", 0)
                My.Computer.Registry.SetValue(Misc.DEC.AppRegKey, "HomePage", "")
                My.Computer.Registry.SetValue(Misc.DEC.AppRegKey, "Mouse Gestures", 0)
                My.Computer.Registry.SetValue(Misc.DEC.AppRegKey, "Mail Client", "")
                My.Computer.Registry.SetValue(Misc.DEC.AppRegKey, "UseTTS", 0)
                My.Computer.Registry.SetValue(Misc.DEC.AppRegKey, "ShowTTSMessage", 1)
                My.Computer.Registry.SetValue(Misc.DEC.AppRegKey, "ReadText", 0)
                My.Computer.Registry.SetValue(Misc.DEC.AppRegKey, "SOBA", 0)
                My.Computer.Registry.SetValue(Misc.DEC.AppRegKey, "UseSBand", 0)
                My.Computer.Registry.SetValue(Misc.DEC.AppRegKey, "IE Security", 0)
                My.Computer.Registry.SetValue(Misc.DEC.AppRegKey, "RestrictDownloads", 0)
                My.Computer.Registry.SetValue(Misc.DEC.AppRegKey, "RestrictAX", 0)
                My.Computer.Registry.SetValue(Misc.DEC.AppRegKey, "BlockPopups", 0)

                If Not My.Computer.FileSystem.FileExists(Application.StartupPath & "\AdList.dat") Then
                    My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\AdList.dat", String.Empty, False)
                End If
                If Not My.Computer.FileSystem.FileExists(Application.StartupPath & "\blacklist.dat") Then
                    My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\blacklist.dat", String.Empty, False)
                End If
            End If
        Finally
            ' Runs even when a registry call throws; there is no Catch, so the exception still
            ' reaches the caller.
            My.Computer.Registry.LocalMachine.Close()
        End Try
    End Sub

    Private Sub LoadSettings()

        ' A missing value comes back as Nothing, which converts to 0 for Integer, so an absent
        ' setting reads as off.
        Dim ttsval As Integer = My.Computer.Registry.GetValue(Misc.DEC.AppRegKey, "UseTTS", Nothing)
        If ttsval = 1 Then
            Misc.DEC.VoiceEnabled = True
            Main.mnuVcommands.Checked = True
        Else
            Misc.DEC.VoiceEnabled = False
            Main.mnuVcommands.Checked = False
        End If

        Dim rt As Integer = My.Computer.Registry.GetValue(Misc.DEC.AppRegKey, "ReadText", Nothing)
        If rt = 1 Then
            Main.mnuR2Me.Enabled = True
            My.Computer.Registry.SetValue(IEcontext & "Speak Selection", "", Application.StartupPath & "\scripts\talk.htm")
            ' A Contexts value of 16 (0x10) shows the Internet Explorer menu entry only when text
            ' is selected; 2 (0x2) shows it only over images.
            My.Computer.Registry.SetValue(IEcontext & "Speak Selection", "Contexts", 16)
        End If

        Dim Soba As Integer = My.Computer.Registry.GetValue(Misc.DEC.AppRegKey, "SOBA", Nothing)
        If Soba = 0 Then
            Misc.DEC.SOBA = False
            Main.mnuSBA.Checked = False
        Else
            Misc.DEC.SOBA = True
            Main.mnuSBA.Checked = True
        End If

        Dim mgeval As Integer = My.Computer.Registry.GetValue(Misc.DEC.AppRegKey, "Mouse Gestures", Nothing)
        If mgeval = 1 Then
            Main.mnuGestures.Checked = True
            MainOptions.cbxEnableGestures.Checked = True
        Else
            Main.mnuGestures.Checked = False
            MainOptions.cbxEnableGestures.Checked = False
        End If

        ' No Contexts value is written for this entry.
        My.Computer.Registry.SetValue(IEcontext & "BlackList URL", "", Application.StartupPath & "\scripts\addurl2blacklist.htm")
        My.Computer.Registry.SetValue(IEcontext & "Remove All Images", "", Application.StartupPath & "\scripts\cleanimg.htm")
        My.Computer.Registry.SetValue(IEcontext & "Remove All Images", "Contexts", 2)
        My.Computer.Registry.SetValue(IEcontext & "HiLite Selection", "", Application.StartupPath & "\scripts\hilite.htm")
        My.Computer.Registry.SetValue(IEcontext & "HiLite Selection", "Contexts", 16)

        My.Computer.Registry.SetValue(IEcontext & "HiLite All Matches", "", Application.StartupPath & "\scripts\hiliteall.htm")
        My.Computer.Registry.SetValue(IEcontext & "HiLite All Matches", "Contexts", 16)

        ' And binds tighter than Or, so this is XP with "service pack 2" or XP with "SP2"; the
        ' remaining settings are read only in that case.
        If InStr(My.Computer.Info.OSFullName, "XP") AndAlso InStr(My.Computer.Info.OSFullName, "service pack 2") Or InStr(My.Computer.Info.OSFullName, "XP") AndAlso InStr(My.Computer.Info.OSFullName, "SP2") Then
            IsXPSP2 = True
            Main.mnuScr.Visible = True

            Dim usb As Integer = My.Computer.Registry.GetValue(Misc.DEC.AppRegKey, "UseSBand", Nothing)
            If usb = 0 Then
                Main.mnuUSB.Checked = False
            Else
                Main.mnuUSB.Checked = True
            End If

            Dim rdl As Integer = My.Computer.Registry.GetValue(Misc.DEC.AppRegKey, "RestrictDownloads", Nothing)
            If rdl = 0 Then
                Main.mnuRDL.Checked = False
            Else
                Main.mnuRDL.Checked = True
            End If

            Dim rax As Integer = My.Computer.Registry.GetValue(Misc.DEC.AppRegKey, "RestrictAX", Nothing)
            If rax = 0 Then
                Main.mnuRAX.Checked = False
            Else
                Main.mnuRAX.Checked = True
            End If

            Dim bp As Integer = My.Computer.Registry.GetValue(Misc.DEC.AppRegKey, "BlockPopups", Nothing)
            If bp = 0 Then
                Main.mnuBpopups.Checked = False
            Else
                Main.mnuBpopups.Checked = True
            End If
        End If
    End Sub
End Class
