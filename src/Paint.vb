' Paints the custom look of the options form and of the main window's strips and panels with GDI+.
' FormPainter draws the options form: a diagonal gradient, a double border, a shadowed translucent
' left panel split by a divider and a framed black right panel, then passes RecShowing to
' HPRectangle for an optional white outline. ButtonBorders_MouseOver and DrawFrame draw straight
' onto the options form outside any paint event, so their output lasts only until the next
' repaint. The remaining methods serve as Paint handlers for Main's tool strips, menu strip,
' panels and split panel. All coordinates are fixed pixel values matched to the form layout.
Imports System.Drawing
Imports System.Drawing.Drawing2D

Public Class Paint
    ''' <summary>
    ''' This is read on each FormPainter call, so a change takes effect at the next repaint of the
    ''' options form.
    ''' </summary>
    Public RecShowing As Boolean = True
    Public Sub FormPainter(ByVal e As PaintEventArgs)
        Dim g As Graphics = e.Graphics
        g.SmoothingMode = SmoothingMode.AntiAlias
        e.Graphics.CompositingQuality = CompositingQuality.GammaCorrected
        ' The size is taken from the form on every paint, so after a resize the gradient still
        ' covers the client area from light blue at top left to blue at bottom right.
        Dim rect As New Rectangle(0, 0, MainOptions.ClientRectangle.Width, MainOptions.ClientRectangle.Height)
        Dim MyBrush As New LinearGradientBrush(rect, Color.LightBlue, Color.Blue, LinearGradientMode.ForwardDiagonal)
        g.FillRectangle(MyBrush, rect)
        ' Inset by 5 pixels on each side: on a 600x400 client area the 2-pixel black border spans
        ' 590x390.
        Dim rect2 As New Rectangle(5, 5, MainOptions.ClientRectangle.Width - 10, MainOptions.ClientRectangle.Height - 10)
        Dim p2 As New Pen(Color.Black, 2)
        g.DrawRectangle(p2, rect2)
        '-------------------
        Dim rect3 As New Rectangle(7, 7, MainOptions.ClientRectangle.Width - 14, MainOptions.ClientRectangle.Height - 14)
        Dim p3 As New Pen(Color.LightGray, 1)
        g.DrawRectangle(p3, rect3)

        Dim CgRect As New Rectangle(18, 18, 202, 362)
        ' The shadow is drawn before the panel at (15,15), so only strips from x 215 to 220 and
        ' from y 375 to 380 stay visible; alpha 125 black darkens the gradient beneath.
        Dim CgBrush As New SolidBrush(Color.FromArgb(125, 0, 0, 0))
        g.FillRectangle(CgBrush, CgRect)
        '-------------------------
        Dim rect7 As New Rectangle(14, 14, 202, 362)
        Dim p7 As New Pen(Color.Black)
        g.DrawRectangle(p7, rect7)
        Dim rect8 As New Rectangle(15, 15, 200, 360)
        ' Alpha 150 keeps the left panel translucent, so the gradient shows through it.
        Dim BgBrush As New SolidBrush(Color.FromArgb(150, 85, 138, 238))
        g.FillRectangle(BgBrush, rect8)

        ' A black line at y 150 over a dark gray one at y 151 gives an engraved divider across the
        ' left panel.
        Dim oDS As New Point(24, 150)
        Dim oDE As New Point(206, 150)
        Dim p8 As New Pen(Color.Black)
        g.DrawLine(p8, oDS, oDE)

        Dim oDS2 As New Point(24, 151)
        Dim oDE2 As New Point(206, 151)
        Dim p81 As New Pen(Color.DarkGray)
        g.DrawLine(p81, oDS2, oDE2)
        '----------------
        Dim rect9 As New Rectangle(24, 25, 184, 344)
        Dim p9 As New Pen(Color.DarkGray)
        g.DrawRectangle(p9, rect9)

        ' Offset one pixel up and left of the dark gray frame, so together they read as an inset
        ' edge.
        Dim rect91 As New Rectangle(23, 24, 184, 344)
        Dim p91 As New Pen(Color.Black)
        g.DrawRectangle(p91, rect91)
        '------------------
        '------------------
        Dim rectA As New Rectangle(239, 14, 344, 362)
        Dim pA As New Pen(Color.DarkGray, 3)
        g.DrawRectangle(pA, rectA)

        ' This frame is two pixels wider and taller than the gray one, so the white line lies on
        ' the gray frame's top and left edges but just outside its right and bottom edges.
        Dim rectA2 As New Rectangle(239, 14, 346, 364)
        Dim pA2 As New Pen(Color.White)
        g.DrawRectangle(pA2, rectA2)

        Dim rectA3 As New Rectangle(240, 15, 342, 360)
        Dim BgBrush2 As New SolidBrush(Color.Black)
        ' The black fill covers the inner half of the frames, and HPRectangle then draws its
        ' outline on top of it.
        g.FillRectangle(BgBrush2, rectA3)
        HPRectangle(RecShowing, g)
    End Sub

    ''' <summary>
    ''' e is optional but is dereferenced when Show is True, so any caller passing True has to
    ''' supply a Graphics.
    ''' </summary>
    Public Sub HPRectangle(ByVal Show As Boolean, Optional ByVal e As Graphics = Nothing)
        If Show = True Then
            Dim rectB As New Rectangle(280, 45, 275, 70)
            Dim pB As New Pen(Color.White)
            e.DrawRectangle(pB, rectB)
        Else
            Exit Sub
        End If
    End Sub

    Public Sub ButtonBorders_MouseOver(ByVal IsOver As Boolean, ByVal sender As Object)
        Dim g As Graphics
        ' The highlight is drawn on the form surface rather than in a paint event, so it
        ' disappears when the form next repaints and FormPainter runs.
        g = MainOptions.CreateGraphics
        If IsOver Then
            If sender.Equals(MainOptions.btnOK) Then
                Dim rectOK As New Rectangle(445, 339, 61, 27)
                Dim BgBrush As New SolidBrush(Color.LightGreen)
                g.FillRectangle(BgBrush, rectOK)
            End If
            If sender.Equals(MainOptions.btnCancel) Then
                Dim rectCan As New Rectangle(510, 339, 61, 27)
                Dim BgBrush As New SolidBrush(Color.Red)
                g.FillRectangle(BgBrush, rectCan)
            End If
        Else
            ' Leaving a button refills its highlight area with black, matching the right panel
            ' that FormPainter paints there.
            If sender.Equals(MainOptions.btnOK) Then
                Dim rectOK As New Rectangle(445, 339, 61, 27)
                Dim BgBrush As New SolidBrush(Color.Black)
                g.FillRectangle(BgBrush, rectOK)
            End If
            If sender.Equals(MainOptions.btnCancel) Then
                Dim rectCan As New Rectangle(510, 339, 61, 27)
                Dim BgBrush As New SolidBrush(Color.Black)
                g.FillRectangle(BgBrush, rectCan)
            End If
        End If
    End Sub

    Public Sub DrawFrame()
        Dim g As Graphics = MainOptions.CreateGraphics()
        ' This outline is temporary, like the hover highlight, and its rectangle (280,50,270,90)
        ' differs from the one HPRectangle draws at (280,45,275,70).
        Dim rectA As New Rectangle(280, 50, 270, 90)
        Dim pA As New Pen(Color.White)
        g.DrawRectangle(pA, rectA)
        pA.Dispose()
        g.Dispose()
    End Sub

    Public Sub PaintStrip(ByVal sender As Object, ByVal e As PaintEventArgs)
        Dim g As Graphics = e.Graphics
        ' The whole strip is filled with the gradient, then overlaid with a 2-pixel WhiteSmoke
        ' highlight along the top and a black outline.
        Dim rect As New Rectangle(0, 0, Main.ToolStrip1.Width, Main.ToolStrip1.Height)
        Dim myBrush As New LinearGradientBrush(rect, Color.LightSkyBlue, Color.CornflowerBlue, LinearGradientMode.Vertical)
        g.FillRectangle(myBrush, rect)

        Dim HLRect As New Rectangle(0, 0, Main.ToolStrip1.Width, 2)
        Dim HLBrush As Brush = Brushes.WhiteSmoke
        g.FillRectangle(HLBrush, HLRect)

        Dim rect3 As New Rectangle(0, 0, Main.ToolStrip1.Width, Main.ToolStrip1.Height)
        Dim p3 As New Pen(Color.Black)
        g.DrawRectangle(p3, rect3)
    End Sub

    Public Sub PaintStrip2(ByVal sender As Object, ByVal e As PaintEventArgs)
        Dim g As Graphics = e.Graphics
        Dim rect As New Rectangle(0, 0, Main.ToolStrip2.Width, Main.ToolStrip2.Height)
        Dim myBrush As New LinearGradientBrush(rect, Color.LightSkyBlue, Color.CornflowerBlue, LinearGradientMode.Vertical)
        g.FillRectangle(myBrush, rect)

        ' This uses the same gradient as the first strip, but with a 1-pixel highlight and no
        ' outline.
        Dim HLRect As New Rectangle(0, 0, Main.ToolStrip2.Width, 1)
        Dim HLBrush As Brush = Brushes.WhiteSmoke
        g.FillRectangle(HLBrush, HLRect)
    End Sub

    Public Sub MenuPaint(ByVal sender As Object, ByVal e As PaintEventArgs)
        Dim g As Graphics = e.Graphics
        Dim rect As New Rectangle(0, 0, Main.MenuStrip1.Width, Main.MenuStrip1.Height)
        Dim MyBrush As Brush = Brushes.LightSkyBlue
        g.FillRectangle(MyBrush, rect)
    End Sub

    Public Sub PaintPanels(ByVal sender As Object, ByVal e As PaintEventArgs)
        Dim g As Graphics = e.Graphics
        g.SmoothingMode = SmoothingMode.AntiAlias
        g.CompositingQuality = CompositingQuality.GammaCorrected

        ' One handler serves both panels: sender decides which panel's size sets the gradient, and
        ' any other sender draws nothing.
        If sender.Equals(Main.PanelTop) Then
            Dim rect As New Rectangle(0, 0, Main.PanelTop.Width, Main.PanelTop.Height)
            Dim myBrush As New LinearGradientBrush(rect, Color.LightSkyBlue, Color.CornflowerBlue, LinearGradientMode.Vertical)
            g.FillRectangle(myBrush, rect)
        End If
        If sender.Equals(Main.PanelBottom) Then
            Dim rect2 As New Rectangle(0, 0, Main.PanelBottom.Width, Main.PanelBottom.Height)
            Dim myBrush As New LinearGradientBrush(rect2, Color.LightSkyBlue, Color.CornflowerBlue, LinearGradientMode.Vertical)
            g.FillRectangle(myBrush, rect2)
        End If
    End Sub

    Public Sub PaintSplitPanel(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim g As Graphics = e.Graphics
        ' The fill is flat and solid, so the quality settings are lowered in favour of speed.
        g.SmoothingMode = SmoothingMode.HighSpeed
        g.CompositingQuality = CompositingQuality.HighSpeed

        Dim rect As New Rectangle(0, 0, Main.SplitContainer1.Panel2.Width, Main.SplitContainer1.Panel2.Height)
        Dim myBrush As New SolidBrush(Color.LightSkyBlue)
        g.FillRectangle(myBrush, rect)
    End Sub
End Class
