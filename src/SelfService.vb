Imports System.Data.SQLite
Imports Microsoft.VisualBasic
Imports TSSIFL
Imports TSSIFL.Utility
Imports TSSIFL.Db
Imports System.Net
Imports System.Windows.Forms

Module SelfService

    ''' <summary>
    ''' Resets the schedule settings to defaults, and only lang keeps an existing value. Periods are
    ''' "HH:mm-HH:mm" joined by "|", and days are DayOfWeek numbers.
    ''' </summary>
    Public Sub InitSettings()
        If Not startPath Like "*Debug" Then On Error Resume Next

        With My.Settings
            If .lang.Length < 1 Then .lang = "en"
            .start_pos = "N"
            .no_break_periods = "00:00-08:29|12:00-13:29|18:00-23:59"
            .no_break_days = "0|6"
            .use_sound = True
            .start_sound = ".\sounds\start.wav"
            .end_sound = ".\sounds\end.wav"
            .Save()
        End With
    End Sub

    ' Change Interface language.
    Public Sub ReloadInterfacesWithLang()
        If Not startPath Like "*Debug" Then On Error Resume Next

        ' Each form is disposed and cleared so its default instance is built again with the new
        ' language text.
        Statistics.Dispose() : Statistics = Nothing
        Options.Dispose() : Options = Nothing
        Break.Dispose() : Break = Nothing
        Breaks.Dispose() : Breaks = Nothing
        About.Dispose() : About = Nothing

        Main.LoadLangText()
        DisplayLicense(Main)
    End Sub

    ''' <summary>
    ''' bSet holds slots joined by "|||", each as prompt|diagram|duration|time. A time longer than
    ''' three characters is a fixed "HH:mm"; otherwise it is an interval in minutes.
    ''' </summary>
    Private Sub AddDailyBreaks(ByVal bSet As String)
        If Not startPath Like "*Debug" Then On Error Resume Next

        Dim timeSlots(), pDiaDur() As String, timeSlot As String, dt As DateTime

        ' Searcher skips its passes while this is set.
        writingTB = True

        ss.Modify("DELETE FROM todaybreaks")

        timeSlots = Split(bSet, "|||")

        For Each timeSlot In timeSlots
            pDiaDur = Split(timeSlot, "|")

            ' Static time
            If pDiaDur(3).Length > 3 Then
                ss.Modify("INSERT INTO todaybreaks(starttime, prompt, diagram, duration) SELECT '" & pDiaDur(3).Replace("'", "''") & "', '" & pDiaDur(0).Replace("'", "''") & "', '" & pDiaDur(1).Replace("'", "''") & "', " & Val(pDiaDur(2)).ToString(Globalization.CultureInfo.InvariantCulture))

                ' Interval-based time.
            Else
                ' Set 2010/1/1 for the future time and 2010/1/2 for the past time in case any schedule may be across the days.
                dt = New DateTime(2010, 1, 1, Now.Hour, Now.Minute, Now.Second)
                ' 1440 Minutes = 1 Day.
                Do
                    ' At 09:10 with a 50 minute interval, this adds 10:00, 10:50 and so on up to
                    ' 23:20. The next step passes midnight and stops the loop.
                    dt = dt.AddMinutes(CInt(pDiaDur(3)))
                    If dt.Day > 1 Then Exit Do
                    ss.Modify("INSERT INTO todaybreaks(starttime, prompt, diagram, duration) SELECT '" & Format(dt, "HH:mm") & "', '" & pDiaDur(0).Replace("'", "''") & "', '" & pDiaDur(1).Replace("'", "''") & "', " & Val(pDiaDur(2)).ToString(Globalization.CultureInfo.InvariantCulture))
                Loop

                dt = New DateTime(2010, 1, 2, Now.Hour, Now.Minute, Now.Second)
                Do
                    ' Walks back from now: 08:20, 07:30 and so on down to 00:00. Neither loop
                    ' inserts the current time itself.
                    dt = dt.AddMinutes(-CInt(pDiaDur(3)))
                    If dt.Day < 2 Then Exit Do
                    ss.Modify("INSERT INTO todaybreaks(starttime, prompt, diagram, duration) SELECT '" & Format(dt, "HH:mm") & "', '" & pDiaDur(0).Replace("'", "''") & "', '" & pDiaDur(1).Replace("'", "''") & "', " & Val(pDiaDur(2)).ToString(Globalization.CultureInfo.InvariantCulture))
                Loop
            End If
        Next

        writingTB = False
    End Sub

    Public Sub AddTodayBreaks()
        If Not startPath Like "*Debug" Then On Error Resume Next

        Dim rs As SQLiteDataReader

        rs = ss.RetrieveSet("SELECT breaks FROM breaks")
        With rs
            If .HasRows Then .Read() : AddDailyBreaks(.GetValue(0).ToString)
        End With
        rs.Close()
    End Sub

    Public Sub Purchase()
        If Not startPath Like "*Debug" Then On Error Resume Next

        Shell("explorer " & Chr(34) & "http://www.vendor.example/pc-work-break/#purchase" & Chr(34), AppWinStyle.NormalFocus)
    End Sub

    ''' <summary>
    ''' A key must be 19 characters after trimming, start with "TPNM-", and have "-" at index 9 and
    ''' 14. Its letter pairs must fall within 1–12, 0–59, 1–31, 0–23 and 0–59. Characters 12–13 must
    ''' be a licence code and are returned in type.
    ''' </summary>
    Public Function VerifyKey(ByVal key As String, ByRef type As String) As Boolean
        ' Any conversion error, such as CInt on an "ERROR!" result, jumps to L1 and rejects the
        ' key.
        On Error GoTo L1

        Dim key1 As String = key.Trim, temp As String = String.Empty
        If key1.Length = 19 Then
            If key1.Substring(0, 4) <> "TPNM" Then GoTo L1
            If key1.Substring(4, 1) <> "-" Then GoTo L1
            temp = Letter2Num(key1.Substring(5, 2))
            If CInt(temp) > 12 OrElse CInt(temp) < 1 Then GoTo L1
            temp = Letter2Num(key1.Substring(7, 2))
            If CInt(temp) > 59 OrElse CInt(temp) < 0 Then GoTo L1
            If key1.Substring(9, 1) <> "-" Then GoTo L1
            temp = Letter2Num(key1.Substring(10, 2))
            If CInt(temp) > 31 OrElse CInt(temp) < 1 Then GoTo L1
            temp = key1.Substring(12, 2)
            If General.InStrings(temp, {"SG", "PS", "HM", "TM", "EP"}) = False Then GoTo L1
            If key1.Substring(14, 1) <> "-" Then GoTo L1
            temp = Letter2Num(key1.Substring(15, 2))
            If CInt(temp) > 23 OrElse CInt(temp) < 0 Then GoTo L1
            temp = Letter2Num(key1.Substring(17, 2))
            If CInt(temp) > 59 OrElse CInt(temp) < 0 Then GoTo L1

            type = key1.Substring(12, 2)

            Return True
        End If
L1:
        Return False
    End Function

    ''' <summary>
    ''' Maps each listed letter to one digit. Any other character adds "ERROR!", so the later CInt
    ''' check fails.
    ''' </summary>
    Private Function Letter2Num(ByVal letters As String) As String
        If Not startPath Like "*Debug" Then On Error Resume Next

        Dim c As Char, temp As String = String.Empty, chars() As Char

        chars = letters.ToCharArray

        For Each c In chars
            Select Case c
                Case "Z"
                    temp &= "0"
                Case "B"
                    temp &= "1"
                Case "L"
                    temp &= "2"
                Case "J"
                    temp &= "3"
                Case "S"
                    temp &= "4"
                Case "G"
                    temp &= "5"
                Case "D"
                    temp &= "6"
                Case "Y"
                    temp &= "7"
                Case "K"
                    temp &= "8"
                Case "W"
                    temp &= "9"
                Case Else
                    temp &= "ERROR!"
            End Select
        Next

        Return temp
    End Function

    ' Retrieve NO Sensitive language Alternatives (NOSA).
    Public Function Nosa(ByVal entry As String) As String
        If Not startPath Like "*Debug" Then On Error Resume Next

        If xeL(entry.ToLower) IsNot Nothing Then
            Return xeL(entry.ToLower).GetAttribute("text")
        Else
            Return entry
        End If
    End Function

    ''' <summary>
    ''' Runs once. It copies settings from the previous build and records today as install_date.
    ''' </summary>
    Public Sub UpgradeSettings()
        If Not startPath Like "*Debug" Then On Error Resume Next

        If Not My.Settings.upgraded Then
            My.Settings.Upgrade()
            My.Settings.upgraded = True
            My.Settings.install_date = Today
            My.Settings.Save()
        End If
    End Sub

    ' Check latest version.
    Public Sub CheckLatestVer(Optional ByVal silent As Boolean = False)
        ' silent hides the no-update and connection messages, but a found update still asks.
        Dim latestVer As String = String.Empty, wCli As New WebClient, noConnect As String

        noConnect = Nosa("cannot_connect") & vbCrLf & vbCrLf & Nosa("set_proxy")

        Try
            latestVer = wCli.DownloadString("http://www.vendor.example/vers/pcwb.txt")

            ' A reply of 3 to 9 characters counts as a version string; anything else is reported
            ' as no connection.
            If latestVer.Length > 2 AndAlso latestVer.Length < 10 Then
                If latestVer <> MAIN_VER Then
                    If MsgBox(Nosa("new_ver_found"), vbOKCancel Or vbQuestion Or vbMsgBoxSetForeground) = vbOK Then
                        ' After both pages open, End quits the application.
                        Shell("explorer " & Chr(34) & "http://www.vendor.example/pc-work-break/help/overview/what-new.htm" & Chr(34), AppWinStyle.NormalFocus)
                        Shell("explorer http://www.vendor.example/pc-work-break/pc-work-break.zip", AppWinStyle.NormalFocus)
                        End
                    End If
                Else
                    If silent = False Then MsgBox(Nosa("no_new_ver"), vbInformation)
                End If
            ElseIf silent = False Then
                MsgBox(noConnect, vbExclamation)
            End If
        Catch ex As Exception
            If silent = False Then MsgBox(noConnect, vbExclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Main gets the longer text with the trial days left, for example 16 - 5 used = 11. Any other
    ''' form writes to About.lLicenseType.
    ''' </summary>
    Public Sub DisplayLicense(ByRef inter As Form)
        If Not startPath Like "*Debug" Then On Error Resume Next

        Dim license As String = String.Empty

        Select Case licenseType
            Case "SG"
                license = Nosa(IIf(inter.Name = "Main", "single_license_main", "single_license").ToString)
            Case "PS"
                license = Nosa(IIf(inter.Name = "Main", "personal_license_main", "personal_license").ToString)
            Case "HM"
                license = Nosa(IIf(inter.Name = "Main", "home_license_main", "home_license").ToString)
            Case "TM"
                license = Nosa(IIf(inter.Name = "Main", "team_license_main", "team_license").ToString)
            Case "EP"
                license = Nosa(IIf(inter.Name = "Main", "enter_license_main", "enter_license").ToString)
            Case Else
                If inter.Name = "Main" Then
                    license = Nosa("trial_ver") & vbCrLf & Nosa("days_left") & 16 - usedDays & vbCrLf & Nosa("buy_now")
                Else
                    license = Nosa("trial_version")
                End If
        End Select

        If inter.Name = "Main" Then
            With Main.lLicense
                .Text = license
                If licenseType.Length < 1 Then
                    .Cursor = Cursors.Hand
                    .ForeColor = Color.DarkRed
                Else
                    .Cursor = Cursors.Default
                    .ForeColor = Color.DarkBlue
                End If
            End With
        Else
            About.lLicenseType.Text = license
        End If
    End Sub

End Module
