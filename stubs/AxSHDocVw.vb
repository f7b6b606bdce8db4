' Stand-in for AxSHDocVw.AxWebBrowser, the Windows Forms host of Internet Explorer's browser control
' (an ActiveX control, not on this machine). It is not a browser engine: it fills its tab with a
' read-only text box showing the loaded page's text (see the mshtml stand-in), keeps its own
' history and raises the control's events in IE's order. A link that opens a new window shows its
' address, which can be clicked: NewWindow2 is raised for it. Only the members the program calls
' are here; ExecWB (print, save as, page setup...) writes one line on standard output instead.

Namespace Global.AxSHDocVw

    Public Class DWebBrowserEvents2_BeforeNavigate2Event
        Public uRL As Object
    End Class

    Public Class DWebBrowserEvents2_NavigateComplete2Event
    End Class

    Public Class DWebBrowserEvents2_DocumentCompleteEvent
    End Class

    Public Class DWebBrowserEvents2_ProgressChangeEvent
        Public progress As Integer
        Public progressMax As Integer
    End Class

    Public Class DWebBrowserEvents2_NewWindow2Event
        Public cancel As Boolean
    End Class

    Public Class DWebBrowserEvents2_SetSecureLockIconEvent
        Public secureLockIcon As Integer
    End Class

    Public Class AxWebBrowser
        Inherits Control

        Public Event BeforeNavigate2(ByVal sender As Object, ByVal e As DWebBrowserEvents2_BeforeNavigate2Event)
        Public Event ProgressChange(ByVal sender As Object, ByVal e As DWebBrowserEvents2_ProgressChangeEvent)
        Public Event NavigateComplete2(ByVal sender As Object, ByVal e As DWebBrowserEvents2_NavigateComplete2Event)
        Public Event DocumentComplete(ByVal sender As Object, ByVal e As DWebBrowserEvents2_DocumentCompleteEvent)
        Public Event NewWindow2(ByVal sender As Object, ByVal e As DWebBrowserEvents2_NewWindow2Event)
        Public Event SetSecureLockIcon(ByVal sender As Object, ByVal e As DWebBrowserEvents2_SetSecureLockIconEvent)

        Private ReadOnly Box As New RichTextBox
        Private Doc As mshtml.HTMLDocumentClass
        Private ReadOnly History As New List(Of String)
        Private Current As Integer = -1
        Private Stopped As Boolean

        Public Property Silent As Boolean
        ' While offline, no http page is loaded; files still open.
        Public Property Offline As Boolean
        Public ReadOnly Property LocationURL As String = ""
        Public ReadOnly Property LocationName As String = ""

        Public Sub New()
            Dock = DockStyle.Fill
            Box.ReadOnly = True
            Box.DetectUrls = True
            AddHandler Box.LinkClicked, AddressOf Box_LinkClicked
            Box.BackColor = SystemColors.Window
            Box.Dock = DockStyle.Fill
            Controls.Add(Box)
            Doc = New mshtml.HTMLDocumentClass(Box)
        End Sub

        Public ReadOnly Property Document As Object
            Get
                Return Doc
            End Get
        End Property

        Public Sub Navigate(ByVal URL As String)
            If Not Go(URL) Then Exit Sub
            History.RemoveRange(Current + 1, History.Count - Current - 1)
            History.Add(LocationURL)
            Current += 1
        End Sub

        Public Sub GoBack()
            If Current > 0 AndAlso Go(History(Current - 1)) Then Current -= 1
        End Sub

        Public Sub GoForward()
            If Current < History.Count - 1 AndAlso Go(History(Current + 1)) Then Current += 1
        End Sub

        ' Reloads the page without asking BeforeNavigate2, as IE does.
        Public Shadows Sub Refresh()
            If Current >= 0 Then Open(History(Current))
        End Sub

        ' Called from a BeforeNavigate2 handler, it cancels that navigation.
        Public Sub [Stop]()
            Stopped = True
        End Sub

        Public Sub ExecWB(ByVal cmdID As SHDocVw.OLECMDID, ByVal cmdexecopt As SHDocVw.OLECMDEXECOPT)
            Console.WriteLine("ExecWB " & cmdID.ToString() & " " & LocationURL)
        End Sub

        ' A click on a pop-up link's address makes that link the active element and asks, through
        ' NewWindow2, for a new window. This control opens none: unless cancelled, the page opens here.
        Private Sub Box_LinkClicked(ByVal sender As Object, ByVal e As LinkClickedEventArgs)
            If Not Doc.Activate(e.LinkText) Then Exit Sub
            Dim args As New DWebBrowserEvents2_NewWindow2Event
            RaiseEvent NewWindow2(Me, args)
            If Not args.cancel Then Navigate(e.LinkText)
        End Sub

        ' BeforeNavigate2 is raised with the address to open, while LocationURL is still the page
        ' being left.
        Private Function Go(ByVal URL As String) As Boolean
            Stopped = False
            Dim target As String = URL
            Try
                target = mshtml.HTMLDocumentClass.Resolve(URL)
            Catch ex As Exception
            End Try
            RaiseEvent BeforeNavigate2(Me, New DWebBrowserEvents2_BeforeNavigate2Event With {.uRL = target})
            If Stopped Then Return False
            Open(URL)
            Return True
        End Function

        Private Sub Open(ByVal URL As String)
            Doc = New mshtml.HTMLDocumentClass(Box)
            Doc.Load(URL, Offline)
            _LocationURL = Doc.url
            _LocationName = If(Doc.title <> "", Doc.title, LocationURL)
            RaiseEvent ProgressChange(Me, New DWebBrowserEvents2_ProgressChangeEvent With {.progress = 100, .progressMax = 100})
            RaiseEvent NavigateComplete2(Me, New DWebBrowserEvents2_NavigateComplete2Event)
            RaiseEvent DocumentComplete(Me, New DWebBrowserEvents2_DocumentCompleteEvent)
            RaiseEvent SetSecureLockIcon(Me, New DWebBrowserEvents2_SetSecureLockIconEvent With {.secureLockIcon = 0})
        End Sub
    End Class

End Namespace
