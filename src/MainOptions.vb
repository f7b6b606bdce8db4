' Drives an options dialog that loads on/off browser settings from the registry into check boxes
' and writes them back when OK is pressed. On load, the form starts transparent and a one-shot
' timer reveals it. A radio button shows the browser-settings controls and draws a framed panel
' behind them. The home-page box is filled from ASF.GetStartPage or from the current tab's
' document URL. The Paint helper handles custom borders and painting.
Imports System.IO
Imports System.Windows.Forms
Imports System.Drawing
Imports Microsoft.Win32

Public Class MainOptions
    Dim PNT As New Paint
    Dim DEC As New Declares
    Dim formTimer As New Timer
    Dim RadioArray As New ArrayList
    Dim dii As New DirectoryInfo(Application.StartupPath + "\profiles")
    Private Sub MainOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Placement is derived from the form's own size, not the screen, so a 600x400 form lands
        ' at Left 150, Top 200.
        Me.Left = Me.Width / 4
        Me.Top = Me.Height / 2
        ' The form stays invisible until the timer's first tick, which comes after Load finishes.
        Me.Opacity = 0
        RadioButtonSetup()
        AddHandler formTimer.Tick, AddressOf formTimer_Tick
        ' A 1 ms interval makes the first tick fire as soon as the message loop runs after Load.
        formTimer.Interval = 1
        formTimer.Enabled = True
        txtHomePage.Text = ASF.GetStartPage()
        ' This runs after the home-page text is set, and only the check boxes are touched here, so
        ' that text stays.
        GetRegistryValues()
    End Sub
    Private Sub MainOptions_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' The timer was created in code rather than by the designer, so it is disposed here when
        ' the form closes.
        formTimer.Dispose()
    End Sub
    Private Sub formTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Disabling first makes this a one-shot reveal instead of a repeating handler.
        formTimer.Enabled = False
        Me.Opacity = 100
    End Sub
    Private Sub RadioButtonSetup()
        Radio1.Text = "Browser Settings"
        Radio1.ForeColor = Color.White
    End Sub
    Private Sub Radio1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio1.CheckedChanged
        If Radio1.Checked = True Then
            cbxClearHistory.Visible = True
            cbxDelCache.Visible = True
            cbxDelCookies.Visible = True
            cbxHPage.Visible = True
            txtHomePage.Visible = True
            cbxEnableGestures.Visible = True
            ' An unchecked cbxHPage shows the stored start page, while a checked one leaves the
            ' box empty.
            If cbxHPage.Checked = False Then
                txtHomePage.Text = ASF.GetStartPage
            Else
                txtHomePage.Text = String.Empty
            End If
            Label2.Visible = True
            PNT.RecShowing = True
            Redraw()
        End If
    End Sub
    Private Sub GetRegistryValues()
        Dim getCache, getCookies, GestureCheck, getHistory As Integer
        With My.Computer.Registry
            ' A missing value comes back as Nothing, which converts to 0, so an absent setting
            ' leaves its check box unchecked.
            GestureCheck = .GetValue(DEC.AppRegKey, "Gestures Enabled", Nothing)
            getCookies = .GetValue(DEC.AppRegKey, "Delete Cookies", Nothing)
            getCache = .GetValue(DEC.AppRegKey, "Delete Cache", Nothing)
            getHistory = .GetValue(DEC.AppRegKey, "Delete History", Nothing)
        End With
        If GestureCheck <> 0 Then
            cbxEnableGestures.Checked = True
        Else
            cbxEnableGestures.Checked = False
        End If
        If getCookies <> 0 Then
            cbxDelCookies.Checked = True
        Else
            cbxDelCookies.Checked = False
        End If
        If getCache <> 0 Then
            cbxDelCache.Checked = True
        Else
            cbxDelCache.Checked = False
        End If
        If getHistory <> 0 Then
            cbxClearHistory.Checked = True
        Else
            cbxClearHistory.Checked = False
        End If
    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        'Homepage Text Set/Reset
        If txtHomePage.Text <> "" Then My.Computer.Registry.SetValue(DEC.AppRegKey, "HomePage", txtHomePage.Text)
        'Enable/Disable gestures
        If cbxEnableGestures.Checked = True Then
            My.Computer.Registry.SetValue(DEC.AppRegKey, "Mouse Gestures", 1)
        Else
            My.Computer.Registry.SetValue(DEC.AppRegKey, "Mouse Gestures", 0)
        End If
        'Delete Settings turned on/off
        If cbxClearHistory.Checked = True Then
            ' Each option is written in two places: the DEC instance owned by this form, and the
            ' registry value that GetRegistryValues reads next time.
            DEC.delHistory = 1
            My.Computer.Registry.SetValue(DEC.AppRegKey, "Delete History", 1)
        Else
            DEC.delHistory = 0
            My.Computer.Registry.SetValue(DEC.AppRegKey, "Delete History", 0)
        End If
        If cbxDelCache.Checked = True Then
            DEC.delCache = 1
            My.Computer.Registry.SetValue(DEC.AppRegKey, "Delete Cache", 1)
        Else
            DEC.delCache = 0
            My.Computer.Registry.SetValue(DEC.AppRegKey, "Delete Cache", 0)
        End If
        If cbxDelCookies.Checked = True Then
            DEC.EatCookies = 1
            My.Computer.Registry.SetValue(DEC.AppRegKey, "Delete Cookies", 1)
        Else
            DEC.EatCookies = 0
            My.Computer.Registry.SetValue(DEC.AppRegKey, "Delete Cookies", 0)
        End If
        Me.Close()
    End Sub
    Private Sub cbxHPage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxHPage.CheckedChanged
        If cbxHPage.Checked = True Then
            ' The current tab's URL replaces the text only when the box already holds something,
            ' so an empty box stays empty when this is checked.
            If txtHomePage.Text.Length <> 0 Then
                Dim bwsr As AxSHDocVw.AxWebBrowser = ASF.GetCurrentBrowser(Main.ctlTab.SelectedTab)
                txtHomePage.Text = bwsr.Document.url
            End If
        ElseIf cbxHPage.Checked = False Then
            txtHomePage.Text = ASF.GetStartPage
        End If
    End Sub
    ''' <summary>
    ''' Unlike the other options, this one is written to the registry as soon as the box changes,
    ''' even if the dialog is then cancelled.
    ''' </summary>
    Private Sub cbxEnableGestures_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxEnableGestures.CheckedChanged
        If cbxEnableGestures.Checked = True Then
            My.Computer.Registry.SetValue(DEC.AppRegKey, "Gestures Enabled", 1)
        Else
            My.Computer.Registry.SetValue(DEC.AppRegKey, "Gestures Enabled", 0)
        End If
    End Sub
    Private Sub Redraw()
        ' Drawing goes straight onto a Graphics from CreateGraphics, outside the Paint event, so
        ' it happens only when Redraw is called.
        Dim g As Graphics = Me.CreateGraphics
        Dim myPenInn As Pen
        Dim myPenOut As Pen
        Dim myRectangle As Rectangle
        Dim myRectangle2 As Rectangle
        myRectangle = New Rectangle(239, 14, 344, 362)
        myPenOut = New Pen(Color.DarkGray, 3)
        g.DrawRectangle(myPenOut, myRectangle)
        ' This white rectangle is 2 pixels larger than the gray one, so its right and bottom edges
        ' fall just outside the gray border.
        myRectangle2 = New Rectangle(239, 14, 346, 364)
        myPenInn = New Pen(Color.White)
        g.DrawRectangle(myPenInn, myRectangle2)
        ' The black fill starts 1 pixel inside the border origin and covers the inner half of the
        ' 3-pixel gray pen, leaving a thin frame.
        Dim myRect3 As New Rectangle(240, 15, 342, 360)
        Dim myBrush As New SolidBrush(Color.Black)
        g.FillRectangle(myBrush, myRect3)
        ' The home-page panel is drawn last, on top of the black fill.
        If PNT.RecShowing = True Then
            PNT.HPRectangle(PNT.RecShowing, g)
        End If
        ' Each brush, pen and Graphics object made here is disposed, because Redraw creates new
        ' ones on every call.
        myBrush.Dispose()
        myPenInn.Dispose()
        myPenOut.Dispose()
        g.Dispose()
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
    Private Sub btnOK_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.MouseEnter
        PNT.ButtonBorders_MouseOver(True, btnOK)
    End Sub
    Private Sub btnCancel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.MouseEnter
        PNT.ButtonBorders_MouseOver(True, btnCancel)
    End Sub
    Private Sub btnOK_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.MouseLeave
        PNT.ButtonBorders_MouseOver(False, btnOK)
    End Sub
    Private Sub btnCancel_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.MouseLeave
        PNT.ButtonBorders_MouseOver(False, btnCancel)
    End Sub
    Private Sub MainOptions_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        PNT.FormPainter(e)
    End Sub
End Class
