Imports System.Threading
Imports System.Data.SQLite
Imports Microsoft.VisualBasic
Imports TSSIFL
Imports TSSIFL.Db
Imports TSSIFL.Utility

Friend Module Executer

    ''' <summary>
    ''' Polls the queue every 10 seconds and shows each queued break in turn. An expired trial
    ''' prompts every 300 seconds instead.
    ''' </summary>
    Public Sub Start()
        If Not startPath Like "*Debug" Then On Error Resume Next

        Dim sql As String, ts As Integer, sts As String, todayBreaks() As String
        Dim todayBreak As String, rs As SQLiteDataReader

        sql = "SELECT prompt || '|' || diagram || '|' || duration || '|' || starttime FROM queue"
        ts = 10

        Do
            ' Trial version can only be used for a limited number of days.
            If licenseType.Length < 1 AndAlso usedDays >= 16 Then
                If MsgBox(Nosa("dear_user") & vbCrLf & vbCrLf & Nosa("expired") & vbCrLf & vbCrLf & Nosa("ask_purchase"), vbYesNoCancel Or vbQuestion) = MsgBoxResult.Yes Then Purchase()
                ts = 300
                GoTo LW
            End If

            ts = 10

            ' Skip processing if it is executing.
            If executing Then GoTo LW

            sts = ""

            rs = ss.RetrieveSet(sql)
            With rs
                If .HasRows Then
                    Do While .Read
                        sts &= .GetValue(0).ToString & "|||"
                    Loop
                End If
            End With
            rs.Close()

            ' Each row was suffixed with "|||", so dropping the last three characters avoids an
            ' empty final entry.
            If sts.Length > 3 Then
                sts = sts.Substring(0, sts.Length - 3)
                todayBreaks = Split(sts, "|||")
                For Each todayBreak In todayBreaks
                    currentBreak = todayBreak
                    ' ShowDialog blocks, so breaks queued together run one after another.
                    TransparentBg.ShowDialog()
                Next

            End If
LW:
            Thread.Sleep(ts * 1000)
        Loop
    End Sub

End Module
