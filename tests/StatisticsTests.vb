Public Class StatisticsTests

    Private Shared Sub Log(ByVal sn As Integer, ByVal daysAgo As Integer, ByVal should As Integer, ByVal actual As Integer)
        Dim start As String = Format(Today.AddDays(-daysAgo), "yyyy-MM-dd") & " 08:00:" & sn.ToString("00")
        ss.Modify("INSERT INTO log VALUES(" & sn & ", '" & start & "', '" & start & "', 'eye_break', " & should & ", " & actual & ")")
    End Sub

    Private Shared Function Column(ByVal st As Statistics, ByVal index As Integer) As String()
        Return st.tlv.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(index).Text).ToArray
    End Function

    <Fact>
    Public Sub ListsTheLastSevenDaysWithGradesAndSummaryAndRefreshes()
        Prepare()
        Log(1, 0, 300, 300)
        Log(2, 6, 300, 150)
        Log(3, 7, 60, 60)
        Dim st As New Statistics
        st.Show()

        Assert.Equal({"Poor", "Excellent"}, Column(st, 0))
        Assert.Equal({"50", "100"}, Column(st, 1))
        Assert.Equal({"Rest your eyes and look into the distance.", "Rest your eyes and look into the distance."}, Column(st, 4))
        Assert.Equal({"5", "5"}, Column(st, 5))
        Assert.Equal({"2.5", "5"}, Column(st, 6))
        Assert.Equal({3, 0}, st.tlv.Items.Cast(Of ListViewItem).Select(Function(i) i.ImageIndex).ToArray)
        Assert.Equal({"Average", "75", "2", "10", "7.5"}, {st.lGrade.Text, st.lScore.Text, st.lTimes.Text, st.lSDuration.Text, st.lADuration.Text})

        Log(4, 1, 60, 60)
        Raise(st.t, "OnTick", EventArgs.Empty)
        Assert.Equal(3, st.tlv.Items.Count)

        ' A failed query empties the list and summary; run on its own thread, so a reload that never ends fails.
        ss.Modify("ALTER TABLE log RENAME TO log_old")
        Dim reload As New Thread(Sub() Raise(st.t, "OnTick", EventArgs.Empty)) With {.IsBackground = True}
        reload.Start()
        Assert.True(reload.Join(20000), "the reload never ends")
        Assert.Equal(0, st.tlv.Items.Count)
        Assert.Equal({"", "", "", "", ""}, {st.lGrade.Text, st.lScore.Text, st.lTimes.Text, st.lSDuration.Text, st.lADuration.Text})
        st.Dispose()
    End Sub

    <Fact>
    Public Sub GradesChangeAtNinetyEightyAndSixtyAndColumnsSortAsNumbers()
        Prepare()
        Dim actuals As Integer() = {100, 90, 89, 80, 79, 60, 59}
        For i As Integer = 0 To actuals.Length - 1
            Log(i + 1, 0, 100, actuals(i))
        Next
        Dim st As New Statistics
        st.Show()

        Assert.Equal({"Excellent", "Excellent", "Good", "Good", "Average", "Average", "Poor"}, Column(st, 0))
        Raise(st.tlv, "OnColumnClick", New ColumnClickEventArgs(1))
        Assert.Equal({"59", "60", "79", "80", "89", "90", "100"}, Column(st, 1))
        Raise(st.tlv, "OnColumnClick", New ColumnClickEventArgs(1))
        Assert.Equal({"100", "90", "89", "80", "79", "60", "59"}, Column(st, 1))
        st.Dispose()
    End Sub

    <Fact>
    Public Sub DeletingNeedsASelectionAndAConfirmation()
        Prepare()
        Log(1, 0, 60, 60)
        Log(2, 0, 60, 30)
        Dim st As New Statistics
        st.Show()

        Dim answer = AnswerMessageBox(DialogResult.OK)
        st.bDel.PerformClick()
        Assert.Equal("Please select a row first.", answer.Result)

        st.tlv.Items(0).Selected = True
        answer = AnswerMessageBox(DialogResult.No)
        st.bDel.PerformClick()
        Assert.Equal("Delete the selected rows?", answer.Result)
        Assert.Equal(2, Rows("SELECT COUNT(*) FROM log"))

        answer = AnswerMessageBox(DialogResult.Yes)
        Raise(st.tlv, "OnKeyUp", New KeyEventArgs(Keys.Delete))
        Assert.Equal("Delete the selected rows?", answer.Result)
        Assert.Equal(1, Rows("SELECT COUNT(*) FROM log"))
        Assert.Equal(1, st.tlv.Items.Count)
        st.Dispose()
    End Sub

End Class
