Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program once, as Sub main does, on its own UI thread in a copy of src/data and
''' src/image, answers its message boxes, and runs test steps on that thread.
''' </summary>
Public Module Harness
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>Exceptions the program's event handlers threw on the UI thread.</summary>
    Public ReadOnly Errors As New List(Of Exception)
    ''' <summary>The button the next message boxes get: Yes, No or OK.</summary>
    Public Answer As String = "Yes"
    Public WorkDir As String
    Private ReadOnly uiReady As New ManualResetEvent(False)
    Private started As Boolean

    Public Sub Start()
        SyncLock Messages
            If started Then Return
            started = True
        End SyncLock
        Dim src As String = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location), "../../../../src"))
        WorkDir = Path.Combine(Path.GetTempPath(), "dcyy-tests-" & Guid.NewGuid().ToString("N"))
        CopyDir(Path.Combine(src, "data"), Path.Combine(WorkDir, "data"))
        CopyDir(Path.Combine(src, "image"), Path.Combine(WorkDir, "image"))
        Directory.SetCurrentDirectory(WorkDir)
        ' The program's web addresses go through a closed port of this machine, so they fail at once.
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:9")
        Dim uiThread As New Thread(Sub()
                                 Dim answerer As New Windows.Forms.Timer With {.Interval = 100}
                                 AddHandler answerer.Tick, AddressOf AnswerBoxes
                                 answerer.Start()
                                 ' Recorded instead of shown in an error dialog that would block the UI thread.
                                 AddHandler Application.ThreadException, Sub(s, e) Errors.Add(e.Exception)
                                 Sub_Main.main()
                             End Sub)
        uiThread.IsBackground = True
        uiThread.SetApartmentState(ApartmentState.STA)
        uiThread.Start()
        uiReady.WaitOne()
        Dim deadline As Date = Now.AddSeconds(120)
        Do Until Sub_Main.MeForm.IsHandleCreated AndAlso Sub_Main.arrZhcm IsNot Nothing AndAlso Sub_Main.MeForm.ProgressBar1.Value = 0
            If Now > deadline Then Throw New TimeoutException("the program did not start")
            Thread.Sleep(200)
        Loop
        ' ProgramRun looks for a separately started program's window by its title.
        Ui(Sub() Sub_Main.MeForm.Text = "dcyy under test")
    End Sub

    Private Sub CopyDir(ByVal from As String, ByVal target As String)
        My.Computer.FileSystem.CopyDirectory(from, target, True)
    End Sub

    Private Sub AnswerBoxes(ByVal sender As Object, ByVal e As EventArgs)
        uiReady.Set()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name <> "MessageBoxForm" Then Continue For
            Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
            Dim click As MethodInfo = f.GetType().GetMethod(Answer & "Click", BindingFlags.NonPublic Or BindingFlags.Instance)
            If click Is Nothing Then click = f.GetType().GetMethod("OkClick", BindingFlags.NonPublic Or BindingFlags.Instance)
            click.Invoke(f, {Nothing, EventArgs.Empty})
        Next
    End Sub

    ''' <summary>Runs a step on the program's UI thread.</summary>
    Public Sub Ui(ByVal action As Action)
        Sub_Main.MeForm.Invoke(action)
    End Sub

    Public Function Ui(Of T)(ByVal func As Func(Of T)) As T
        Return CType(Sub_Main.MeForm.Invoke(func), T)
    End Function

    ''' <summary>Calls a form's own event handler by name, as its control would.</summary>
    Public Sub Raise(ByVal target As Object, ByVal handler As String, Optional ByVal e As EventArgs = Nothing)
        Ui(Sub() target.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(target, {SenderOf(target, handler), If(e, EventArgs.Empty)}))
    End Sub

    ''' <summary>The control whose event the handler serves, such as mnuDc for mnuDc_Click.</summary>
    Public Function SenderOf(ByVal target As Object, ByVal handler As String) As Object
        ' WithEvents fields are properties in the compiled form.
        Dim control As PropertyInfo = target.GetType().GetProperty(handler.Substring(0, handler.LastIndexOf("_"c)), BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance)
        Return If(control Is Nothing, target, control.GetValue(target))
    End Function

    ''' <summary>Selects the tree node with the path, such as "词缀\词根".</summary>
    Public Sub SelectNode(ByVal fullPath As String)
        Ui(Sub()
               Dim nodes As TreeNodeCollection = Sub_Main.MeForm.TreeView1.Nodes
               Dim node As TreeNode = Nothing
               For Each part As String In fullPath.Split("\"c)
                   node = nodes.Cast(Of TreeNode).First(Function(n) n.Text = part)
                   nodes = node.Nodes
               Next
               ' A click raises NodeMouseClick before the node is selected.
               GetType(Form1).GetMethod("TreeView1_NodeMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Sub_Main.MeForm, {Sub_Main.MeForm.TreeView1, New TreeNodeMouseClickEventArgs(node, MouseButtons.Left, 1, 0, 0)})
               Sub_Main.MeForm.TreeView1.SelectedNode = node
           End Sub)
    End Sub

    ''' <summary>Types a key into the menu text box and presses Enter.</summary>
    Public Sub Search(ByVal key As String)
        Ui(Sub() Sub_Main.MeForm.mnuText.Text = key)
        Raise(Sub_Main.MeForm, "mnuText_KeyUp", New KeyEventArgs(Keys.Enter))
    End Sub

    ''' <summary>
    ''' Answers one request on a local port with the body, in chunks (no length) when asked, while
    ''' the action runs with the address; web requests go there without the closed proxy.
    ''' </summary>
    Public Sub Serve(ByVal body As Byte(), ByVal chunked As Boolean, ByVal action As Action(Of String))
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim url As String = "http://127.0.0.1:" & CType(probe.LocalEndpoint, Net.IPEndPoint).Port & "/"
        probe.Stop()
        Dim server As New Net.HttpListener
        server.Prefixes.Add(url)
        server.Start()
        Dim serving As Threading.Tasks.Task = Threading.Tasks.Task.Run(Sub()
                                                                           Dim context As Net.HttpListenerContext = server.GetContext()
                                                                           context.Response.SendChunked = chunked
                                                                           context.Response.OutputStream.Write(body, 0, body.Length)
                                                                           context.Response.Close()
                                                                       End Sub)
        Dim proxy As Net.IWebProxy = Net.WebRequest.DefaultWebProxy
        Net.WebRequest.DefaultWebProxy = Nothing
        Try
            action(url)
            Assert.True(serving.Wait(30000), "the request was not answered")
        Finally
            Net.WebRequest.DefaultWebProxy = proxy
            server.Close()
        End Try
    End Sub

    Public Function ListItems() As List(Of String)
        Return Ui(Function() Sub_Main.MeForm.ListBox1.Items.Cast(Of Object).Select(Function(o) CStr(o)).ToList())
    End Function
End Module

''' <summary>A test class of the running program: the program is started before its first test.</summary>
Public MustInherit Class ProgramTest
    Implements IDisposable

    Protected Sub New()
        Harness.Start()
    End Sub

    ''' <summary>An exception a handler threw during the test fails it.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dim thrown As Exception() = Errors.ToArray()
        Errors.Clear()
        If thrown.Length > 0 Then Throw New AggregateException(thrown)
    End Sub

    Protected ReadOnly Property Main As Form1
        Get
            Return Sub_Main.MeForm
        End Get
    End Property
End Class

Public Module FormAccess
    ''' <summary>Reads a private field of the main window, such as sjtpjs or xzjg.</summary>
    Public Function Field(ByVal name As String) As Object
        Return GetType(Form1).GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Sub_Main.MeForm)
    End Function

    ''' <summary>Runs Timer1_Tick until the condition holds, at most max times.</summary>
    Public Sub TickUntil(ByVal done As Func(Of Boolean), ByVal max As Integer)
        Ui(Sub() Sub_Main.MeForm.Timer1.Enabled = False)
        For i As Integer = 1 To max
            If Ui(done) Then Return
            Raise(Sub_Main.MeForm, "Timer1_Tick")
        Next
        Assert.True(Ui(done), "the drill did not reach its end")
    End Sub

    ''' <summary>Starts a handler that opens a modal dialog and returns the dialog once shown.</summary>
    Public Function OpenDialog(Of T As Form)(ByVal target As Object, ByVal handler As String) As T
        Sub_Main.MeForm.BeginInvoke(Sub()
                                        Try
                                            target.GetType().GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, {SenderOf(target, handler), EventArgs.Empty})
                                        Catch ex As Exception
                                            Console.Error.WriteLine(ex.ToString())
                                        End Try
                                    End Sub)
        For i As Integer = 1 To 100
            Dim dialog As T = Ui(Function() Application.OpenForms.OfType(Of T).FirstOrDefault())
            If dialog IsNot Nothing Then Return dialog
            Threading.Thread.Sleep(100)
        Next
        Throw New TimeoutException(GetType(T).Name)
    End Function

    ''' <summary>Captures what the stand-in speaker says while the action runs.</summary>
    Public Function Spoken(ByVal action As Action) As String
        Dim said As New StringWriter
        Dim out As TextWriter = Console.Out
        Console.SetOut(said)
        Try
            action()
        Finally
            Console.SetOut(out)
        End Try
        Return said.ToString()
    End Function

    Public Function Mouse(ByVal x As Integer, ByVal y As Integer, Optional ByVal button As MouseButtons = MouseButtons.None) As MouseEventArgs
        Return New MouseEventArgs(button, 1, x, y, 0)
    End Function
End Module
