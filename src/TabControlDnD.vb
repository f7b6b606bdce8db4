' Lets the user reorder tabs by dragging a tab header with the left mouse button. OnMouseDown
' records the selected tab as the dragged page. OnMouseMove sets the cursor to show whether the
' header under the pointer lies left or right of that page. OnMouseUp moves the page to the target
' header's position, selects it and clears the drag state on every release. GetTabPageFromXY maps
' a point to the tab whose header contains it.
Imports System.Drawing
Imports System.Windows.Forms

Public Class TabControlDnD

    Inherits TabControl

    Public Sub New()

    End Sub

    ''' <summary>
    ''' This holds the page being dragged, and it is Nothing whenever no left-button drag is in
    ''' progress.
    ''' </summary>
    Private _TabPage As TabPage = Nothing

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        ' Under Mono the base call is what selects the pressed tab, so it runs first.
        MyBase.OnMouseDown(e)
        If e.Button = MouseButtons.Left AndAlso Not Me.SelectedTab Is Nothing AndAlso Not Me.GetTabRect(Me.SelectedIndex).IsEmpty Then
            _TabPage = Me.SelectedTab
        End If
    End Sub
    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        If e.Button = MouseButtons.Left AndAlso Not _TabPage Is Nothing Then
            Dim tp As TabPage = Me.GetTabPageFromXY(e.X, e.Y)

            If Not tp Is Nothing Then
                If Me.TabPages.IndexOf(tp) < Me.TabPages.IndexOf(_TabPage) Then
                    Cursor = Cursors.PanWest
                ElseIf Me.TabPages.IndexOf(tp) > Me.TabPages.IndexOf(_TabPage) Then
                    Cursor = Cursors.PanEast
                Else
                    Cursor = Cursors.Default
                End If
            Else
                Me.Cursor = Cursors.No
            End If
        Else
            Me.Cursor = Cursors.Default
        End If
        MyBase.OnMouseMove(e)
    End Sub
    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        If e.Button = MouseButtons.Left AndAlso Not _TabPage Is Nothing Then
            Dim tp As TabPage = Me.GetTabPageFromXY(e.X, e.Y)

            If Not tp Is Nothing AndAlso Not tp.Equals(_TabPage) Then
                If Me.TabPages.IndexOf(tp) < Me.TabPages.IndexOf(_TabPage) Then
                    Me.TabPages.Remove(_TabPage)
                    ' Remove leaves the indices of earlier tabs unchanged, so inserting at tp's
                    ' index puts the page just before it: dragging index 3 onto index 1 gives
                    ' index 1.
                    Me.TabPages.Insert(Me.TabPages.IndexOf(tp), _TabPage)
                    Me.SelectedTab = _TabPage
                ElseIf Me.TabPages.IndexOf(tp) > Me.TabPages.IndexOf(_TabPage) Then
                    Me.TabPages.Remove(_TabPage)
                    ' Later tabs shift down by one after Remove, so adding 1 puts the page after
                    ' tp: dragging index 1 onto index 3 leaves tp at 2, and the page is inserted
                    ' at 3.
                    Me.TabPages.Insert(Me.TabPages.IndexOf(tp) + 1, _TabPage)
                    Me.SelectedTab = _TabPage
                End If
            End If
        End If
        ' Cleared on every mouse-up, including other buttons and drops outside a header, so moving
        ' the mouse later without a press cannot drag.
        _TabPage = Nothing
        Me.Cursor = Cursors.Default
        MyBase.OnMouseUp(e)
    End Sub
    Friend Function GetTabPageFromXY(ByVal x As Integer, ByVal y As Integer) As TabPage
        For i As Integer = 0 To Me.TabPages.Count - 1
            If Me.GetTabRect(i).Contains(x, y) Then
                Return Me.TabPages(i)
            End If
        Next
        ' Returns Nothing for a point over no header, such as the page content; the callers then
        ' show the No cursor or skip the move.
        Return Nothing
    End Function
End Class
