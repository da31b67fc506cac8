Imports System.Reflection
Imports System.Runtime.InteropServices

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Lays out a temporary copy of the files the program reads beside itself and prepares what Splash
''' prepares from them; an explorer on PATH records the addresses the program opens.
''' </summary>
Friend Module TestEnv
    Public ReadOnly Property OutputDir As String = Path.GetDirectoryName(GetType(TestEnv).Assembly.Location)
    Private ReadOnly workers As New List(Of Thread)

    <DllImport("libc")>
    Private Sub _exit(ByVal status As Integer)
    End Sub

    Public Function CopyProgram(ByVal withDb As Boolean) As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "pcwb-" & Guid.NewGuid.ToString("N"))
        For Each file As String In Directory.GetFiles(OutputDir, "*", SearchOption.AllDirectories)
            Dim target As String = dir & file.Substring(OutputDir.Length)
            If withDb OrElse Path.GetFileName(file) <> "pcwb.db" Then
                Directory.CreateDirectory(Path.GetDirectoryName(target))
                IO.File.Copy(file, target)
            End If
        Next
        Return dir
    End Function

    ''' <summary>
    ''' Runs one of the program's endless worker loops. Mono lets their On Error Resume Next swallow
    ''' Thread.Abort, so they are suspended when the next test is prepared, and the runner, which
    ''' would wait for them at its end, is ended with its own exit code instead.
    ''' </summary>
    Public Sub StartWorker(ByVal work As ThreadStart)
        RemoveHandler AppDomain.CurrentDomain.ProcessExit, AddressOf EndRunner
        AddHandler AppDomain.CurrentDomain.ProcessExit, AddressOf EndRunner
        Dim worker As New Thread(work) With {.IsBackground = True}
        workers.Add(worker)
        worker.Start()
    End Sub

    Private Sub EndRunner(ByVal sender As Object, ByVal e As EventArgs)
        Console.Out.Flush()
        _exit(Environment.ExitCode)
    End Sub

    Public Function Prepare(Optional ByVal lang As String = "en") As String
        ' A worker is suspended while it sleeps between its passes, holding nothing.
        For Each worker As Thread In workers
            WaitFor(Function() (worker.ThreadState And Threading.ThreadState.WaitSleepJoin) <> 0, 10)
#Disable Warning BC40000
            worker.Suspend()
#Enable Warning BC40000
        Next
        workers.Clear()
        Dim dir As String = CopyProgram(True)
        ss.Disconnect()
        startPath = dir
        ss.DbFile = dir & "\pcwb.db"
        ss.Connect()
        xd.Load(dir & "\langs\" & lang & ".xml")
        xeL = xd("LANG_TEXT")
        licenseType = String.Empty : usedDays = 0 : executing = False : nextBreak = String.Empty
        InitSettings()
        My.Settings.no_break_periods = String.Empty
        My.Settings.no_break_days = String.Empty
        ' An explorer of the test's own records what the program asks to open.
        IO.File.WriteAllText(dir & "/explorer", "#!/bin/sh" & vbLf & "echo ""$*"" >> """ & dir & "/opened""" & vbLf)
        Process.Start("chmod", "+x " & dir & "/explorer").WaitForExit()
        Environment.SetEnvironmentVariable("PATH", dir & ":" & Environment.GetEnvironmentVariable("PATH"))
        Return dir
    End Function

    ''' <summary>The addresses explorer was asked to open, waited for as Shell does not wait.</summary>
    Public Function Opened() As String
        WaitFor(Function() IO.File.Exists(startPath & "/opened"), 3)
        Thread.Sleep(200)
        Return If(IO.File.Exists(startPath & "/opened"), IO.File.ReadAllText(startPath & "/opened"), String.Empty)
    End Function

    Public Function WaitFor(ByVal condition As Func(Of Boolean), ByVal seconds As Integer) As Boolean
        Dim deadline As Date = Now.AddSeconds(seconds)
        Do Until condition()
            If Now > deadline Then Return False
            Thread.Sleep(100)
        Loop
        Return True
    End Function

    ''' <summary>Raises an event as Windows Forms would, through its protected On... method.</summary>
    Public Sub Raise(ByVal target As Object, ByVal method As String, ByVal ParamArray args As Object())
        target.GetType.GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, args)
    End Sub

    ''' <summary>
    ''' Answers the next message box, on whatever thread it runs, with the given result and returns
    ''' its text; Nothing when none came.
    ''' </summary>
    Public Function AnswerMessageBox(ByVal result As DialogResult) As Tasks.Task(Of String)
        Return Tasks.Task.Run(
            Function()
                Dim box As Form = Nothing
                WaitFor(Function()
                            box = Application.OpenForms.Cast(Of Form).ToArray.FirstOrDefault(Function(f) f.GetType.Name = "MessageBoxForm")
                            Return box IsNot Nothing
                        End Function, 20)
                If box Is Nothing Then Return Nothing
                Dim text As String = CStr(box.GetType.GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box))
                box.Invoke(Sub() box.DialogResult = result)
                Return text
            End Function)
    End Function

    Public Function Rows(ByVal sql As String) As Integer
        Return CInt(ss.Retrieve1V(sql))
    End Function
End Module
