Imports System.Collections.ObjectModel
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's forms on one UI thread for the whole test run, with the settings in a folder
''' of the tests' own, and acts on the modal dialogs that the program opens.
''' </summary>
Friend Module Ui
    ''' <summary>The tests' own settings folder, which tests.runsettings names.</summary>
    Friend ReadOnly SettingsFolder As String = Environment.GetEnvironmentVariable("XDG_CONFIG_HOME")
    ''' <summary>ApplicationData/Company/Product.xml, where the test host names company and product.</summary>
    Friend ReadOnly SettingsFile As String = Path.Combine(SettingsFolder, Application.CompanyName, Application.ProductName & ".xml")
    ''' <summary>The texts of the message boxes answered so far.</summary>
    Friend ReadOnly Messages As New List(Of String)
    ''' <summary>Used on the UI thread alone.</summary>
    Private ReadOnly _dialogs As New Queue(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
    Private ReadOnly _acting As New HashSet(Of Form)
    Private ReadOnly _seen As New HashSet(Of Form)
    Private _marshal As Control
    Private _mainStarted As Boolean

    Friend ReadOnly Property Main As frmMain
        Get
            Return Global.File_Find_Replace.My.MyProject.Forms.frmMain
        End Get
    End Property

    ''' <summary>
    ''' Closes the main window if one is open and shows a new one, as the program starts with these
    ''' command-line arguments; without keepSettings it starts from a new settings file.
    ''' </summary>
    Friend Sub StartMain(ByVal keepSettings As Boolean, ByVal ParamArray args As String())
        Run(Sub()
                _dialogs.Clear()
                For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(open) open.Modal AndAlso open.Visible).ToArray()
                    f.DialogResult = DialogResult.Cancel
                Next
                If _mainStarted Then Main.Close()
                If Not keepSettings AndAlso File.Exists(SettingsFile) Then File.Delete(SettingsFile)
                GetType(ApplicationServices.ConsoleApplicationBase).GetProperty("InternalCommandLine", BindingFlags.NonPublic Or BindingFlags.Instance) _
                    .SetValue(Global.File_Find_Replace.My.MyProject.Application, New ReadOnlyCollection(Of String)(args), Nothing)
                Global.File_Find_Replace.modApp.Settings = Nothing
                Messages.Clear()
                Main.Show()
                _mainStarted = True
            End Sub)
    End Sub

    ''' <summary>The next message box is closed with this answer, and its text kept in Messages.</summary>
    Friend Sub Answer(ByVal result As DialogResult)
        Dim textField As Func(Of Form, FieldInfo) = Function(f) f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Run(Sub() _dialogs.Enqueue(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(
            Function(f) textField(f) IsNot Nothing,
            Sub(f)
                Messages.Add(CStr(textField(f).GetValue(f)))
                f.DialogResult = result
            End Sub)))
    End Sub

    ''' <summary>The next modal form of type T that is shown gets this action.</summary>
    Friend Sub Handle(Of T As Form)(ByVal action As Action(Of T))
        Run(Sub() _dialogs.Enqueue(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(
            Function(f) TypeOf f Is T, Sub(f) action(CType(f, T)))))
    End Sub

    ''' <summary>A new folder holding the files given as name and content pairs.</summary>
    Friend Function MakeFolder(ByVal ParamArray namesAndContents As String()) As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "ffr-files-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        For index As Integer = 0 To namesAndContents.Length - 1 Step 2
            File.WriteAllText(Path.Combine(folder, namesAndContents(index)), namesAndContents(index + 1))
        Next
        Return folder
    End Function

    ''' <summary>Starts the main window with the folder on the command line and waits for its files.</summary>
    Friend Sub StartMainWith(ByVal folder As String)
        StartMain(False, folder)
        WaitForFiles(Directory.GetFiles(folder).Length)
    End Sub

    ''' <summary>
    ''' Waits until a scan has put this many files into the list and has ended: the scan gives the
    ''' main window its cursor back just before its dialog closes.
    ''' </summary>
    Friend Sub WaitForFiles(ByVal count As Integer)
        WaitFor(Function() Main.ResultsList.Items.Count = count AndAlso Main.Cursor Is Cursors.Default)
    End Sub

    Friend Function Row(ByVal fileName As String) As ListViewItem
        Return [Get](Function() Main.ResultsList.Items.Cast(Of ListViewItem)().First(Function(item) item.Text = fileName))
    End Function

    ''' <summary>Raises a control's protected event method, such as OnClick, as the user's action does.</summary>
    Friend Sub Raise(ByVal target As Control, ByVal eventMethod As String, Optional ByVal e As EventArgs = Nothing)
        Dim args As EventArgs = If(e, EventArgs.Empty)
        GetType(Control).GetMethod(eventMethod, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {args.GetType()}, Nothing).Invoke(target, New Object() {args})
    End Sub

    ''' <summary>Runs the action on the UI thread without waiting for it.</summary>
    Friend Sub Post(ByVal action As Action)
        _marshal.BeginInvoke(New MethodInvoker(Sub() action()))
    End Sub

    Friend Sub Run(ByVal action As Action)
        If _marshal Is Nothing Then StartThread()
        If Not _marshal.InvokeRequired Then
            action()
            Return
        End If
        Dim failure As Exception = Nothing
        Dim done As IAsyncResult = _marshal.BeginInvoke(New MethodInvoker(
            Sub()
                Try
                    action()
                Catch ex As Exception
                    failure = ex
                End Try
            End Sub))
        If Not done.AsyncWaitHandle.WaitOne(TimeSpan.FromSeconds(60)) Then Throw New TimeoutException("The UI thread did not finish.")
        If failure IsNot Nothing Then Throw New InvalidOperationException(failure.ToString(), failure)
    End Sub

    Friend Function [Get](Of T)(ByVal read As Func(Of T)) As T
        Dim value As T = Nothing
        Run(Sub() value = read())
        Return value
    End Function

    ''' <summary>Waits until the condition holds on the UI thread and every queued dialog was met.</summary>
    Friend Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim limit As DateTime = DateTime.Now.AddSeconds(30)
        Do Until [Get](Function() _dialogs.Count = 0 AndAlso condition())
            If DateTime.Now > limit Then Throw New TimeoutException("The UI did not reach the expected state.")
            Thread.Sleep(50)
        Loop
    End Sub

    <Runtime.InteropServices.DllImport("libX11.so.6")>
    Private Function XOpenDisplay(ByVal name As IntPtr) As IntPtr
    End Function

    <Runtime.InteropServices.DllImport("libX11.so.6")>
    Private Function XCloseDisplay(ByVal display As IntPtr) As Integer
    End Function

    Private Sub StartThread()
        ' The display of xvfb-run does not always take connections at once, and WinForms tries only
        ' once, so the first connection is tried here until it succeeds.
        Dim limit As DateTime = DateTime.Now.AddSeconds(20)
        Dim display As IntPtr = XOpenDisplay(IntPtr.Zero)
        Do While display = IntPtr.Zero AndAlso DateTime.Now < limit
            Thread.Sleep(200)
            display = XOpenDisplay(IntPtr.Zero)
        Loop
        If display <> IntPtr.Zero Then XCloseDisplay(display)
        Dim ready As New ManualResetEvent(False)
        Dim failure As Exception = Nothing
        Dim uiThread As New Thread(
            Sub()
                Try
                    Dim marshal As New Control()
                    marshal.CreateControl()
                    Dim h As IntPtr = marshal.Handle
                    Dim timer As New System.Windows.Forms.Timer() With {.Interval = 50}
                    AddHandler timer.Tick, AddressOf ActOnDialog
                    timer.Start()
                    _marshal = marshal
                Catch ex As Exception
                    failure = ex
                Finally
                    ready.Set()
                End Try
                If failure Is Nothing Then Application.Run()
            End Sub)
        uiThread.IsBackground = True
        uiThread.SetApartmentState(ApartmentState.STA)
        uiThread.Start()
        If Not ready.WaitOne(TimeSpan.FromSeconds(60)) Then Throw New TimeoutException("The UI thread did not start.")
        If failure IsNot Nothing Then Throw New InvalidOperationException(failure.ToString(), failure)
    End Sub

    Private Sub ActOnDialog(ByVal sender As Object, ByVal e As EventArgs)
        If _dialogs.Count = 0 Then Return
        Dim forms As New List(Of Form)
        For Each f As Form In Application.OpenForms
            If f.Visible AndAlso f.Modal Then forms.Add(f)
        Next
        For Each f As Form In forms
            ' A dialog is met from the tick after the one that first saw it, once it is settled.
            If _seen.Add(f) OrElse _acting.Contains(f) Then Continue For
            If _dialogs.Peek().Key(f) Then
                ' Acted on outside the timer's tick, which does not come again while a handler
                ' of it runs, so that the dialogs the action opens are met in turn.
                Dim act As Action(Of Form) = _dialogs.Dequeue().Value
                _acting.Add(f)
                _seen.Remove(f)
                _marshal.BeginInvoke(New MethodInvoker(Sub()
                                                           Try
                                                               act(f)
                                                           Finally
                                                               _acting.Remove(f)
                                                           End Try
                                                       End Sub))
                Return
            End If
        Next
    End Sub
End Module
