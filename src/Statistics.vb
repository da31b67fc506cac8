''' <summary>
''' Statistics shows logged sessions between two dates in a list, with a summary at the top.
''' Me_Load, the date pickers, timer t and the delete path all build the same date-range query and
''' pass it to LoadLog. LoadLog fills tlv and then computes the summary labels from the raw
''' durations kept in subitem tags. Each handler skips its errors unless startPath ends in "Debug".
''' The order of images added in Me_Load must match the ImageIndex values that LoadLog assigns.
''' </summary>
Public Class Statistics
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not startPath Like "*Debug" Then On Error Resume Next

        ' The order here fixes the image indices: excellent 0, good 1, average 2, poor 3.
        ' LoadLog's ImageIndex values depend on this.
        il.Images.Add(My.Resources.excellent)
        il.Images.Add(My.Resources.good)
        il.Images.Add(My.Resources.average)
        il.Images.Add(My.Resources.poor)

        ' The default range covers seven calendar days ending today. Assigning these values fires
        ' dtp_ValueChanged, which already loads the log.
        dtpF.Value = Now.AddDays(-6)
        dtpT.Value = Now

        ' The date text at the start of starttime is compared as a string with yyyy-MM-dd values.
        ' Both end days are included because BETWEEN is inclusive.
        Dim sql As String = "SELECT sn, starttime, endtime, prompt, shouldduration, actualduration" & _
                            " FROM log" & _
                            " WHERE SUBSTR(starttime, 0, 11) BETWEEN '" & _
                                    Format(dtpF.Value, "yyyy-MM-dd") & "' AND '" & _
                                    Format(dtpT.Value, "yyyy-MM-dd") & "'"
        LoadLog(sql)
    End Sub

    ''' <summary>
    ''' Passes the form caption, every column header, each top-level control and the children of
    ''' group boxes through Nosa. Controls nested deeper keep their text.
    ''' </summary>
    Private Sub LoadLangText()
        If Not startPath Like "*Debug" Then On Error Resume Next

        Text = Nosa(Text)
        Dim chr As ColumnHeader
        For Each chr In tlv.Columns
            chr.Text = Nosa(chr.Text)
        Next
        Dim ctr, subctr As Control
        For Each ctr In Controls
            ctr.Text = Nosa(ctr.Text)
            If TypeOf ctr Is GroupBox Then
                For Each subctr In ctr.Controls
                    subctr.Text = Nosa(subctr.Text)
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Fills tlv with one row per log record, then sets the summary labels and lays them out.
    ''' Column order in the SELECT matters: 0 sn, 1 start, 2 end, 3 prompt, 4 should duration, 5
    ''' actual duration.
    ''' </summary>
    Private Sub LoadLog(ByVal sql As String)
        If Not startPath Like "*Debug" Then On Error Resume Next

        tlv.Items.Clear()
        ' Clearing the comparer stops the list from re-sorting on every add. Assigning a new
        ' comparer after the loop sorts it once.
        tlv.ListViewItemSorter = Nothing

        Dim sdr As SQLite.SQLiteDataReader = ss.RetrieveSet(sql)

        Dim grade As Integer
        Dim item As ListViewItem
        ' A failed query leaves sdr empty, and the list and summary empty with it.
        If sdr IsNot Nothing AndAlso sdr.HasRows Then
            grade = 0
            Do While sdr.Read
                ' The grade is the actual duration as a percentage of the intended one. For
                ' example, 1200 actual against 1500 should gives 80, which is "good" with image 1.
                grade = CInt(CInt(sdr.GetValue(5)) * 100 / CInt(sdr.GetValue(4)))
                Select Case grade
                    Case Is < 60
                        item = tlv.Items.Add(Nosa("poor"))
                        item.ImageIndex = 3
                    Case 60 To 79
                        item = tlv.Items.Add(Nosa("average_rate"))
                        item.ImageIndex = 2
                    Case 80 To 89
                        item = tlv.Items.Add(Nosa("good"))
                        item.ImageIndex = 1
                    Case Is >= 90
                        item = tlv.Items.Add(Nosa("excellent"))
                        item.ImageIndex = 0
                End Select
                ' The sn in the Tag is what bDel_Click uses to delete the row.
                item.Tag = sdr.GetValue(0)
                item.SubItems.Add(grade.ToString)
                item.SubItems.Add(sdr.GetValue(1).ToString)
                item.SubItems.Add(sdr.GetValue(2).ToString)
                item.SubItems.Add(Nosa(sdr.GetValue(3).ToString))
                ' The display shows the value divided by 60 to one decimal, so 1500 becomes 25.
                ' The raw value is kept in the subitem Tag for exact totals.
                item.SubItems.Add((Math.Round((CInt(sdr.GetValue(4)) / 60), 1)).ToString)
                item.SubItems(5).Tag = sdr.GetValue(4)
                item.SubItems.Add((Math.Round((CInt(sdr.GetValue(5)) / 60), 1)).ToString)
                item.SubItems(6).Tag = sdr.GetValue(5)
            Loop

        End If
        sdr.Close()

        ' The default sort is column 2, the start time, in ascending order.
        tlv.ListViewItemSorter = New TSSIFL.UIControl.ListViewItemComparer(2, Windows.Forms.SortOrder.Ascending)

        If tlv.Items.Count > 0 Then
            Dim tse, tsa As Integer
            Dim itm As ListViewItem
            tsa = 0 : tse = 0
            For Each itm In tlv.Items
                tse = tse + CInt(itm.SubItems(5).Tag)
                tsa = tsa + CInt(itm.SubItems(6).Tag)
            Next
            ' The overall score is weighted by duration, not an average of the row grades. Rows of
            ' 600/600 and 300/900 give 900*100/1500 = 60, "average", rather than the mean of 100
            ' and 33.
            Dim score As Integer = CInt(tsa * 100 / tse)
            lScore.Text = score.ToString
            Select Case score
                Case Is < 60
                    lGrade.Text = Nosa("poor")
                    pb.Image = My.Resources.poor.ToBitmap
                Case 60 To 79
                    lGrade.Text = Nosa("average_rate")
                    pb.Image = My.Resources.average.ToBitmap
                Case 80 To 89
                    lGrade.Text = Nosa("good")
                    pb.Image = My.Resources.good.ToBitmap
                Case Is >= 90
                    lGrade.Text = Nosa("excellent")
                    pb.Image = My.Resources.excellent.ToBitmap
            End Select
            lTimes.Text = tlv.Items.Count.ToString
            lSDuration.Text = (Math.Round((tse / 60), 1)).ToString
            lADuration.Text = (Math.Round((tsa / 60), 1)).ToString
        Else
            ' With no rows, every summary label and the picture are blanked.
            lScore.Text = "" : pb.Image = Nothing : lGrade.Text = ""
            lTimes.Text = "" : lSDuration.Text = "" : lADuration.Text = ""
        End If

        ' Each value is placed right after its caption with a gap of BS. This keeps new text
        ' widths from overlapping the neighbouring labels.
        pb.Left = lGradeP.Left + lGradeP.Width + BS
        lGrade.Left = pb.Left + pb.Width + BS
        lScoreP.Left = lGrade.Left + lGrade.Width + BS
        lScore.Left = lScoreP.Left + lScoreP.Width + BS
        lTimesP.Left = lScore.Left + lScore.Width + BS
        lTimes.Left = lTimesP.Left + lTimesP.Width + BS
        lSDuration.Left = lSDurationP.Left + lSDurationP.Width + BS
        lADurationP.Left = lSDuration.Left + lSDuration.Width + BS
        lADuration.Left = lADurationP.Left + lADurationP.Width + BS

    End Sub

    Public Sub New()
        If Not startPath Like "*Debug" Then On Error Resume Next

        ' This call is required by the designer.
        InitializeComponent()
        ' This must run after InitializeComponent, because it rewrites text on controls that call
        ' creates.
        LoadLangText()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub tlv_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles tlv.ColumnClick
        If Not startPath Like "*Debug" Then On Error Resume Next

        ' Each header click flips the direction and sorts by the clicked column. The direction is
        ' shared across columns, so switching columns also flips the order.
        If tlv.Sorting = SortOrder.Ascending Then
            tlv.Sorting = SortOrder.Descending
        Else
            tlv.Sorting = SortOrder.Ascending
        End If
        tlv.ListViewItemSorter = New TSSIFL.UIControl.ListViewItemComparer(e.Column, tlv.Sorting)

    End Sub

    Private Sub t_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t.Tick
        If Not startPath Like "*Debug" Then On Error Resume Next

        ' Re-runs the current date-range query so the list picks up newly logged records.
        dtp_ValueChanged(dtpF, New EventArgs)

    End Sub

    Private Sub bDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bDel.Click
        If Not startPath Like "*Debug" Then On Error Resume Next

        ' The method stops early when the list is empty. With rows but no selection, it shows a
        ' hint instead. Otherwise it asks for confirmation before deleting.
        If tlv.Items.Count < 1 Then Exit Sub

        If tlv.SelectedItems.Count > 0 Then
            If MsgBox(Nosa("del_rows_prompt"), MsgBoxStyle.YesNo Or _
                      MsgBoxStyle.Question) = MsgBoxResult.No Then
                Exit Sub
            End If
        Else
            MsgBox(Nosa("sel_row_first"), MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim sql As String = "DELETE FROM log WHERE sn IN("
        Dim lvi As ListViewItem
        For Each lvi In tlv.SelectedItems
            sql = sql & lvi.Tag.ToString & ", "
        Next
        ' Removes the trailing ", " left by the loop. For sn 4 and 7 this gives "DELETE FROM log
        ' WHERE sn IN(4, 7)".
        sql = sql.Substring(0, sql.Length - 2) & ")"
        ss.Modify(sql)

        ' Reloads the list and summary so the deleted rows disappear.
        dtp_ValueChanged(dtpF, New EventArgs)

    End Sub

    Private Sub Me_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        If Not startPath Like "*Debug" Then On Error Resume Next

        ' Opens the statistics manual page through explorer.
        Shell("explorer " & Chr(34) & "http://www.helpdesk.example/work-break/help/manual/statistics.htm" & Chr(34), AppWinStyle.NormalFocus)

    End Sub

    Private Sub Me_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        If Not startPath Like "*Debug" Then On Error Resume Next

        ' F1 help opens the same page as the caption Help button.
        Shell("explorer " & Chr(34) & "http://www.helpdesk.example/work-break/help/manual/statistics.htm" & Chr(34), AppWinStyle.NormalFocus)

    End Sub

    Private Sub dtp_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpT.ValueChanged, dtpF.ValueChanged
        If Not startPath Like "*Debug" Then On Error Resume Next

        Dim sql As String = "SELECT sn, starttime, endtime, prompt, shouldduration, actualduration" & _
                            " FROM log "
        ' The query is identical to the one in Me_Load, so every reload uses the current picker
        ' values.
        sql = sql & "WHERE SUBSTR(starttime, 0, 11) BETWEEN '" & _
                                    Format(dtpF.Value, "yyyy-MM-dd") & "' AND '" & _
                                    Format(dtpT.Value, "yyyy-MM-dd") & "'"
        LoadLog(sql)

    End Sub

    Private Sub tlv_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tlv.KeyUp
        If Not startPath Like "*Debug" Then On Error Resume Next

        ' The Delete key follows the same confirmation and delete path as the button.
        If e.KeyCode = Keys.Delete Then
            bDel_Click(bDel, New EventArgs)
        End If
    End Sub
End Class
