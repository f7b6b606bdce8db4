Imports System.Runtime.InteropServices

Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region "WebBrowser Commands (OLE) / API"

    ''' <summary>
    ''' Plain Integer values; they are not referenced anywhere in this class.
    ''' </summary>
    Private Enum MiscCommandTarget As Integer
        Find = 1
        ViewSource = 2
        Options = 3
    End Enum

    ''' <summary>
    ''' Because the interface is IUnknown-based, a browser's COM object can be cast to it, and its
    ''' methods must stay in this order to line up with the native vtable.
    ''' </summary>
    <ComImportAttribute(), InterfaceTypeAttribute(ComInterfaceType.InterfaceIsIUnknown), _
        GuidAttribute("b722bccb-4e68-101b-a2bc-00aa00404770")> _
    Public Interface IOleCommandTarget
        ''' <summary>
        ''' SizeParamIndex:=1 tells the marshaler that cCmds, the zero-based second parameter, gives
        ''' the length of prgCmds.
        ''' </summary>
        Sub QueryStatus(ByRef pguidCmdGroup As Guid, ByVal cCmds As UInt32, <MarshalAs(UnmanagedType.LPArray, SizeParamIndex:=1)> _
                        ByVal prgCmds() As OLECMD, ByRef pCmdText As OLECMDTEXT)

        Sub Exec(ByRef pguidCmdGroup As Guid, ByVal nCmdId As UInt32, ByVal nCmdExecOpt As UInt32, ByRef pvaIn As Object, ByRef pvaOut As Object)
    End Interface

    Public Structure OLECMD
        Public cmdID As UInt32
        Public cmdf As UInt32
    End Structure

    ''' <summary>
    ''' The native struct ends in a variable text buffer, so only its first character is mapped in
    ''' rgwz, while cwBuf reports the buffer size.
    ''' </summary>
    <StructLayoutAttribute(LayoutKind.Sequential)> _
    Public Structure OLECMDTEXT
        Public cmdtextf As UInt32
        Public cwActual As UInt32
        Public cwBuf As UInt32
        Public rgwz As [Char]
    End Structure

#End Region

    'WebBrowser Print
    Private Sub PageSetup()
        ' Failures in the browser lookup or in ExecWB are shown as a message instead of
        ' propagating out of the menu handler.
        Try

            Dim browser As AxSHDocVw.AxWebBrowser = ASF.GetCurrentBrowser(ctlTab.SelectedTab)
            ' DODEFAULT leaves it to the browser whether to prompt, so the page setup dialog
            ' appears.
            browser.ExecWB(SHDocVw.OLECMDID.OLECMDID_PAGESETUP, SHDocVw.OLECMDEXECOPT.OLECMDEXECOPT_DODEFAULT)

        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Information)

        End Try
    End Sub

    'WebBrowser Print Properties
    Private Sub PageProperties()
        Try

            Dim browser As AxSHDocVw.AxWebBrowser = ASF.GetCurrentBrowser(ctlTab.SelectedTab)
            browser.ExecWB(SHDocVw.OLECMDID.OLECMDID_PROPERTIES, SHDocVw.OLECMDEXECOPT.OLECMDEXECOPT_DODEFAULT)

        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Information)

        End Try
    End Sub

    Private Sub PanelTop_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanelTop.Paint
        PNT.PaintPanels(PanelTop, e)
    End Sub
    Private Sub PanelBottom_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanelBottom.Paint
        PNT.PaintPanels(PanelBottom, e)
    End Sub

    ''' <summary>
    ''' This handles the Paint event of the whole SplitContainer1, not of its Panel2.
    ''' </summary>
    Private Sub SplitContainer1_Panel2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles SplitContainer1.Paint
        PNT.PaintSplitPanel(e)
    End Sub

    Private Sub ctlTab_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles ctlTab.Selected
        Me.Text = ctlTab.SelectedTab.Text & "  -  Internet Exploder"
        ' The tab's ToolTipText serves as its stored address, so switching tabs restores the
        ' address box.
        cboAddy.Text = ctlTab.SelectedTab.ToolTipText
    End Sub

    Private Sub ctlTab_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ctlTab.MouseDown
        ' This reads the form's current button state rather than e.Button.
        If MouseButtons = Windows.Forms.MouseButtons.Right Then

            Dim TabItemCount As Integer = ctlTab.TabPages.Count
            ' With one tab or fewer, Close is disabled so the last tab can't be removed from the
            ' menu.
            If TabItemCount <= 1 Then ctxCloseTab.Enabled = False

            ' The tab under the point, from the tab rectangles, or Nothing when the point is on no
            ' tab. e.X and e.Y are already relative to ctlTab.
            Dim TabItem As TabPage = ctlTab.GetTabPageFromXY(e.X, e.Y)
            If TabItem IsNot Nothing Then
                TabItem.ContextMenuStrip = ctxTabControl
                ' This remembers which tab was right-clicked, and ctxCloseTab_Click later closes
                ' that one.
                TagID = CInt(TabItem.Tag)
            End If

        End If
    End Sub

    Private Sub ctxNewTab_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxNewTab.Click
        ASF.NewTabPage("")
    End Sub

    Private Sub ctxCloseTab_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxCloseTab.Click
        ' TagID comes from the most recent right-click on a tab, not from the selected tab.
        ASF.RemoveTab(TagID)
    End Sub

End Class
