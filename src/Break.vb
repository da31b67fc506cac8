' Runs one break in a dialog. On load it splits the pipe-delimited currentBreak, starts the start
' sound, shows the prompt and picture, writes an open log row and starts an mm:ss countdown. Each
' timer tick lowers the countdown, and at 00:00 it triggers the button. Only the button lets the
' form close. On close it starts the end sound, finishes the log row, removes the break from queue
' and todaybreaks, clears executing and closes the TransparentBg form.
Partial Public Class Break

    ''' <summary>
    ''' FormClosing cancels every close while this is False, and only b_Click sets it.
    ''' </summary>
    Private _canClose As Boolean = False
    Private _currSN As String = String.Empty
    Private _startTime As Date
    ''' <summary>
    ''' Index 0 is the prompt, 1 the picture path, 2 the planned seconds and 3 the start-time text
    ''' that matches the queue and todaybreaks rows.
    ''' </summary>
    Private _currBreak As String()

    Private Sub Me_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        ' When startPath does not end in "Debug", errors are ignored; in Debug they are raised.
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If
        ShowHelp()
    End Sub

    Private Sub ShowHelp()
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If
        Shell(String.Format("explorer ""{0}break.htm""", HELP_BASE), AppWinStyle.NormalFocus, False)
    End Sub

    Public Sub New()
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        LoadLangText()
    End Sub
    Private Sub LoadLangText()
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If

        l.Text = SelfService.Nosa(l.Text)
        b.Text = SelfService.Nosa(b.Text)
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If
        Dim ending_sound As String

        ' The setting is lowercased first, so ".\sounds\" is replaced with the sounds folder under
        ' startPath whatever its case.
        ending_sound = My.Settings.end_sound.ToLower.Replace(".\sounds\", startPath & "\sounds\")
        Dim player As WMPLib.WindowsMediaPlayer
        If FileIO.FileSystem.FileExists(ending_sound) Then
            player = New WMPLib.WindowsMediaPlayer
            player.URL = ending_sound
        End If


        Dim sql As String = String.Empty
        Dim endTime As Date = Now
        ' The logged time is capped at the planned length. With 300 planned and 320 elapsed,
        ' endtime is start+300 and actualduration is 300. With 250 elapsed, endtime is now and
        ' actualduration is 250.
        If DateDiff(DateInterval.Second, _startTime, endTime) > CInt(_currBreak(2)) Then
            sql = "UPDATE log SET endtime = '" & Format(_startTime.AddSeconds(CInt(_currBreak(2))), "yyyy-MM-dd HH:mm:ss") & "', actualduration = " & _currBreak(2) & " WHERE sn = " & _currSN
        Else
            sql = "UPDATE log SET endtime = '" & Format(endTime, "yyyy-MM-dd HH:mm:ss") & "', actualduration = " & DateDiff(DateInterval.Second, _startTime, endTime) & " WHERE sn = " & _currSN
        End If
        ss.Modify(sql)

        sql = "DELETE FROM queue WHERE starttime = '" & _currBreak(3) & "' AND prompt = '" & _currBreak(0).Replace("'", "''") & "'"
        ' Repeats until writingQueue is False, so the delete doesn't run while the queue is being
        ' written.
        Do
            If Not writingQueue Then
                ss.Modify(sql)
                Exit Do
            End If
        Loop
        sql = "DELETE FROM todaybreaks WHERE starttime = '" & _currBreak(3) & "' AND prompt = '" & _currBreak(0).Replace("'", "''") & "'"
        ss.Modify(sql)

        ' executing was set to True in Me_Load.
        executing = False
        Dispose()
        ' Posted, so the backdrop closes once this dialog's own loop has ended.
        My.Forms.TransparentBg.BeginInvoke(New MethodInvoker(AddressOf My.Forms.TransparentBg.Close))
    End Sub

    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not startPath Like "*Debug" Then On Error Resume Next
        If _canClose = False Then e.Cancel = True
    End Sub

    Private Sub b_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b.Click
        If Not startPath Like "*Debug" Then On Error Resume Next
        _canClose = True
        Me.Close()
    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not startPath Like "*Debug" Then On Error Resume Next
        executing = True
        _currBreak = Split(currentBreak, "|")
        Dim starting_sound As String

        starting_sound = My.Settings.start_sound.ToLower.Replace(".\sounds\", startPath & "\sounds\")
        Dim player As WMPLib.WindowsMediaPlayer
        If FileIO.FileSystem.FileExists(starting_sound) Then
            player = New WMPLib.WindowsMediaPlayer
            player.URL = starting_sound
        End If

        lPrompt.Text = SelfService.Nosa(_currBreak(0))

        Dim pic = _currBreak(1).Replace(".\pics\", startPath & "\pics\")
        If FileIO.FileSystem.FileExists(pic) Then
            TSSIFL.Utility.TImage.FitlyDisplayImage(pb, pic)
        End If

        ' The next serial number is the highest plus one, or 1 if the log is empty. FormClosed
        ' later updates this row by that number.
        _currSN = ss.Retrieve1V("SELECT IFNULL(MAX(sn), 0) + 1 FROM log")
        _startTime = Now
        ' The row starts with endtime equal to starttime and actualduration 0 until the dialog
        ' closes.
        Dim sql = "INSERT INTO log(sn, starttime, endtime, prompt, shouldduration, actualduration) SELECT " & _currSN & ", '" & Format(_startTime, "yyyy-MM-dd HH:mm:ss") & "', '" & Format(_startTime, "yyyy-MM-dd HH:mm:ss") & "', '" & _currBreak(0).Replace("'", "''") & "', " & _currBreak(2) & ", 0"
        ss.Modify(sql)

        ' Planned seconds are added to a midnight date and shown as mm:ss, so 90 shows "01:30".
        lCountdown.Text = Format(New Date(2011, 1, 1, 0, 0, 0).AddSeconds(CInt(_currBreak(2))), "mm:ss")
    End Sub

    Private Sub t_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t.Tick
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' Reads the minutes and seconds back from the label's first and last two characters, then
        ' subtracts one second, so "01:30" becomes "01:29".
        lCountdown.Text = Format(New Date(2011, 1, 1, 0, CInt(Microsoft.VisualBasic.Left(lCountdown.Text, 2)), CInt(Microsoft.VisualBasic.Right(lCountdown.Text, 2))).AddSeconds(-1), "mm:ss")
        If lCountdown.Text = "00:00" Then
            ' Reaching zero ends the break the same way as pressing the button.
            b_Click(b, New System.EventArgs)
        End If
    End Sub
End Class
