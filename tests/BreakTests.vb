Public Class BreakTests

    Private Shared Function ShownBreak(ByVal prompt As String) As Break
        Dim found As Break = Nothing
        WaitFor(Function()
                    found = Application.OpenForms.OfType(Of Break).FirstOrDefault(Function(b) b.lPrompt.Text = prompt)
                    Return found IsNot Nothing
                End Function, 15)
        Return found
    End Function

    Private Shared Sub Queue(ByVal starttime As String, ByVal prompt As String, ByVal duration As Integer)
        Dim values As String = "('" & starttime & "', '" & prompt & "', '.\pics\eyes.png', " & duration & ")"
        ss.Modify("INSERT INTO queue VALUES" & values)
        ss.Modify("INSERT INTO todaybreaks VALUES" & values)
    End Sub

    <Fact>
    Public Sub QueuedBreaksShowOneAfterAnotherAndAreLogged()
        Dim dir As String = Prepare()
        Queue("10:00", "eye_break", 2)
        Queue("10:01", "stretch_break", 2)
        IO.File.Copy("/bin/sleep", dir & "/taskmgr")
        Process.Start("chmod", "+x " & dir & "/taskmgr").WaitForExit()
        Dim taskmgr As Process = Process.Start(dir & "/taskmgr", "60")
        Dim console As TextWriter = System.Console.Out, printed As New StringWriter
        System.Console.SetOut(TextWriter.Synchronized(printed))
        Try
            StartWorker(AddressOf Executer.Start)

            Dim first As Break = ShownBreak("Rest your eyes and look into the distance.")
            Assert.NotNull(first)
            Assert.Equal("00:02", first.lCountdown.Text)
            Assert.NotNull(first.pb.Image)
            Assert.True(taskmgr.WaitForExit(3000), "taskmgr still runs behind the backdrop")
            Assert.NotNull(ShownBreak("Stand up and stretch."))
            Assert.True(WaitFor(Function() Rows("SELECT COUNT(*) FROM log WHERE actualduration > 0") = 2, 15), "two breaks logged")
        Finally
            System.Console.SetOut(console)
        End Try

        ' The media player stand-in prints the sound that each break's start and end asks for.
        Assert.Equal(2, Split(printed.ToString, "sounds\start.wav").Length - 1)
        Assert.Equal(2, Split(printed.ToString, "sounds\end.wav").Length - 1)
        Assert.True(WaitFor(Function() Rows("SELECT COUNT(*) FROM queue") + Rows("SELECT COUNT(*) FROM todaybreaks") = 0, 5))
        Assert.Equal(1, Rows("SELECT COUNT(*) FROM log WHERE prompt = 'eye_break' AND shouldduration = 2 AND endtime > starttime"))
    End Sub

    <Fact>
    Public Sub BreakClosesOnlyByItsButtonOrCountdownAndLogsTimeCappedAtItsLength()
        Prepare()
        Queue("10:00", "eye_break", 1)
        Queue("10:01", "stretch_break", 60)
        StartWorker(AddressOf Executer.Start)

        ' Held past its second, then closed by its button: logged as exactly one second.
        Dim held As Break = ShownBreak("Rest your eyes and look into the distance.")
        held.Invoke(Sub()
                        held.t.Enabled = False
                        held.Close()
                    End Sub)
        Thread.Sleep(2500)
        Assert.False(held.IsDisposed)
        held.Invoke(Sub() held.b.PerformClick())

        ' Closed by its button before its minute ends: logged as the time it took.
        Dim skipped As Break = ShownBreak("Stand up and stretch.")
        Thread.Sleep(1000)
        skipped.Invoke(Sub() skipped.b.PerformClick())
        Assert.True(WaitFor(Function() Rows("SELECT COUNT(*) FROM queue") = 0, 10))

        Assert.Equal("1", ss.Retrieve1V("SELECT actualduration FROM log WHERE prompt = 'eye_break'"))
        Assert.Equal("1", ss.Retrieve1V("SELECT strftime('%s', endtime) - strftime('%s', starttime) FROM log WHERE prompt = 'eye_break'"))
        Assert.InRange(CInt(ss.Retrieve1V("SELECT actualduration FROM log WHERE prompt = 'stretch_break'")), 1, 3)
    End Sub

    <Fact>
    Public Sub ExpiredTrialAsksToBuyInsteadOfShowingBreaks()
        Prepare()
        usedDays = 16
        Queue("10:00", "eye_break", 1)
        Dim answer = AnswerMessageBox(DialogResult.Yes)
        StartWorker(AddressOf Executer.Start)

        Assert.Contains("The trial period has expired.", answer.Result)
        Assert.Contains("#purchase", Opened())
        Thread.Sleep(1000)
        Assert.Equal(1, Rows("SELECT COUNT(*) FROM queue"))
        Assert.Equal(0, Rows("SELECT COUNT(*) FROM log"))
    End Sub

End Class
