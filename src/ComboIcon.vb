' Draws combo box entries itself so that each entry can show an icon from an image list followed
' by its text. The constructor switches the control to fixed-height owner drawing. The framework
' then calls OnDrawItem for each entry, and it reads the image list property together with the
' entry's ImageIndex and Text. Entries that are not ComboBoxIconItem objects, and the edit area
' when nothing is selected, fall through to the exception handler and are drawn as plain text.
Imports System.Windows.Forms
Imports System.Drawing


Public Class ComboIcon
    Inherits System.Windows.Forms.ComboBox

#Region " Global Variables "
    Private ListaImg1 As New ImageList
#End Region

#Region " -> Declare Features Functions "
    Public Property ImageList() As ImageList
        Get
            Return ListaImg1
        End Get
        Set(ByVal Value As ImageList)
            ListaImg1 = Value
        End Set
    End Property
#End Region

#Region " -> Manipulate DrawItem Event "

    Public Sub New()
        MyBase.New()
        ' Without owner drawing OnDrawItem is never called, so no icons would appear.
        Me.DrawMode = DrawMode.OwnerDrawFixed
    End Sub

    Protected Overrides Sub OnDrawItem(ByVal e As System.Windows.Forms.DrawItemEventArgs)
        '  Draw Background & Bounds of ComboBox Items
        e.DrawBackground()              'Draw Background of ComboBox Items
        e.DrawFocusRectangle()          'Draw Bounds of ComboBox Items

        Dim ComboBoxIconItem As ComboBoxIconItem
        Dim VSize As Size = Me.ImageList.ImageSize
        Dim ItemR As Rectangle = e.Bounds                 'Hold our item's bounds

        Try
            ' This throws when the entry is some other type, or when e.Index is -1 because
            ' Items(-1) is out of range; both cases land in the Catch branch.
            ComboBoxIconItem = CType(Me.Items(e.Index), ComboBoxIconItem)
            If ComboBoxIconItem.ImageIndex <> -1 Then

                ImageList.Draw(e.Graphics, ItemR.Left, ItemR.Top, ComboBoxIconItem.ImageIndex)
                ' The text starts to the right of the icon: with a 16x16 image size and bounds at
                ' x 0, the icon covers x 0 to 15 and the text begins at x 16.
                e.Graphics.DrawString(ComboBoxIconItem.Text, e.Font, New SolidBrush(e.ForeColor), ItemR.Left + VSize.Width, ItemR.Top)
            Else
                e.Graphics.DrawString(ComboBoxIconItem.Text, e.Font, New SolidBrush(e.ForeColor), ItemR.Left, ItemR.Top)
            End If
        Catch ex As Exception
            'Draw the item - with no icon
            If e.Index <> -1 Then
                e.Graphics.DrawString(Me.Items(e.Index).ToString, e.Font, New SolidBrush(e.ForeColor), ItemR.Left, ItemR.Top)
            Else
                ' Index -1 means no list entry is being drawn, so the control's current Text is
                ' shown instead.
                e.Graphics.DrawString(Text, e.Font, New SolidBrush(e.ForeColor), ItemR.Left, ItemR.Top)
            End If
        End Try
        MyBase.OnDrawItem(e)
    End Sub
#End Region

End Class
