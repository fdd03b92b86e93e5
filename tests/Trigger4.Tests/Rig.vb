' Test rig. Every test body runs on one UI thread, since the program's default form instances
' belong to the thread that made them. The registry lives in a folder of the run's own; port 3 is
' one end of a socat pair whose other end the box stand-in answers, port 1 the nav line. Modal
' dialogs are answered from a queue the test fills.
Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports Trig4Box

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module Rig
    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "trig4-tests-" & Process.GetCurrentProcess().Id)
    Public Device As Box
    Public ReadOnly Dialogs As New List(Of String)
    Private ReadOnly frames As New List(Of String)
    Private ReadOnly replies As New Queue(Of String)
    Private ReadOnly jobs As New BlockingCollection(Of Action)
    Private booted As Boolean

    Private Class FrameLog
        Inherits TextWriter
        Public Overrides ReadOnly Property Encoding As Text.Encoding = Text.Encoding.ASCII
        Public Overrides Sub WriteLine(value As String)
            SyncLock frames
                frames.Add(value)
            End SyncLock
        End Sub
    End Class

    Private Sub Link(ours As String, theirs As String)
        ' The shell ends socat once this test process has gone, however the run ends.
        Process.Start(New ProcessStartInfo("sh", "-c ""socat pty,raw,echo=0,link=" & Path.Combine(Folder, ours) & " pty,raw,echo=0,link=" & Path.Combine(Folder, theirs) & " & while kill -0 " & Process.GetCurrentProcess().Id & " 2>/dev/null; do sleep 1; done; kill $!""") With {.UseShellExecute = False})
        For i As Integer = 1 To 100
            If File.Exists(Path.Combine(Folder, ours)) AndAlso File.Exists(Path.Combine(Folder, theirs)) Then Return
            Thread.Sleep(50)
        Next
        Throw New IOException("socat made no link " & ours)
    End Sub

    Private Sub Boot()
        Directory.CreateDirectory(Folder)
        ' Mono keeps the user registry under ~/.mono/registry and takes that path once, here
        ' before any use: the rig points it at its own folder.
        GetType(Microsoft.Win32.Registry).Assembly.GetType("Microsoft.Win32.KeyHandler").GetField("user_store", BindingFlags.Static Or BindingFlags.NonPublic).SetValue(Nothing, Path.Combine(Folder, "registry"))
        Environment.SetEnvironmentVariable("COMM64_PORTS", Path.Combine(Folder, "port"))
        Link("port3", "box3")
        Link("port1", "nav1")
        Dim box3 As String = Path.Combine(Folder, "box3")
        Device = New Box(New FileStream(box3, FileMode.Open, FileAccess.Read, FileShare.ReadWrite, 1), New FileStream(box3, FileMode.Open, FileAccess.Write, FileShare.ReadWrite), New FrameLog())
        Dim boxThread As New Thread(AddressOf Device.Run) With {.IsBackground = True}
        boxThread.Start()
        Dim ui As New Thread(AddressOf UiLoop) With {.IsBackground = True}
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
    End Sub

    Private Sub UiLoop()
        Dim answerer As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler answerer.Tick, AddressOf AnswerDialog
        answerer.Start()
        For Each job As Action In jobs.GetConsumingEnumerable()
            job()
        Next
    End Sub

    ''' <summary>Runs a test body on the UI thread and hands back what it threw.</summary>
    Public Sub OnUi(body As Action)
        SyncLock jobs
            If Not booted Then Boot()
            booted = True
        End SyncLock
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim done As New ManualResetEventSlim()
        jobs.Add(Sub()
                     Try
                         body()
                     Catch ex As Exception
                         failure = ExceptionDispatchInfo.Capture(ex)
                     End Try
                     done.Set()
                 End Sub)
        If Not done.Wait(TimeSpan.FromSeconds(90)) Then Throw New TimeoutException("the UI thread is stuck")
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    ''' <summary>Queues answers for the next modal dialogs: the text to type into an InputBox
    ''' (Nothing cancels it), or the caption of the MsgBox button to press.</summary>
    Public Sub Answer(ParamArray answers As String())
        If answers Is Nothing Then answers = {Nothing}
        For Each a As String In answers
            replies.Enqueue(a)
        Next
    End Sub

    Private Function Buttons(f As Control) As IEnumerable(Of Button)
        Return f.Controls.Cast(Of Control)().SelectMany(Function(c) If(TypeOf c Is Button, {DirectCast(c, Button)}, Buttons(c)))
    End Function

    Private Sub AnswerDialog(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            If Not (f.Modal AndAlso f.Visible) Then Continue For
            Dim box As TextBox = f.Controls.OfType(Of TextBox)().FirstOrDefault()
            Dim reply As String = If(replies.Count > 0, replies.Dequeue(), "OK")
            Dialogs.Add(String.Join(" ", f.Controls.OfType(Of Label)().Select(Function(l) l.Text)) & " " & DialogText(f))
            Dim press As String = reply
            If box IsNot Nothing Then
                press = If(reply Is Nothing, "Cancel", "OK")
                If reply IsNot Nothing Then box.Text = reply
            End If
            Buttons(f).First(Function(b) b.Text.Replace("&", "") = press).PerformClick()
        Next
    End Sub

    ' Mono's message box draws its text itself and keeps it in a field.
    Private Function DialogText(f As Form) As String
        Dim field As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        Return If(field Is Nothing, "", CStr(field.GetValue(f)))
    End Function

    ''' <summary>Lets the UI thread handle its messages until the condition holds.</summary>
    Public Function WaitFor(condition As Func(Of Boolean), Optional seconds As Double = 5) As Boolean
        Dim until As Date = Date.Now.AddSeconds(seconds)
        Do
            Application.DoEvents()
            If condition() Then Return True
            Thread.Sleep(10)
        Loop While Date.Now < until
        Return False
    End Function

    Public Sub Pump(Optional ms As Integer = 300)
        WaitFor(Function() False, ms / 1000)
    End Sub

    ''' <summary>Frames the box received, in hex, since the last ClearSent.</summary>
    Public Function Sent() As List(Of String)
        SyncLock frames
            Return frames.ToList()
        End SyncLock
    End Function

    Public Sub ClearSent()
        SyncLock frames
            frames.Clear()
        End SyncLock
    End Sub

    ''' <summary>The bytes of a frame as Sent() gives it.</summary>
    Public Function Bytes(frame As String) As Byte()
        Return frame.Split(" "c).Select(Function(h) Convert.ToByte(h, 16)).ToArray()
    End Function

    Public Function WaitSent(prefix As String, Optional seconds As Double = 5) As String
        Dim found As String = Nothing
        WaitFor(Function()
                    found = Sent().FirstOrDefault(Function(f) f.StartsWith(prefix))
                    Return found IsNot Nothing
                End Function, seconds)
        Return found
    End Function

    ''' <summary>Writes a line into the far end of port 1, as the navigation system does.</summary>
    Public Sub NavLine(line As String)
        Using nav As New FileStream(Path.Combine(Folder, "nav1"), FileMode.Open, FileAccess.Write, FileShare.ReadWrite)
            Dim data As Byte() = Text.Encoding.ASCII.GetBytes(line & vbCr)
            nav.Write(data, 0, data.Length)
        End Using
    End Sub

    Public Function Main() As Trig4_form
        Return Global.Trigger4_version4.My.MyProject.Forms.Trig4_form
    End Function

    ''' <summary>Calls a control's protected On... method, as Windows Forms does for a user's
    ''' click or key.</summary>
    Public Sub Raise(target As Control, method As String, args As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, {args.GetType()}, Nothing).Invoke(target, {args})
    End Sub

    Public Sub Click(target As Control)
        Raise(target, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>A key press: KeyDown reaches the focused control, then KeyUp the main window,
    ''' which previews the keys.</summary>
    Public Sub Key(k As Keys)
        If Main().ActiveControl IsNot Nothing Then Raise(Main().ActiveControl, "OnKeyDown", New KeyEventArgs(k))
        Raise(Main(), "OnKeyUp", New KeyEventArgs(k))
    End Sub

    ''' <summary>Closes the main window if it is open, then makes, shows and activates a new one,
    ''' as a start of the program that answers the first-run questions (port 3); the box is powered off between the two unless kept.</summary>
    Public Sub Restart(Optional keepBox As Boolean = False)
        If Global.Trigger4_version4.My.MyProject.Forms.m_Trig4_form IsNot Nothing Then Main().Close()
        If Not keepBox Then Device.Forget()
        ClearSent()
        Main().Show()
        If Get_Settings("General", "Company") <> "The Company" Then Answer("OK", "3")
        Raise(Main(), "OnActivated", EventArgs.Empty)
    End Sub

    ''' <summary>Ends a test that leaves the set-up changed: the next Connected starts the program
    ''' from the defaults.</summary>
    Public Sub StartAfresh()
        If Global.Trigger4_version4.My.MyProject.Forms.m_Trig4_form IsNot Nothing Then Main().Close()
        ClearRegistry()
    End Sub

    Public Sub ClearRegistry()
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\VB and VBA Program Settings\SmarTTrigger", False)
    End Sub

    ''' <summary>Starts the program once with the defaults and waits until the box is set up.</summary>
    Public Sub Connected()
        If Global.Trigger4_version4.My.MyProject.Forms.m_Trig4_form IsNot Nothing AndAlso Main().ToolStripStatusLabel1.Text = "Box Fully Setup" Then Return
        Restart()
        Assert.True(WaitFor(Function() Main().ToolStripStatusLabel1.Text = "Box Fully Setup", 15), Main().ToolStripStatusLabel1.Text & ": " & String.Join(", ", Sent()))
        ClearSent()
    End Sub
End Module
