' Runs the application's startup and shutdown. Startup upgrades or initializes settings, limits
' the day count, verifies the key, starts a version check on its own thread, rebuilds the
' todaybreaks and queue tables, then launches the searcher and executer threads. Shutdown
' disconnects ss, aborts both workers, saves settings and ends the process.
Namespace My
    Partial Class MyApplication
        Private Sub Me_Shutdown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shutdown

            ' Errors are suppressed unless startPath ends in "Debug", so debug runs still surface
            ' exceptions.
            If (Not startPath Like "*Debug") Then On Error Resume Next
            ss.Disconnect()
            searcherThread.Abort()
            executerThread.Abort()
            ' Mono lets On Error Resume Next in the workers swallow these aborts, and a worker left
            ' running keeps the process alive, so the settings are saved and the process ended here.
            My.Settings.Save()
            End

        End Sub

        Private Sub Me_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup

            If (Not startPath Like "*Debug") Then On Error Resume Next

            UpgradeSettings()
            ' An empty start_pos is taken to mean the settings were never initialized.
            If (My.Settings.start_pos.Length < 1) Then InitSettings()

            usedDays = DateDiff(DateInterval.DayOfYear, My.Settings.install_date, Today)
            ' Negative or oversized counts fall to 16; an install_date three days ahead gives -3,
            ' stored as 16.
            If (usedDays < 0 OrElse usedDays > 16) Then usedDays = 16
            VerifyKey(My.Settings.key, licenseType)

            Dim ch As New Threading.Thread(AddressOf CheckLatestVerOnStartup)
            ch.Start()

            ' Both tables are emptied before AddTodayBreaks, so no rows from an earlier run are
            ' left behind.
            ss.Modify("DELETE FROM todaybreaks;")
            ss.Modify("DELETE FROM queue;")
            AddTodayBreaks()

            ' The workers start only after the tables have been rebuilt.
            searcherThread = New Threading.Thread(AddressOf Searcher.Start)
            searcherThread.Start()

            executerThread = New Threading.Thread(AddressOf Executer.Start)
            executerThread.Start()
        End Sub

        Private Sub CheckLatestVerOnStartup()
            ' Running on a separate thread keeps the version check from delaying startup.
            If (Not startPath Like "*Debug") Then On Error Resume Next
            CheckLatestVer(True)
        End Sub

    End Class
End Namespace
