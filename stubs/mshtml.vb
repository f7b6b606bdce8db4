' Stand-in for mshtml, Internet Explorer's HTML document library (a COM library, not on this
' machine). There is no HTML engine here: a document holds a page's HTML, loads it from disk or by
' http from this machine only, and shows its text in the browser stand-in's read-only text box.
' Only the members the program calls are here. As IE's document does, it answers the program's
' own Main.IOleCommandTarget: Exec writes one line on standard output naming the command. A link
' that opens a new window (a target attribute) shows its address after its text.
Imports System.Text.RegularExpressions

Namespace Global.mshtml

    Public Interface IHTMLElement
        Property innerHTML As String
        ReadOnly Property outerHTML As String
    End Interface

    Public Interface HTMLBody
        Inherits IHTMLElement
        Function createTextRange() As IHTMLTxtRange
    End Interface

    Public Interface IHTMLTxtRange
        ReadOnly Property text As String
        Function findText(ByVal String1 As String) As Boolean
        Function execCommand(ByVal cmdID As String, ByVal showUI As Boolean, ByVal value As Object) As Boolean
        Sub collapse(ByVal Start As Boolean)
    End Interface

    Public Interface IHTMLDocument2
        ReadOnly Property title As String
        ReadOnly Property location As HTMLLocation
        ReadOnly Property body As IHTMLElement
        ReadOnly Property selection As HTMLSelectionObject
        ReadOnly Property readyState As String
        ReadOnly Property links As IEnumerable
        Sub write(ByVal ParamArray psarray() As Object)
        Sub close()
    End Interface

    Public Interface IHTMLDocument4
        Function createDocumentFromUrl(ByVal bstrUrl As String, ByVal bstrOptions As String) As IHTMLDocument2
    End Interface

    Public Interface HTMLDocument
        Inherits IHTMLDocument2, IHTMLDocument4
    End Interface

    Public Class HTMLLocation
        Public ReadOnly hostname As String

        Public Sub New(ByVal address As String)
            hostname = New Uri(address).Host
        End Sub
    End Class

    Public Class HTMLSelectionObject
        Private ReadOnly Box As RichTextBox

        Public Sub New(ByVal box As RichTextBox)
            Me.Box = box
        End Sub

        Public Function createRange() As IHTMLTxtRange
            Return New HTMLTxtRange(Box, Box.SelectionStart, Box.SelectionLength)
        End Function
    End Class

    ''' <summary>A stretch of the shown text, from start, length characters long.</summary>
    Friend Class HTMLTxtRange
        Implements IHTMLTxtRange
        Private ReadOnly Box As RichTextBox
        Private Start, Length As Integer

        Public Sub New(ByVal box As RichTextBox, ByVal start As Integer, ByVal length As Integer)
            Me.Box = box
            Me.Start = start
            Me.Length = length
        End Sub

        Public ReadOnly Property text As String Implements IHTMLTxtRange.text
            Get
                Return Box.Text.Substring(Start, Length)
            End Get
        End Property

        ' Searches from the range's start to the end of the text and moves the range onto the match.
        Public Function findText(ByVal String1 As String) As Boolean Implements IHTMLTxtRange.findText
            Dim found As Integer = Box.Text.IndexOf(String1, Start, StringComparison.OrdinalIgnoreCase)
            If found < 0 Then Return False
            Start = found
            Length = String1.Length
            Return True
        End Function

        Public Function execCommand(ByVal cmdID As String, ByVal showUI As Boolean, ByVal value As Object) As Boolean Implements IHTMLTxtRange.execCommand
            Box.Select(Start, Length)
            Select Case LCase(cmdID)
                Case "backcolor" : Box.SelectionBackColor = Color.FromName(value)
                Case "forecolor" : Box.SelectionColor = Color.FromName(value)
                Case "unselect" : Box.Select(Start, 0)
                Case Else : Return False
            End Select
            Return True
        End Function

        Public Sub collapse(ByVal Start As Boolean) Implements IHTMLTxtRange.collapse
            If Not Start Then Me.Start += Length
            Length = 0
        End Sub
    End Class

    Friend Class HTMLElementClass
        Implements HTMLBody
        Private ReadOnly Owner As HTMLDocumentClass
        Private Html As String
        Private ReadOnly Outer As String

        Public Sub New(ByVal owner As HTMLDocumentClass, ByVal html As String, Optional ByVal outer As String = "")
            Me.Owner = owner
            Me.Html = html
            Me.Outer = outer
        End Sub

        ' The element's own markup as the page has it (kept for a clicked link).
        Public ReadOnly Property outerHTML As String Implements IHTMLElement.outerHTML
            Get
                Return Outer
            End Get
        End Property

        ' Setting the body's HTML replaces the page text that is shown.
        Public Property innerHTML As String Implements IHTMLElement.innerHTML
            Get
                Return Html
            End Get
            Set(ByVal value As String)
                Html = value
                If Owner IsNot Nothing Then Owner.ShowText(value)
            End Set
        End Property

        Public Function createTextRange() As IHTMLTxtRange Implements HTMLBody.createTextRange
            Return New HTMLTxtRange(Owner.Box, 0, Owner.Box.TextLength)
        End Function
    End Class

    Public Class HTMLDocumentClass
        Implements HTMLDocument, Global.InternetExploder.Main.IOleCommandTarget
        ' The command group of the browser's own commands (Find, View Source, Internet Options).
        Private Shared ReadOnly CGID_IWebBrowser As New Guid("ED016940-BD5B-11CF-BA4E-00C04FD70816")
        Private Shared ReadOnly PopupLink As New Regex("<a\s[^>]*\btarget\s*=[^>]*>(.*?)</a>", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        Friend ReadOnly Box As RichTextBox
        Private Address As String = "about:blank"
        Private Html As String = ""
        Private Written As New Text.StringBuilder
        Private Body_ As HTMLElementClass
        Private State As String = "complete"
        Private Active As HTMLElementClass

        Public Sub New()
        End Sub

        Public Sub New(ByVal box As RichTextBox)
            Me.Box = box
            Body_ = New HTMLElementClass(Me, "")
            ShowText("")
        End Sub

        ''' <summary>
        ''' Turns what was typed into an address: a path on disk becomes a file: address, a name
        ''' with no scheme an http: one.
        ''' </summary>
        Friend Shared Function Resolve(ByVal url As String) As String
            If url = "" Then Return "about:blank"
            If IO.Path.IsPathRooted(url) Then Return New Uri(IO.Path.GetFullPath(url)).AbsoluteUri
            If Not url.Contains("://") And Not url.StartsWith("about:") Then url = "http://" & url
            Return New Uri(url).AbsoluteUri
        End Function

        ''' <summary>
        ''' Loads the page: file: addresses from disk, http: only from this machine and only when
        ''' not offline. Any other host is not contacted.
        ''' </summary>
        Friend Sub Load(ByVal url As String, Optional ByVal offline As Boolean = False)
            Try
                Address = Resolve(url)
                Dim u As New Uri(Address)
                If u.Scheme = "about" Then
                    Html = ""
                ElseIf u.IsFile Then
                    Html = IO.File.ReadAllText(u.LocalPath)
                ElseIf offline And (u.Scheme = "http" Or u.Scheme = "https") Then
                    Html = "<title>Not available offline</title>This page is not available offline: " & Address
                ElseIf (u.Scheme = "http" Or u.Scheme = "https") And u.IsLoopback Then
                    Using client As New Net.WebClient
                        Html = client.DownloadString(u)
                    End Using
                Else
                    Html = "<title>Cannot reach page</title>This page can't be reached from here: " & Address
                End If
            Catch ex As Exception
                Html = "<title>Cannot display page</title>The page cannot be displayed: " & ex.Message
            End Try
            Dim m As Match = Regex.Match(Html, "<body[^>]*>(.*?)(</body>|$)", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            Body_ = New HTMLElementClass(Me, If(m.Success, m.Groups(1).Value, Html))
            ShowText(Html)
            State = "complete"
        End Sub

        Friend Sub ShowText(ByVal page As String)
            If Box Is Nothing Then Exit Sub
            Dim t As String = PopupLink.Replace(page, Function(m) m.Groups(1).Value & " " & LinkAddress(m))
            t = Regex.Replace(t, "<(script|style|title)[^>]*>.*?</\1>", "", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            t = Regex.Replace(t, "\s+", " ")
            t = Regex.Replace(t, "<(br|/p|/h\d|/div|/li|/tr|/center)[^>]*>", vbLf, RegexOptions.IgnoreCase)
            t = Net.WebUtility.HtmlDecode(Regex.Replace(t, "<[^>]*>", ""))
            Box.Text = Regex.Replace(t, " *\n *", vbLf).Trim()
        End Sub

        ' The address a pop-up link leads to, from its href and this page's address.
        Private Function LinkAddress(ByVal link As Match) As String
            Dim href As String = Regex.Match(link.Value, "\bhref\s*=\s*[""']?([^""'\s>]*)", RegexOptions.IgnoreCase).Groups(1).Value
            Return New Uri(New Uri(Address), href).AbsoluteUri
        End Function

        ' Makes the pop-up link to this address the active element, as a click on it does in IE.
        Friend Function Activate(ByVal url As String) As Boolean
            For Each m As Match In PopupLink.Matches(Html)
                If LinkAddress(m) = url Then
                    Active = New HTMLElementClass(Nothing, m.Groups(1).Value, m.Value)
                    Return True
                End If
            Next
            Return False
        End Function

        ' The element that has the focus: the last clicked link, else the body.
        Public ReadOnly Property activeElement As IHTMLElement
            Get
                Return If(Active, Body_)
            End Get
        End Property

        Public ReadOnly Property title As String Implements IHTMLDocument2.title
            Get
                Return Net.WebUtility.HtmlDecode(Regex.Match(Html, "<title[^>]*>(.*?)</title>", RegexOptions.IgnoreCase Or RegexOptions.Singleline).Groups(1).Value.Trim())
            End Get
        End Property

        Public ReadOnly Property url As String
            Get
                Return Address
            End Get
        End Property

        Public ReadOnly Property location As HTMLLocation Implements IHTMLDocument2.location
            Get
                Return New HTMLLocation(Address)
            End Get
        End Property

        Public ReadOnly Property body As IHTMLElement Implements IHTMLDocument2.body
            Get
                Return Body_
            End Get
        End Property

        Public ReadOnly Property selection As HTMLSelectionObject Implements IHTMLDocument2.selection
            Get
                Return New HTMLSelectionObject(Box)
            End Get
        End Property

        Public ReadOnly Property readyState As String Implements IHTMLDocument2.readyState
            Get
                Return State
            End Get
        End Property

        Public ReadOnly Property links As IEnumerable Implements IHTMLDocument2.links
            Get
                Dim found As New List(Of IHTMLElement)
                For Each m As Match In Regex.Matches(Html, "<a\s[^>]*href[^>]*>.*?</a>", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
                    found.Add(New HTMLElementClass(Nothing, m.Value))
                Next
                Return found
            End Get
        End Property

        Public Sub write(ByVal ParamArray psarray() As Object) Implements IHTMLDocument2.write
            State = "loading"
            For Each part As Object In psarray
                Written.Append(part)
            Next
        End Sub

        Public Sub close() Implements IHTMLDocument2.close
            Html = Written.ToString()
            Written.Clear()
            State = "complete"
        End Sub

        Public Function createDocumentFromUrl(ByVal bstrUrl As String, ByVal bstrOptions As String) As IHTMLDocument2 Implements IHTMLDocument4.createDocumentFromUrl
            Dim doc As New HTMLDocumentClass
            doc.Load(bstrUrl)
            Return doc
        End Function

        ' The editing commands act on the shown text. A page is not editable, as in IE, so cut,
        ' paste and delete change nothing.
        Public Function ExecCommand(ByVal cmdID As String, ByVal showUI As Boolean, ByVal value As Object) As Boolean
            Select Case LCase(cmdID)
                Case "copy" : Box.Copy()
                Case "selectall" : Box.SelectAll()
                Case Else : Return False
            End Select
            Return True
        End Function

        Public Sub QueryStatus(ByRef pguidCmdGroup As Guid, ByVal cCmds As UInteger, ByVal prgCmds() As Global.InternetExploder.Main.OLECMD, ByRef pCmdText As Global.InternetExploder.Main.OLECMDTEXT) Implements Global.InternetExploder.Main.IOleCommandTarget.QueryStatus
        End Sub

        Public Sub Exec(ByRef pguidCmdGroup As Guid, ByVal nCmdId As UInteger, ByVal nCmdExecOpt As UInteger, ByRef pvaIn As Object, ByRef pvaOut As Object) Implements Global.InternetExploder.Main.IOleCommandTarget.Exec
            If pguidCmdGroup <> CGID_IWebBrowser Or nCmdId < 1 Or nCmdId > 3 Then
                Throw New Runtime.InteropServices.COMException("Unknown command", &H80040100)
            End If
            Console.WriteLine("Exec " & nCmdId & " " & Choose(nCmdId, "Find", "View Source", "Internet Options") & " " & Address)
        End Sub
    End Class

End Namespace
