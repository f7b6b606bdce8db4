' Stand-in for vbAccelerator's explorer bar control (vbAccelerator.Components.Controls, a Windows
' library not served by any package registry): a small working replacement with only what the
' program uses. It draws each bar's title and then its items, one line each, link items in their
' colours with their icons, shows a link's tooltip and raises ItemClick when a link is clicked.

Namespace Global.vbAccelerator.Components.Controls

    Public Enum ExplorerBarDrawingStyle
        System
    End Enum

    Public Enum ExplorerBarMode
        [Default]
    End Enum

    Public Class ExplorerBarItem
        Public Property Text As String = ""
        Public Property Tag As Object
    End Class

    Public Class ExplorerBarTextItem
        Inherits ExplorerBarItem
    End Class

    Public Class ExplorerBarLinkItem
        Inherits ExplorerBarItem
        Public Property ToolTipText As String = ""
        Public Property ForeColor As Color = Color.Blue
        Public Property ForeColorHot As Color = Color.Blue
        Public Property IconIndex As Integer = -1
    End Class

    Public Class ExplorerBar
        Public Property Text As String = ""
        Public Property TitleForeColor As Color = Color.Black
        Public Property TitleForeColorHot As Color = Color.Black
        Public Property IconIndex As Integer = -1
        Public ReadOnly Property Items As New List(Of ExplorerBarItem)
    End Class

    Public Class ExplorerBarItemClickEventArgs
        Inherits EventArgs
        Public ReadOnly Property Item As ExplorerBarItem

        Public Sub New(ByVal item As ExplorerBarItem)
            Me.Item = item
        End Sub
    End Class

    Public Class acclExplorerBar
        Inherits Control

        Private Const LineHeight As Integer = 20
        Public Event ItemClick(ByVal sender As Object, ByVal e As ExplorerBarItemClickEventArgs)

        ''' <summary>
        ''' These settings are only stored and nothing here reads them, so the background stays one
        ''' plain colour, whereas vbAccelerator's control paints a gradient from BackColorStart to
        ''' BackColorEnd.
        ''' </summary>
        Public Property AnimateStateChanges As Boolean
        Public Property BackColorStart As Color
        Public Property BackColorEnd As Color
        Public Property DrawingStyle As ExplorerBarDrawingStyle
        Public Property Mode As ExplorerBarMode
        Public Property Redraw As Boolean
        Public Property ShowFocusRect As Boolean
        Public Property ImageList As ImageList
        Public Property TitleImageList As ImageList
        Public Property ToolTip As ToolTip
        Public ReadOnly Property Bars As New List(Of ExplorerBar)

        Private ReadOnly Tips As New ToolTip
        Private Hot As ExplorerBarLinkItem

        Public Sub New()
            DoubleBuffered = True
            BackColor = SystemColors.Window
        End Sub

        ' Calls back for each line: its bar, its item (Nothing on the title line) and its top.
        Private Sub EachLine(ByVal visit As Action(Of ExplorerBar, ExplorerBarItem, Integer))
            Dim top As Integer = 4
            For Each bar As ExplorerBar In Bars
                visit(bar, Nothing, top)
                top += LineHeight + 4
                For Each item As ExplorerBarItem In bar.Items
                    visit(bar, item, top)
                    top += LineHeight
                Next
                top += 8
            Next
        End Sub

        Private Function LinkAt(ByVal y As Integer) As ExplorerBarLinkItem
            Dim found As ExplorerBarLinkItem = Nothing
            EachLine(Sub(bar, item, top)
                         If TypeOf item Is ExplorerBarLinkItem AndAlso y >= top AndAlso y < top + LineHeight Then found = item
                     End Sub)
            Return found
        End Function

        Private Shared Sub DrawIcon(ByVal g As Graphics, ByVal list As ImageList, ByVal index As Integer, ByVal x As Integer, ByVal y As Integer)
            If list IsNot Nothing AndAlso index >= 0 AndAlso index < list.Images.Count Then list.Draw(g, x, y, index)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            EachLine(Sub(bar, item, top)
                         If item Is Nothing Then
                             Using band As New SolidBrush(SystemColors.ActiveCaption)
                                 g.FillRectangle(band, 4, top, Width - 8, LineHeight)
                             End Using
                             DrawIcon(g, TitleImageList, bar.IconIndex, 6, top + 2)
                             TextRenderer.DrawText(g, bar.Text, New Font(Font, FontStyle.Bold), New Point(26, top + 3), bar.TitleForeColor)
                         ElseIf TypeOf item Is ExplorerBarLinkItem Then
                             Dim link As ExplorerBarLinkItem = item
                             DrawIcon(g, ImageList, link.IconIndex, 10, top + 2)
                             TextRenderer.DrawText(g, link.Text, Font, New Point(30, top + 3), If(link Is Hot, link.ForeColorHot, link.ForeColor))
                         Else
                             TextRenderer.DrawText(g, item.Text, Font, New Point(30, top + 3), ForeColor)
                         End If
                     End Sub)
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim link As ExplorerBarLinkItem = LinkAt(e.Y)
            If link Is Hot Then Exit Sub
            Hot = link
            Cursor = If(link Is Nothing, Cursors.Arrow, Cursors.Hand)
            Tips.SetToolTip(Me, If(link Is Nothing, "", link.ToolTipText))
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            Dim link As ExplorerBarLinkItem = LinkAt(e.Y)
            If link IsNot Nothing Then RaiseEvent ItemClick(Me, New ExplorerBarItemClickEventArgs(link))
        End Sub
    End Class

End Namespace
