Imports System.Collections.Concurrent
Imports System.IO
Imports System.Threading

' The tests share the program's modules and its one thread, so they run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the tests' bodies on one thread that lives across them, since the program's default
''' forms (Main, Add, Settings) belong to the thread that made them; starts the program afresh for
''' a test and answers its dialogs as a user would.
''' </summary>
Friend Module TestProgram
    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private ReadOnly UiThread As Thread = StartUiThread()
    ''' <summary>What the user answers, in turn: the name of a button to click, or the result that
    ''' closes the dialog ("Yes", "No", "OK"); a message box with no answer left gets "OK".</summary>
    Public Answers As New ConcurrentQueue(Of String)
    ''' <summary>The texts of the message boxes shown, in turn.</summary>
    Public ReadOnly Shown As New List(Of String)
    Private ReadOnly Answered As New HashSet(Of Form)
    ''' <summary>The port of this machine the program's http_proxy names, set before the program
    ''' makes its first web request: the update server stand-in listens there when a test starts it.</summary>
    Public ReadOnly UpdateServerPort As Integer = ProxyPort()
    Private Answerer As Threading.Timer

    Private Function ProxyPort() As Integer
        Dim Free As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        Free.Start()
        Dim Chosen As Integer = CType(Free.LocalEndpoint, Net.IPEndPoint).Port
        Free.Stop()
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & Chosen)
        Return Chosen
    End Function

    Private Function StartUiThread() As Thread
        Dim Started As New Thread(Sub()
                                      For Each Item As Action In Work.GetConsumingEnumerable()
                                          Item()
                                      Next
                                  End Sub)
        Started.SetApartmentState(ApartmentState.STA)
        Started.IsBackground = True
        Started.Start()
        Return Started
    End Function

    Public Sub Run(Body As Action)
        Dim Failure As Exception = Nothing
        Dim Done As New ManualResetEventSlim
        Work.Add(Sub()
                     Try
                         Body()
                     Catch ex As Exception
                         Failure = ex
                     Finally
                         Done.Set()
                     End Try
                 End Sub)
        ' A dialog nobody answers would keep the program's thread forever.
        If Not Done.Wait(TimeSpan.FromMinutes(1)) Then Throw New TimeoutException("The program is still busy, a dialog may wait for an answer.")
        If Failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(Failure).Throw()
    End Sub

    Public ReadOnly Property Main As Global.SymMover.Main
        Get
            Return Global.SymMover.My.MyProject.Forms.Main
        End Get
    End Property

    Public ReadOnly Property Forms As Global.SymMover.My.MyProject.MyForms
        Get
            Return Global.SymMover.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' The program as it is before its start: no open forms, its modules as new, an empty data
    ''' folder of its own and, unless Accepted is False, the terms accepted for this build.
    ''' </summary>
    Public Sub Start(Optional Accepted As Boolean = True, Optional DataPath As String = Nothing)
        For Each Instance As Reflection.PropertyInfo In Forms.GetType().GetProperties()
            Instance.SetValue(Forms, Nothing)
        Next
        For Each Model As Type In {GetType(Data), GetType(PanelList), GetType(AddFolders), GetType(DirSize), GetType(SoftwareUpdate)}
            For Each Field As Reflection.FieldInfo In Model.GetFields(Reflection.BindingFlags.Static Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic)
                If Not Field.IsLiteral And Not Field.IsInitOnly Then Field.SetValue(Nothing, Nothing)
            Next
            Model.TypeInitializer.Invoke(Nothing, Nothing)
        Next
        Data.DataPath = If(DataPath, NewFolder("data"))
        Constants.LoadText()
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\SymMover", False)
        If Accepted Then
            Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Software\SymMover\", "FirstStartUp", "0")
            Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Software\SymMover\", "CurrentBuild", 1000)
        End If
        ' The program reads its version from the entry assembly, which here is the test host.
        GetType(ApplicationServices.ApplicationBase).GetField("m_AssemblyInfo", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
            .SetValue(Global.SymMover.My.MyProject.Application, New ApplicationServices.AssemblyInfo(GetType(Data).Assembly))
        SyncLock Answered
            Answers = New ConcurrentQueue(Of String)
            Shown.Clear()
            Answered.Clear()
        End SyncLock
        If Answerer Is Nothing Then Answerer = New Threading.Timer(AddressOf Answer, Nothing, 50, 50)
    End Sub

    ''' <summary>
    ''' Answers each dialog once, as it shows, from a thread of its own: a click may show a dialog
    ''' in turn, which the program's thread is then busy with.
    ''' </summary>
    Private Sub Answer(State As Object)
        SyncLock Answered
            AnswerOpenDialogs()
        End SyncLock
    End Sub

    Private Sub AnswerOpenDialogs()
        Answered.RemoveWhere(Function(Closed) Not Closed.Visible)
        For Each Open As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If Not Open.Modal Or Not Open.Visible Or Answered.Contains(Open) Then Continue For
            Dim IsMessage As Boolean = Open.GetType().Name = "MessageBoxForm"
            Dim Reply As String = Nothing
            If Not Answers.TryDequeue(Reply) Then
                If Not IsMessage Then Continue For
                Reply = "OK"
            End If
            Answered.Add(Open)
            If IsMessage Then Shown.Add(CStr(Open.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Open)))
            ' Done on the dialog's own thread, which is busy showing it.
            Dim Buttons As Control() = Open.Controls.Find(Reply, True)
            If Buttons.Length > 0 Then
                Open.BeginInvoke(New Action(AddressOf CType(Buttons(0), Button).PerformClick))
            Else
                Dim Result As DialogResult = [Enum].Parse(GetType(DialogResult), Reply)
                Open.BeginInvoke(Sub() Open.DialogResult = Result)
            End If
        Next
    End Sub

    ''' <summary>A new empty folder under the temp folder.</summary>
    Public Function NewFolder(Name As String) As String
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "SymMoverTests", Guid.NewGuid().ToString("N"), Name)
        Directory.CreateDirectory(Folder)
        Return Folder
    End Function

    ''' <summary>A new folder holding one file of Bytes bytes.</summary>
    Public Function FolderWithFile(Name As String, Optional Bytes As Integer = 10) As String
        Dim Folder As String = NewFolder(Name)
        File.WriteAllBytes(Path.Combine(Folder, "file.bin"), New Byte(Bytes - 1) {})
        Return Folder
    End Function

    ''' <summary>A user's click on a control that has no PerformClick.</summary>
    Public Sub Click(Target As Control)
        Target.GetType().GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Target, {EventArgs.Empty})
    End Sub

    ''' <summary>A user's click on an item of a drop-down menu.</summary>
    Public Sub Choose(Item As ToolStripItem)
        Item.Owner.GetType().GetMethod("OnItemClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Item.Owner, {New ToolStripItemClickedEventArgs(Item)})
    End Sub

    ''' <summary>The folder IDs a list shows, top to bottom.</summary>
    Public Function Shows(List As Panel) As Integer()
        Return List.Controls.Cast(Of Control).OrderBy(Function(Row) Row.Top).Select(Function(Row) CInt(Row.Name.Substring(11))).ToArray()
    End Function

    ''' <summary>Writes the data files the program loads at its start.</summary>
    Public Sub SaveData(Settings As String(), ParamArray Folders As String())
        File.WriteAllLines(Data.DataPath & "/settings.ini", Settings)
        File.WriteAllLines(Data.DataPath & "/folders.ini", Folders)
    End Sub

    ''' <summary>Lets the program run until Done holds, for ten seconds at most.</summary>
    Public Sub WaitFor(Done As Func(Of Boolean))
        Dim Until As Date = Now.AddSeconds(10)
        While Not Done() And Now < Until
            Application.DoEvents()
            Thread.Sleep(10)
        End While
        Assert.True(Done(), "The program did not get there in time.")
    End Sub
End Module
