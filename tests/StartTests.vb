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

    ''' <summary>The id of the top-level window with this title, or 0.</summary>
    Private Shared Function FindWindow(ByVal title As String) As Long
        Dim info As New ProcessStartInfo("xwininfo", "-root -children") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Dim line As String = Process.Start(info).StandardOutput.ReadToEnd.Split(CChar(vbLf)).FirstOrDefault(Function(l) l.Contains("""" & title & """"))
        Return If(line Is Nothing, 0, Convert.ToInt64(line.Trim.Split(" "c)(0), 16))
    End Function

    Private Shared Function StartProgram(ByVal dir As String, ByVal window As String) As Process
        Dim info As New ProcessStartInfo("mono", "App.exe") With {.WorkingDirectory = dir, .UseShellExecute = False}
        info.EnvironmentVariables("HOME") = dir
        info.EnvironmentVariables("XDG_DATA_HOME") = dir
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        Dim program As Process = Process.Start(info)
        Dim shown As Boolean = WaitFor(Function() FindWindow(window) <> 0, 60)
        If Not shown Then program.Kill()
        Assert.True(shown, "no window " & window)
        Return program
    End Function

    <Fact>
    Public Sub ProgramStartsAndOpensItsMainWindow()
        Dim dir As String = CopyProgram(True)
        IO.File.WriteAllText(dir & "/lang.ini", "[Language]" & vbLf & "lang=it" & vbLf)
        Dim db As New TSSIFL.Db.SQLiteService With {.DbFile = dir & "/pcwb.db"}
        db.Connect()
        db.Modify("INSERT INTO queue VALUES('10:00', 'eye_break', '.\pics\eyes.png', 60)")
        Dim program As Process = StartProgram(dir, "PC WorkBreak")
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

    <Fact>
    Public Sub MissingDatabaseEndsTheProgramAfterItsMessage()
        Dim dir As String = CopyProgram(False)
        Dim program As Process = StartProgram(dir, "App")
        Try
            CloseWindow(FindWindow("App"))

            Assert.True(program.WaitForExit(20000), "the program still runs")
            Assert.Equal(0L, FindWindow("PC WorkBreak"))
            Assert.False(IO.File.Exists(dir & "/pcwb.db"))
        Finally
            If Not program.HasExited Then program.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub ClosingTheMainWindowSavesSettingsAndEndsTheProgram()
        Dim dir As String = CopyProgram(True)
        Dim program As Process = StartProgram(dir, "PC WorkBreak")
        Try
            Dim config As String = Directory.GetFiles(dir, "user.config", SearchOption.AllDirectories).Single
            IO.File.Delete(config)

            CloseWindow(FindWindow("PC WorkBreak"))

            Assert.True(program.WaitForExit(20000), "the program still runs")
            Assert.True(IO.File.Exists(config), "settings not saved")
        Finally
            If Not program.HasExited Then program.Kill()
        End Try
    End Sub

End Class
