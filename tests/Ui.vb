Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the tests' form work on one UI thread, as the programs run theirs, and answers the
''' dialogs the programs open while a test waits.
''' </summary>
Friend Module Ui
    Private Host As Form
    Private ReadOnly Answers As New Queue(Of Action(Of Form))
    Private ReadOnly Answered As New HashSet(Of Form)
    ''' <summary>The text of each message box answered, oldest first.</summary>
    Public ReadOnly Messages As New List(Of String)

    Public Sub Run(ByVal action As Action)
        If Host Is Nothing Then
            Dim ready As New ManualResetEvent(False)
            Dim uiThread As New Thread(
                Sub()
                    Host = New Form
                    Dim handle As IntPtr = Host.Handle
                    Dim answerTimer As New System.Windows.Forms.Timer With {.Interval = 50}
                    AddHandler answerTimer.Tick, AddressOf AnswerOpenDialog
                    answerTimer.Start()
                    ready.Set()
                    Application.Run()
                End Sub)
            uiThread.SetApartmentState(ApartmentState.STA)
            uiThread.IsBackground = True
            uiThread.Start()
            ready.WaitOne()
            ' The UI thread's loop ends before the test domain is unloaded.
            AddHandler AppDomain.CurrentDomain.DomainUnload, Sub()
                                                                 Host.Invoke(New Action(AddressOf Application.ExitThread))
                                                                 uiThread.Join(5000)
                                                             End Sub
        End If
        Dim failure As Exception = Nothing
        Host.Invoke(Sub()
                        Try
                            action()
                        Catch ex As Exception
                            failure = ex
                        End Try
                    End Sub)
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>Lets the UI thread work until the condition holds; fails after 20 seconds.</summary>
    Public Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim until As DateTime = DateTime.Now.AddSeconds(20)
        While Not condition()
            Assert.True(DateTime.Now < until, "timed out")
            Application.DoEvents()
            Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>Lets the UI thread work for the given time.</summary>
    Public Sub Pause(ByVal milliseconds As Integer)
        Dim until As DateTime = DateTime.Now.AddMilliseconds(milliseconds)
        WaitFor(Function() DateTime.Now >= until)
    End Sub

    ''' <summary>The next dialog that opens is handed to the given action.</summary>
    Public Sub OnDialog(ByVal action As Action(Of Form))
        Answers.Enqueue(action)
    End Sub

    ''' <summary>The next message box is answered with the given button.</summary>
    Public Sub Answer(ByVal result As DialogResult)
        OnDialog(Sub(box) box.DialogResult = result)
    End Sub

    ''' <summary>The next file dialog is given the path and accepted.</summary>
    Public Sub Choose(ByVal dialog As FileDialog, ByVal path As String)
        OnDialog(Sub(box)
                     DialogField(Of ComboBox)(dialog, "fileNameComboBox").Text = path
                     DialogField(Of Button)(dialog, "openSaveButton").PerformClick()
                 End Sub)
    End Sub

    Private Function DialogField(Of T)(ByVal dialog As FileDialog, ByVal name As String) As T
        Return CType(GetType(FileDialog).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog), T)
    End Function

    ''' <summary>Answers the newest modal form; one nobody expected is cancelled.</summary>
    Private Sub AnswerOpenDialog(ByVal sender As Object, ByVal e As EventArgs)
        For Each open As Form In Application.OpenForms
            If open.Modal AndAlso open.Visible AndAlso Not Answered.Contains(open) Then
                Answered.Add(open)
                ' A dialog object shown again is a new dialog.
                AddHandler open.VisibleChanged, Sub(form, args) Answered.Remove(CType(form, Form))
                Dim text As FieldInfo = open.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                If text IsNot Nothing Then Messages.Add(CStr(text.GetValue(open)))
                If Answers.Count > 0 Then
                    Answers.Dequeue()(open)
                Else
                    open.DialogResult = DialogResult.Cancel
                End If
                Exit For
            End If
        Next
    End Sub

    ''' <summary>The suite's folder as the build lays it out.</summary>
    Public ReadOnly Property Suite As String
        Get
            Return Path.GetFullPath(Path.Combine(Path.GetDirectoryName(GetType(Ui).Assembly.Location), "..", "..", "out"))
        End Get
    End Property

    ''' <summary>A new empty folder for one test's files.</summary>
    Public Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "lyrictests", Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>
    ''' Raises a control's file drop, as a drag from a file manager does; Windows Forms raises drag
    ''' events only on a control that allows drops.
    ''' </summary>
    Public Sub DropFile(ByVal target As Control, ByVal path As String)
        Assert.True(target.AllowDrop, target.Name & " takes no drop")
        Dim data As New DataObject(DataFormats.FileDrop, New String() {path})
        Dim args As New DragEventArgs(data, 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
        Dim raise As MethodInfo = GetType(Control).GetMethod("OnDragEnter", BindingFlags.NonPublic Or BindingFlags.Instance)
        raise.Invoke(target, New Object() {args})
        Assert.NotEqual(DragDropEffects.None, args.Effect)
        GetType(Control).GetMethod("OnDragDrop", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, New Object() {args})
    End Sub

    ''' <summary>Runs xdotool on the display and gives back what it prints.</summary>
    Public Function Xdotool(ByVal arguments As String) As String
        Using tool As Process = Process.Start(New ProcessStartInfo("xdotool", arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim output As String = tool.StandardOutput.ReadToEnd
            tool.WaitForExit()
            Return output.Trim
        End Using
    End Function

    ''' <summary>The first window whose name matches and that is not one of the others, within 30 seconds; "" when none comes.</summary>
    Public Function WaitForWindow(ByVal name As String, ByVal ParamArray others As String()) As String
        Dim until As DateTime = DateTime.Now.AddSeconds(30)
        Do
            Thread.Sleep(500)
            Dim window As String = Xdotool("search --name " & name).Split(CChar(vbLf)).Except(others).FirstOrDefault
            If window <> "" Then Return window
        Loop While DateTime.Now < until
        Return ""
    End Function

    Private Declare Function XOpenDisplay Lib "libX11.so.6" (ByVal name As IntPtr) As IntPtr
    Private Declare Function XInternAtom Lib "libX11.so.6" (ByVal display As IntPtr, ByVal name As String, ByVal onlyIfExists As Boolean) As IntPtr
    Private Declare Function XSendEvent Lib "libX11.so.6" (ByVal display As IntPtr, ByVal window As IntPtr, ByVal propagate As Boolean, ByVal mask As IntPtr, ByVal message As Long()) As Integer
    Private Declare Function XCloseDisplay Lib "libX11.so.6" (ByVal display As IntPtr) As Integer

    ''' <summary>
    ''' Asks a window to close, as a window manager's close button does (WM_DELETE_WINDOW): the
    ''' display has no window manager, and this xdotool can only destroy a window.
    ''' </summary>
    Public Sub CloseWindow(ByVal window As String)
        Dim display As IntPtr = XOpenDisplay(IntPtr.Zero)
        ' An XClientMessageEvent: type, serial, send_event, display, window, message_type, format, data.
        Dim message(23) As Long
        message(0) = 33
        message(4) = Long.Parse(window)
        message(5) = XInternAtom(display, "WM_PROTOCOLS", False).ToInt64
        message(6) = 32
        message(7) = XInternAtom(display, "WM_DELETE_WINDOW", False).ToInt64
        XSendEvent(display, New IntPtr(message(4)), False, IntPtr.Zero, message)
        XCloseDisplay(display)
    End Sub

    ''' <summary>Keeps short-lived processes starting and ending, as on a busy machine, until it is killed.</summary>
    Public Function StartBusy() As Process
        Return Process.Start(New ProcessStartInfo("sh", "-c ""while :; do sleep 0.05 & sleep 0.001; done""") With {.UseShellExecute = False})
    End Function

    ''' <summary>Raises a key press on a control, as the user's keyboard does.</summary>
    Public Sub PressKey(ByVal target As Control, ByVal keys As Keys)
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, New Object() {New KeyEventArgs(keys)})
    End Sub
End Module
