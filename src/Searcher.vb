Imports System.Threading
Imports System.Data.SQLite
Imports Microsoft.VisualBasic
Imports TSSIFL.Db

Friend Module Searcher

    ''' <summary>
    ''' Every 10 seconds, copies the breaks starting this minute into the queue and updates
    ''' nextBreak.
    ''' </summary>
    Public Sub Start()
        If Not startPath Like "*Debug" Then On Error Resume Next

        Dim sql As String = String.Empty, rs As SQLiteDataReader, noBreakDays As String, periods As String
        Dim periodArray() As String, period As String

        Do
            If writingTB Then Continue Do

            noBreakDays = My.Settings.no_break_days

            ' If current day is defined as a no-break day, won't display break.
            If InStr(noBreakDays, Now.DayOfWeek) > 0 Then
                nextBreak = ""
                GoTo LK
            End If

            ' If current time is within a no-break period, won't display break until the end of that period.
            periods = My.Settings.no_break_periods
            periodArray = Split(periods, "|")
            For Each period In periodArray
                ' Times compare as "HH:mm" text, so zero-padding makes string order match clock
                ' order. Both ends of a period are inclusive.
                If period.Length > 0 AndAlso Format(Now, "HH:mm") >= Split(period, "-")(0) AndAlso Format(Now, "HH:mm") <= Split(period, "-")(1) Then
                    nextBreak = ""
                    GoTo LK
                End If
            Next

            sql = "INSERT INTO queue(starttime, prompt, diagram, duration) SELECT starttime, prompt, diagram, duration FROM todaybreaks WHERE starttime = '" & Format(Now, "HH:mm") & "'"
            writingQueue = True
            ss.Modify(sql)
            writingQueue = False

            sql = "SELECT starttime, prompt FROM todaybreaks WHERE starttime >= '" & Format(Now, "HH:mm") & "' ORDER BY 1"
            rs = ss.RetrieveSet(sql)
            With rs
                If .HasRows Then
                    Do While .Read
                        nextBreak = .GetValue(0).ToString & " " & .GetValue(1).ToString
                        Exit Do
                    Loop
                Else
                    ' When no break is left today, the earliest break of the day is shown as next.
                    .Close()
                    sql = "SELECT starttime, prompt FROM todaybreaks ORDER BY 1"
                    rs = ss.RetrieveSet(sql)
                    With rs
                        If .HasRows Then
                            Do While .Read
                                nextBreak = .GetValue(0).ToString & " " & .GetValue(1).ToString
                                Exit Do
                            Loop
                        End If
                    End With
                End If
            End With
            rs.Close()
LK:
            Thread.Sleep(10000)
        Loop
    End Sub

End Module
