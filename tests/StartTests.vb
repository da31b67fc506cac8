Imports System.Runtime.InteropServices

''' <summary>Starts the program itself, as its users do, from a temporary copy of its folder.</summary>
Public Class StartTests

    <DllImport("libX11.so.6")>
    Private Shared Function XOpenDisplay(ByVal name As IntPtr) As IntPtr
    End Function
    <DllImport("libX11.so.6")>
    Private Shared Function XInternAtom(ByVal display As IntPtr, ByVal name As String, ByVal onlyIfExists As Boolean) As Long
    End Function
    <DllImport("libX11.so.6")>
    Private Shared Function XSendEvent(ByVal display As IntPtr, ByVal window As Long, ByVal propagate As Boolean, ByVal mask As Long, ByVal e As Long()) As Integer
    End Function
    <DllImport("libX11.so.6")>
    Private Shared Function XCloseDisplay(ByVal display As IntPtr) As Integer
    End Function

    ''' <summary>Asks a window to close, as a window manager's close button does (WM_DELETE_WINDOW).</summary>
    Private Shared Sub CloseWindow(ByVal window As Long)
        Dim display As IntPtr = XOpenDisplay(IntPtr.Zero)
        ' XClientMessageEvent: type, serial, send_event, display, window, message_type, format, data.
        Dim e(23) As Long
        e(0) = 33 : e(2) = 1 : e(3) = display.ToInt64 : e(4) = window
        e(5) = XInternAtom(display, "WM_PROTOCOLS", False) : e(6) = 32
        e(7) = XInternAtom(display, "WM_DELETE_WINDOW", False)
        XSendEvent(display, window, False, 0, e)
        XCloseDisplay(display)
    End Sub

    ''' <summary>The ids of the top-level windows with this title.</summary>
    Private Shared Function Windows(ByVal title As String) As Long()
        Dim info As New ProcessStartInfo("xwininfo", "-root -children") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Return Process.Start(info).StandardOutput.ReadToEnd.Split(CChar(vbLf)).Where(Function(l) l.Contains(Chr(34) & title & Chr(34))).
            Select(Function(l) Convert.ToInt64(l.Trim.Split(" "c)(0), 16)).ToArray
    End Function

    ''' <summary>Starts the program and waits for its window with this title; the test's own windows may share it.</summary>
    Private Shared Function StartProgram(ByVal dir As String, ByVal title As String, ByRef window As Long) As Process
        Dim before As Long() = Windows(title)
        Dim info As New ProcessStartInfo("mono", "App.exe") With {.WorkingDirectory = dir, .UseShellExecute = False}
        info.EnvironmentVariables("HOME") = dir
        info.EnvironmentVariables("XDG_DATA_HOME") = dir
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        Dim program As Process = Process.Start(info)
        Dim found As Long
        Dim shown As Boolean = WaitFor(Function()
                                           found = Windows(title).Except(before).FirstOrDefault
                                           Return found <> 0
                                       End Function, 60)
        window = found
        If Not shown Then program.Kill()
        Assert.True(shown, "no window " & title)
        Return program
    End Function

    <Fact>
    Public Sub ProgramStartsAndOpensItsMainWindow()
        Dim dir As String = CopyProgram(True)
        IO.File.WriteAllText(dir & "/lang.ini", "[Language]" & vbLf & "lang=it" & vbLf)
        Dim db As New TSSIFL.Db.SQLiteService With {.DbFile = dir & "/pcwb.db"}
        db.Connect()
        db.Modify("INSERT INTO queue VALUES('10:00', 'eye_break', '.\pics\eyes.png', 60)")
        Dim program As Process = StartProgram(dir, EFN, Nothing)
        Try
            Assert.False(program.HasExited)
            Assert.Equal("0", db.Retrieve1V("SELECT COUNT(*) FROM queue"))
            Assert.Equal("1", db.Retrieve1V("SELECT COUNT(*) FROM todaybreaks WHERE starttime = '15:30'"))
            Dim config As String = IO.File.ReadAllText(Directory.GetFiles(dir, "user.config", SearchOption.AllDirectories).Single)
            Assert.Contains("<value>it</value>", config)
            Assert.Contains("<value>" & Format(Today, "yyyy-MM-dd") & "</value>", config)
        Finally
            db.Disconnect()
            If Not program.HasExited Then program.Kill()
        End Try
    End Sub

    <Theory, InlineData("pcwb.db"), InlineData("langs/en.xml")>
    Public Sub MissingDatabaseOrLanguageFileEndsTheProgramAfterItsMessage(ByVal file As String)
        Dim dir As String = CopyProgram(True)
        IO.File.Delete(dir & "/" & file)
        Dim message As Long, mainWindows As Long() = Windows(EFN)
        Dim program As Process = StartProgram(dir, "App", message)
        Try
            CloseWindow(message)

            Assert.True(program.WaitForExit(20000), "the program still runs")
            Assert.Equal(mainWindows, Windows(EFN))
            Assert.False(IO.File.Exists(dir & "/" & file))
        Finally
            If Not program.HasExited Then program.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub ClosingTheMainWindowSavesSettingsAndEndsTheProgram()
        Dim dir As String = CopyProgram(True)
        Dim main As Long
        Dim program As Process = StartProgram(dir, EFN, main)
        Try
            Dim config As String = Directory.GetFiles(dir, "user.config", SearchOption.AllDirectories).Single
            IO.File.Delete(config)

            CloseWindow(main)

            Assert.True(program.WaitForExit(20000), "the program still runs")
            Assert.True(IO.File.Exists(config), "settings not saved")
        Finally
            If Not program.HasExited Then program.Kill()
        End Try
    End Sub

End Class
