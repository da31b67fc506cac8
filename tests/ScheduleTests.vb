Public Class ScheduleTests

    Private Shared Sub AvoidMinuteEnd()
        If Now.Second >= 57 Then Thread.Sleep((61 - Now.Second) * 1000)
    End Sub

    <Fact>
    Public Sub ShippedScheduleBecomesTodaysBreaks()
        Prepare()
        AvoidMinuteEnd()
        Dim m As Integer = Now.Hour * 60 + Now.Minute

        AddTodayBreaks()

        ' The fixed slot once, and the 45-minute slot at every step before and after now, never now.
        Assert.Equal(1, Rows("SELECT COUNT(*) FROM todaybreaks WHERE starttime = '15:30' AND prompt = 'stretch_break' AND duration = 300"))
        Assert.Equal((1439 - m) \ 45 + m \ 45, Rows("SELECT COUNT(*) FROM todaybreaks WHERE prompt = 'eye_break' AND duration = 60"))
        Dim rs = ss.RetrieveSet("SELECT starttime FROM todaybreaks WHERE prompt = 'eye_break'")
        Do While rs.Read
            Dim t As Date = Date.Parse(rs.GetString(0))
            Dim offset As Integer = t.Hour * 60 + t.Minute - m
            Assert.True(offset <> 0 AndAlso offset Mod 45 = 0, rs.GetString(0))
        Loop
        rs.Close()
    End Sub

    Private Shared Sub RunSearcherPass()
        StartWorker(AddressOf Searcher.Start)
        Thread.Sleep(1500)
    End Sub

    <Fact>
    Public Sub SearcherQueuesTheBreakDueThisMinuteAndShowsItAsNext()
        Prepare()
        AvoidMinuteEnd()
        Dim hm As String = Format(Now, "HH:mm")
        ss.Modify("INSERT INTO todaybreaks VALUES('" & hm & "', 'eye_break', '.\pics\eyes.png', 60), ('23:59', 'stretch_break', '.\pics\stretch.png', 300)")

        RunSearcherPass()

        Assert.Equal(1, Rows("SELECT COUNT(*) FROM queue WHERE starttime = '" & hm & "' AND prompt = 'eye_break'"))
        Assert.Equal(hm & " eye_break", nextBreak)
    End Sub

    <Fact>
    Public Sub SearcherShowsTheDaysFirstBreakAsNextWhenNoneIsLeft()
        Prepare()
        If Now.Hour = 0 AndAlso Now.Minute = 0 Then Thread.Sleep(61000)
        ss.Modify("INSERT INTO todaybreaks VALUES('00:00', 'eye_break', '.\pics\eyes.png', 60)")

        RunSearcherPass()

        Assert.Equal("00:00 eye_break", nextBreak)
        Assert.Equal(0, Rows("SELECT COUNT(*) FROM queue"))
    End Sub

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub SearcherSkipsNoBreakPeriodsAndDays(ByVal byPeriod As Boolean)
        Prepare()
        AvoidMinuteEnd()
        Dim hm As String = Format(Now, "HH:mm")
        If byPeriod Then
            My.Settings.no_break_periods = "00:00-00:01|" & hm & "-" & hm
        Else
            My.Settings.no_break_days = CInt(Now.DayOfWeek).ToString
        End If
        ss.Modify("INSERT INTO todaybreaks VALUES('" & hm & "', 'eye_break', '.\pics\eyes.png', 60)")
        nextBreak = "stale"

        RunSearcherPass()

        Assert.Equal(0, Rows("SELECT COUNT(*) FROM queue"))
        Assert.Equal(String.Empty, nextBreak)
    End Sub

End Class
