''' <summary>
''' Shows the blacklisted addresses, one a line (Tools > Show Blacklist).
''' </summary>
Public Class BlackList

    Private Sub BlackList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadBlackList()
    End Sub
End Class
