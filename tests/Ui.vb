Imports System.Collections.ObjectModel
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's forms on one UI thread for the whole test run, with the settings in a folder
''' of the tests' own, and acts on the modal dialogs that the program opens.
''' </summary>
Friend Module Ui
    Friend ReadOnly SettingsFolder As String = Path.Combine(Path.GetTempPath(), "ffr-tests-" & Guid.NewGuid().ToString("N"))
    Friend ReadOnly SettingsFile As String = Path.Combine(SettingsFolder, "File Finder and Replacer", "File Finder and Replacer.xml")
    ''' <summary>The texts of the message boxes answered so far.</summary>
    Friend ReadOnly Messages As New List(Of String)
    Private ReadOnly _dialogs As New Queue(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
    Private _marshal As Control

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
                If Global.File_Find_Replace.My.MyProject.Forms.frmMain IsNot Nothing AndAlso Main.Visible Then Main.Close()
                If Not keepSettings AndAlso File.Exists(SettingsFile) Then File.Delete(SettingsFile)
                GetType(ApplicationServices.ConsoleApplicationBase).GetProperty("InternalCommandLine", BindingFlags.NonPublic Or BindingFlags.Instance) _
                    .SetValue(Global.File_Find_Replace.My.MyProject.Application, New ReadOnlyCollection(Of String)(args), Nothing)
                Global.File_Find_Replace.modApp.Settings = Nothing
                Main.Show()
            End Sub)
    End Sub

    ''' <summary>The next message box is closed with this answer, and its text kept in Messages.</summary>
    Friend Sub Answer(ByVal result As DialogResult)
        Dim textField As Func(Of Form, FieldInfo) = Function(f) f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        _dialogs.Enqueue(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(
            Function(f) textField(f) IsNot Nothing,
            Sub(f)
                Messages.Add(CStr(textField(f).GetValue(f)))
                f.DialogResult = result
            End Sub))
    End Sub

    ''' <summary>The next modal form of type T that is shown gets this action.</summary>
    Friend Sub Handle(Of T As Form)(ByVal action As Action(Of T))
        _dialogs.Enqueue(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(
            Function(f) TypeOf f Is T, Sub(f) action(CType(f, T))))
    End Sub

    Friend Sub Run(ByVal action As Action)
        If _marshal Is Nothing Then StartThread()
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

    Private Sub StartThread()
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", SettingsFolder)
        Dim ready As New ManualResetEvent(False)
        Dim uiThread As New Thread(
            Sub()
                _marshal = New Control()
                _marshal.CreateControl()
                Dim h As IntPtr = _marshal.Handle
                Dim timer As New System.Windows.Forms.Timer() With {.Interval = 50}
                AddHandler timer.Tick, AddressOf ActOnDialog
                timer.Start()
                ready.Set()
                Application.Run()
            End Sub)
        uiThread.IsBackground = True
        uiThread.SetApartmentState(ApartmentState.STA)
        uiThread.Start()
        ready.WaitOne()
    End Sub

    Private Sub ActOnDialog(ByVal sender As Object, ByVal e As EventArgs)
        If _dialogs.Count = 0 Then Return
        Dim forms As New List(Of Form)
        For Each f As Form In Application.OpenForms
            If f.Visible AndAlso f.Modal Then forms.Add(f)
        Next
        For Each f As Form In forms
            If _dialogs.Peek().Key(f) Then
                Dim act As Action(Of Form) = _dialogs.Dequeue().Value
                act(f)
                Return
            End If
        Next
    End Sub
End Module
