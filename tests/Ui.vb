Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs a test on a thread of its own as the program's UI thread, pumps its messages, answers the
''' dialogs it opens and mounts the drives it needs.
''' </summary>
Module Ui
    ''' <summary>The message (or title) of each dialog that Answer has closed.</summary>
    Public Seen As New List(Of String)
    ''' <summary>Runs just before Answer clicks a button.</summary>
    Public BeforeAnswer As Action

    Private ReadOnly Work As New Concurrent.BlockingCollection(Of Action)
    ' One thread for all tests, as the program has one: Windows Forms hands the BackgroundWorker's
    ' completion to the thread that made the first control.
    Private ReadOnly UiThread As Thread = StartUiThread()

    Private Function StartUiThread() As Thread
        Dim t As New Thread(Sub()
                                ' As in the program, the thread's message queue is there before a form's timers start.
                                Application.DoEvents()
                                For Each job As Action In Work.GetConsumingEnumerable()
                                    job()
                                Next
                            End Sub) With {.IsBackground = True}
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Return t
    End Function

    ''' <summary>Runs body on the UI thread and closes every form it left open.</summary>
    Public Sub Run(body As Action)
        Dim failure As Exception = Nothing
        Seen.Clear() : BeforeAnswer = Nothing
        Using done As New ManualResetEventSlim
            Work.Add(Sub()
                         Try
                             body()
                         Catch ex As Exception
                             failure = ex
                         Finally
                             For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray
                                 f.Dispose()
                             Next
                             done.Set()
                         End Try
                     End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then Throw New TargetInvocationException(failure.Message, failure)
    End Sub

    Public Function WaitFor(condition As Func(Of Boolean), Optional seconds As Integer = 15) As Boolean
        Dim until As Date = Date.Now.AddSeconds(seconds)
        Do Until condition() OrElse Date.Now > until
            Application.DoEvents() : Thread.Sleep(10)
        Loop
        Return condition()
    End Function

    ''' <summary>Clicks these buttons, in order, in the next modal dialogs that open.</summary>
    Public Sub Answer(ParamArray buttons As String())
        Dim queue As New Queue(Of String)(buttons)
        Dim timer As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToArray
                                       Dim b As Button = Find(Of Button)(f).FirstOrDefault(Function(x) x.Text.Replace("&", "") = queue.Peek)
                                       If b Is Nothing Then Continue For
                                       Seen.Add(If(f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(f), f.Text))
                                       queue.Dequeue()
                                       If queue.Count = 0 Then timer.Dispose()
                                       BeforeAnswer?.Invoke()
                                       b.PerformClick()
                                       Exit For
                                   Next
                               End Sub
        timer.Start()
    End Sub

    Private Iterator Function Find(Of T As Control)(parent As Control) As IEnumerable(Of T)
        For Each c As Control In parent.Controls
            If TypeOf c Is T Then Yield CType(c, T)
            For Each inner As T In Find(Of T)(c)
                Yield inner
            Next
        Next
    End Function

    ''' <summary>Calls a control's protected event method, such as OnClick, as Windows Forms does.</summary>
    Public Sub Raise(target As Control, method As String, e As EventArgs)
        target.GetType.GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType}, Nothing).Invoke(target, {e})
    End Sub

    Public Sub Shell(command As String, arguments As String)
        Using p As Process = Process.Start(New ProcessStartInfo(command, arguments) With {.UseShellExecute = False})
            p.WaitForExit()
            If p.ExitCode <> 0 Then Throw New InvalidOperationException(command & " " & arguments & " failed")
        End Using
    End Sub

    ''' <summary>Makes a folder holding these files, each with its own text, and returns its path.</summary>
    Public Function MakeFolder(ParamArray files As String()) As String
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        For Each name As String In files
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(IO.Path.Combine(folder, name)))
            IO.File.WriteAllText(IO.Path.Combine(folder, name), name)
        Next
        Return folder
    End Function

    ''' <summary>
    ''' Runs body with the folder bind-mounted, or the file system image loop-mounted, at the
    ''' two-character drive root, such as /E.
    ''' </summary>
    Public Sub Mounted(source As String, root As String, body As Action)
        IO.Directory.CreateDirectory(root)
        Shell("mount", If(IO.Directory.Exists(source), "--bind ", "-o loop ") & source & " " & root)
        Try
            body()
        Finally
            Shell("umount", root)
        End Try
    End Sub
End Module
