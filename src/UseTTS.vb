''' <summary>
''' Shown the first time voice commands are enabled. Going on starts listening, as
''' mnuVoiceEnabled_CheckedChanged does when this message is not shown; cancelling unchecks Enable
''' Voice Commands.
''' </summary>
Public Class UseTTS

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If cbxDontShow.Checked = True Then My.Computer.Registry.SetValue(DEC.AppRegKey, "ShowTTSMessage", 0)
        Main.ListenForCommands(0)
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Main.mnuVcommands.Checked = False
        Me.Close()
    End Sub
End Class
