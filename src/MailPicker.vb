''' <summary>
''' Lets the user pick an executable through a file dialog, saves its path as "Mail Client" under
''' the application's registry key, and starts it on OK. The path box is disabled at load, so the
''' dialog is the only way to fill it. Cancel closes the form without writing anything.
''' </summary>
Public Class MailPicker
    Private DEC As New Declares

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click

        Dim OFD As New OpenFileDialog

        With OFD
            .DefaultExt = ".exe"
            .Filter = "Executable (*.exe)|*.exe"
            .FilterIndex = 1
            .InitialDirectory = "C:\program files\"
            .Multiselect = False
            .Title = "Find Email Client"
            .ShowDialog()
        End With

        ' Cancelling the dialog leaves FileName empty, which clears the path box.
        txtClient.Text = OFD.FileName
        OFD.Dispose()

    End Sub

    Private Sub MailPicker_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        txtClient.Enabled = False

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' An empty path is still saved; only the launch below is skipped for it.
        My.Computer.Registry.SetValue(DEC.AppRegKey, "Mail Client", txtClient.Text)
        Me.Hide()
        If txtClient.Text <> "" Then
            ' A path that cannot be started is reported, and the form still closes.
            Try
                Process.Start(txtClient.Text)
            Catch ex As Exception
                MsgBox(ex.Message.ToString)
            End Try
        End If
        Me.Close()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.Close()

    End Sub
End Class
