Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program once, through My.Application on a UI thread of its own, over a fresh copy of
''' SI.sdf in a temporary folder; the tests act on its Form_Main through that thread.
''' </summary>
Module App
    Public ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "SyncIt.Tests." & Guid.NewGuid().ToString("N"))
    Private Started As Form_Main

    Public ReadOnly Property Main As Form_Main
        Get
            If Started Is Nothing Then Start()
            Return Started
        End Get
    End Property

    ''' <summary>
    ''' Rows stored before the start: the program must list them when it starts.
    ''' </summary>
    Private Sub Start()
        File.Copy(Path.Combine(Path.GetDirectoryName(GetType(App).Assembly.Location), "SI.sdf"), Path.Combine(Folder("data"), "SI.sdf"))
        AppDomain.CurrentDomain.SetData("DataDirectory", Folder("data"))
        ConnectToDatabase()
        AddDirSync("seed", Folder("seed1"), Folder("seed2"))
        AddFileSync("seedfile", Folder("seedf1"), "s.txt", Folder("seedf2"), "s.txt")
        Dim ui As New Thread(Sub() Global.SyncIt.My.MyApplication.Main(New String() {}))
        ui.SetApartmentState(ApartmentState.STA)
        ui.IsBackground = True
        ui.Start()
        Started = WaitFor(Function() OpenForm(Function(f) TypeOf f Is Form_Main AndAlso f.Visible))
        ' The form reads as visible before its Load has filled the lists; the file list is filled last.
        WaitFor(Function() Rows(Started.LocalFileListView).Length > 0)
    End Sub

    Public Function Folder(ByVal name As String) As String
        Return Directory.CreateDirectory(Path.Combine(Root, name)).FullName
    End Function

    ''' <summary>
    ''' Tests and program share one process, where Mono holds to file sharing: a read just as the
    ''' program copies that file fails on one side. So each look comes after a pause, as the copies
    ''' that a write starts are done by then, and a failed read counts as not yet.
    ''' </summary>
    Public Function WaitFor(Of T)(ByVal value As Func(Of T), Optional ByVal seconds As Integer = 60) As T
        Dim limit = Date.Now.AddSeconds(seconds)
        Do
            Thread.Sleep(200)
            Dim result As T = Nothing
            Try
                result = value()
            Catch ex As IOException
            End Try
            If result IsNot Nothing AndAlso Not result.Equals(False) Then Return result
            If Date.Now > limit Then Throw New TimeoutException()
        Loop
    End Function

    Public Sub Ui(ByVal action As Action)
        Main.Invoke(action)
    End Sub

    Public Function Ui(Of T)(ByVal value As Func(Of T)) As T
        Return CType(Main.Invoke(value), T)
    End Function

    Private Function OpenForm(ByVal isIt As Func(Of Form, Boolean)) As Form
        Dim find As Func(Of Form) = Function() Application.OpenForms.Cast(Of Form)().FirstOrDefault(isIt)
        If Started Is Nothing Then
            Try
                Return find()
            Catch ex As InvalidOperationException
                Return Nothing
            End Try
        End If
        Return Ui(find)
    End Function

    ''' <summary>
    ''' Clicks as a user does, on the UI thread, and returns the modal window that the click opens.
    ''' </summary>
    Public Function Opens(ByVal click As Action, ByVal isIt As Func(Of Form, Boolean)) As Form
        Main.BeginInvoke(click)
        Return WaitFor(Function() OpenForm(Function(f) f.Visible AndAlso isIt(f)))
    End Function

    ''' <summary>
    ''' Clicks, closes the message box that the click shows, and returns its text.
    ''' </summary>
    Public Function Message(ByVal click As Action) As String
        Dim box = Opens(click, Function(f) f.GetType().Name = "MessageBoxForm")
        Dim text = Ui(Function() box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
        Ui(Sub() box.Close())
        WaitFor(Function() Not Ui(Function() box.Visible))
        Return CStr(text)
    End Function

    ''' <summary>
    ''' A user's click on what has no PerformClick: a list or the tray icon.
    ''' </summary>
    Public Sub Click(ByVal target As Object)
        Ui(Sub() target.GetType().GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {EventArgs.Empty}))
    End Sub

    Public Sub ClickRow(ByVal list As ListView, ByVal id As String)
        Ui(Sub() list.Items.Cast(Of ListViewItem)().Single(Function(item) item.Text = id).Selected = True)
        Click(list)
    End Sub

    Public Function Rows(ByVal list As ListView) As String()
        Return Ui(Function() list.Items.Cast(Of ListViewItem)().Select(Function(item) String.Join("|", item.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))).ToArray())
    End Function

    ''' <summary>
    ''' Waits until neither side of any pair has copied for three seconds.
    ''' </summary>
    Public Sub Quiet()
        Dim settings = Global.SyncIt.My.MySettings.Default
        Dim since = Date.Now
        WaitFor(Function()
                    If settings.syncing1 + settings.syncing2 + settings.fsyncing1 + settings.fsyncing2 <> 0 Then since = Date.Now
                    Return Date.Now > since.AddSeconds(3)
                End Function, 120)
    End Sub
End Module
