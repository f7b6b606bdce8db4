''' <summary>
''' An entry of ComboIcon: its text and the index of its icon in the combo's ImageList (-1 for none).
''' </summary>
Public Class ComboBoxIconItem
    Public Text As String
    Public ImageIndex As Integer = -1

    Public Sub New()
    End Sub

    Public Sub New(ByVal text As String, ByVal imageIndex As Integer)
        Me.Text = text
        Me.ImageIndex = imageIndex
    End Sub

    ' The combo shows an item's ToString as its text.
    Public Overrides Function ToString() As String
        Return Text
    End Function
End Class
