Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program once, as Sub main does, on its own UI thread in a copy of src/data and
''' src/image, answers its message boxes, and runs test steps on that thread.
''' </summary>
Public Module Harness
    Public ReadOnly Messages As New List(Of String)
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
        Dim src As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../src"))
        WorkDir = Path.Combine(Path.GetTempPath(), "dcyy-tests-" & Guid.NewGuid().ToString("N"))
        CopyDir(Path.Combine(src, "data"), Path.Combine(WorkDir, "data"))
        CopyDir(Path.Combine(src, "image"), Path.Combine(WorkDir, "image"))
        Directory.SetCurrentDirectory(WorkDir)
        Dim uiThread As New Thread(Sub()
                                 Dim answerer As New Windows.Forms.Timer With {.Interval = 100}
                                 AddHandler answerer.Tick, AddressOf AnswerBoxes
                                 answerer.Start()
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
        Ui(Sub() Application.DoEvents())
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
        Ui(Sub() target.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(target, {target, If(e, EventArgs.Empty)}))
    End Sub

    ''' <summary>Selects the tree node with the path, such as "词缀\词根".</summary>
    Public Sub SelectNode(ByVal fullPath As String)
        Ui(Sub()
               Dim nodes As TreeNodeCollection = Sub_Main.MeForm.TreeView1.Nodes
               Dim node As TreeNode = Nothing
               For Each part As String In fullPath.Split("\"c)
                   node = nodes.Cast(Of TreeNode).First(Function(n) n.Text = part)
                   nodes = node.Nodes
               Next
               Sub_Main.MeForm.TreeView1.SelectedNode = node
           End Sub)
    End Sub

    ''' <summary>Types a key into the menu text box and presses Enter.</summary>
    Public Sub Search(ByVal key As String)
        Ui(Sub() Sub_Main.MeForm.mnuText.Text = key)
        Raise(Sub_Main.MeForm, "mnuText_KeyUp", New KeyEventArgs(Keys.Enter))
    End Sub

    Public Function ListItems() As List(Of String)
        Return Ui(Function() Sub_Main.MeForm.ListBox1.Items.Cast(Of Object).Select(Function(o) CStr(o)).ToList())
    End Function
End Module
