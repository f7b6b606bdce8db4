Imports System.IO
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading
Imports Microsoft.Win32

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program on one UI thread of its own (its default form instances belong to that
''' thread), with settings pointing the home page at a local page, and answers its message boxes.
''' </summary>
Public Module UI
    Public Const AppKey As String = "Software\Garnelix\InternetExploder"
    Public ReadOnly Pages As String = Path.Combine(Path.GetTempPath(), "ie-test-pages")
    Public ReadOnly PageA As String = Page("a.html", "<html><head><title>Page A</title></head><body><p>Alpha text</p></body></html>")
    Public ReadOnly PageB As String = Page("b.html", "<html><head><title>Page B</title></head><body>Bravo text</body></html>")
    Public ReadOnly PageC As String = Page("c.html", "<html><head><title>Page C</title></head><body>Charlie text</body></html>")
    Private ReadOnly Context As SynchronizationContext = StartThread()
    ' What the main window showed once it had loaded.
    Public StartTabs As Integer, StartAddress, StartCaption As String
    Private Started As Boolean

    Private Function Page(ByVal name As String, ByVal html As String) As String
        Directory.CreateDirectory(Pages)
        File.WriteAllText(Path.Combine(Pages, name), html)
        Return Path.Combine(Pages, name)
    End Function

    Public Function Url(ByVal file As String) As String
        Return New Uri(file).AbsoluteUri
    End Function

    Private Function StartThread() As SynchronizationContext
        Dim ready As New ManualResetEvent(False)
        Dim ctx As SynchronizationContext = Nothing
        Dim ui As New Thread(Sub()
                                 ctx = New WindowsFormsSynchronizationContext()
                                 SynchronizationContext.SetSynchronizationContext(ctx)
                                 ready.Set()
                                 Application.Run()
                             End Sub)
        ui.SetApartmentState(ApartmentState.STA)
        ui.IsBackground = True
        ui.Start()
        ready.WaitOne()
        Return ctx
    End Function

    ' Settings as a user who set a local home page has them, then the main window, as the program starts it.
    Private Sub Start()
        Registry.LocalMachine.DeleteSubKeyTree(AppKey, False)
        Using key As RegistryKey = Registry.LocalMachine.CreateSubKey(AppKey)
            key.SetValue("HomePage", PageA)
            key.SetValue("ShowTTSMessage", 1)
        End Using
        File.WriteAllText(Path.Combine(Application.StartupPath, "blacklist.dat"), "")
        ' Left to the finalizers at exit, Mono's tool strips and buffers fail and the runner's exit
        ' code with them, so the window is disposed on its own thread first.
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() Run(Sub() Main.Dispose())
        Run(Sub()
                Main.Show()
                StartTabs = Main.ctlTab.TabPages.Count
                StartAddress = Browser.LocationURL
                StartCaption = Main.Text
            End Sub)
    End Sub

    ' The program's default forms belong to the thread that uses them: this is the UI thread's.
    Public ReadOnly Property Main As InternetExploder.Main
        Get
            If SynchronizationContext.Current IsNot Context Then Throw New InvalidOperationException("Main is used on the UI thread only")
            Return InternetExploder.My.MyProject.Forms.Main
        End Get
    End Property

    Public ReadOnly Property Browser As AxSHDocVw.AxWebBrowser
        Get
            Return InternetExploder.Misc.ASF.GetCurrentBrowser(Main.ctlTab.SelectedTab)
        End Get
    End Property

    ''' <summary>Runs action on the UI thread, and lets the events it posts run too.</summary>
    Public Sub Run(ByVal action As Action)
        If Not Started Then
            Started = True
            Start()
        End If
        Dim failure As ExceptionDispatchInfo = Nothing
        Context.Send(Sub()
                         Try
                             action()
                             Application.DoEvents()
                         Catch ex As Exception
                             failure = ExceptionDispatchInfo.Capture(ex)
                         End Try
                     End Sub, Nothing)
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    Public Function RunFor(Of T)(ByVal read As Func(Of T)) As T
        Dim value As T
        Run(Sub() value = read())
        Return value
    End Function

    ''' <summary>
    ''' Runs action on the UI thread, answering each message box it shows with answer; returns
    ''' their texts.
    ''' </summary>
    Public Function Answering(ByVal answer As DialogResult, ByVal action As Action) As List(Of String)
        Dim texts As New List(Of String)
        WithDialogs(Sub(dialog)
                        texts.Add(dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog))
                        dialog.DialogResult = answer
                    End Sub, action)
        Return texts
    End Function

    ''' <summary>
    ''' Runs action on the UI thread, choosing file in each file dialog it opens (Nothing cancels it).
    ''' </summary>
    Public Sub Choosing(ByVal file As String, ByVal action As Action)
        WithDialogs(Sub(dialog)
                        Dim controls As IEnumerable(Of Control) = Descendants(dialog).ToList()
                        Dim press As String() = {"Cancel"}
                        If file IsNot Nothing Then
                            controls.Last(Function(c) c.GetType() Is GetType(ComboBox)).Text = file
                            press = {"Open", "Save"}
                        End If
                        CType(controls.First(Function(c) TypeOf c Is Button And press.Contains(c.Text)), Button).PerformClick()
                    End Sub, action)
    End Sub

    Private Function Descendants(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(Descendants(c)))
    End Function

    ' Hands each modal dialog that action shows to answer.
    Private Sub WithDialogs(ByVal answer As Action(Of Form), ByVal action As Action)
        Run(Sub()
                Dim timer As New Windows.Forms.Timer With {.Interval = 50}
                AddHandler timer.Tick, Sub()
                                           Dim dialog As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal)
                                           If dialog IsNot Nothing Then answer(dialog)
                                       End Sub
                timer.Start()
                Try
                    action()
                Finally
                    timer.Dispose()
                End Try
            End Sub)
    End Sub

    ''' <summary>What action writes on standard output (the stand-ins write there).</summary>
    Public Function Output(ByVal action As Action) As String
        Dim saved As TextWriter = Console.Out
        Dim written As New StringWriter
        Console.SetOut(written)
        Try
            Run(action)
        Finally
            Console.SetOut(saved)
        End Try
        Return written.ToString()
    End Function

    Public Function Setting(ByVal name As String) As Object
        Return Registry.GetValue("HKEY_LOCAL_MACHINE\" & AppKey, name, Nothing)
    End Function

    ''' <summary>Holds a mouse button down as a real press does for Mono (Control.MouseButtons).</summary>
    Public Sub HoldMouse(ByVal button As MouseButtons)
        GetType(Control).Assembly.GetType("System.Windows.Forms.XplatUIX11").GetField("MouseState", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, button)
    End Sub

    ''' <summary>Raises a control's protected event method (a click on a tree, for one).</summary>
    Public Sub Raise(ByVal target As Object, ByVal method As String, ByVal e As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {e})
    End Sub
End Module
