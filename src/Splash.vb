' Shows the splash form, placed a little above and left of the screen centre, and prepares the
' program at construction. The constructor copies the 32- or 64-bit SQLite library into place,
' fills the language choice if it is empty, loads that language's XML file into shared state, then
' opens the database through ss. The library is swapped before Connect, and the language file is
' loaded before any message built with Nosa is shown.
Imports TSSIFL.Db
Imports TSSIFL.Utility

Public Class Splash

    Private Sub Splash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Errors are ignored here unless the program runs from a folder whose path ends in
        ' "Debug".
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If
        ' For example, a 1920-wide working area and a 500-wide form give 1420 * 0.382, about 542.
        Me.Left = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) * 0.382
        Me.Top = (Screen.PrimaryScreen.WorkingArea.Height - Me.Height) * 0.382
    End Sub

    Private Sub Me_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        On Error Resume Next
        ' Keeps the form exactly the size of the picture box.
        Me.Size = Me.pbSplash.Size
    End Sub

    Public Sub New()

        On Error Resume Next
        ' This call is required by the designer.
        InitializeComponent()
        startPath = Application.StartupPath
        Dim programFilesX86 As String = Nothing

        ' This variable exists only on 64-bit Windows, so a missing or empty value selects the
        ' 32-bit library.
        programFilesX86 = System.Environment.GetEnvironmentVariable("ProgramFiles(x86)")
        If programFilesX86 Is Nothing Then
            FileIO.FileSystem.CopyFile(startPath & "\" & "System.Data.SQLite.32.dll",
                startPath & "\" & "System.Data.SQLite.dll", True)
        Else
            If programFilesX86.Length > 0 Then
                FileIO.FileSystem.CopyFile(startPath & "\" & "System.Data.SQLite.64.dll",
                startPath & "\" & "System.Data.SQLite.dll", True)
            Else
                FileIO.FileSystem.CopyFile(startPath & "\" & "System.Data.SQLite.32.dll",
                startPath & "\" & "System.Data.SQLite.dll", True)
            End If
        End If


        ' A failed copy keeps the library already there. From here on a failure is shown and ends
        ' the process, as the program cannot run without its texts or its database.
        On Error GoTo StartFailed
        ' An empty saved language is filled once from lang.ini and saved, so later starts skip the
        ' ini.
        If My.Settings.lang.Length < 1 Then
            My.Settings.lang = TFile.ReadIni(startPath & "\" & "lang.ini", "Language", "lang")
            My.Settings.Save()
        End If
        xd.Load(startPath & "\" & "langs\" & My.Settings.lang & ".xml")
        xeL = xd("LANG_TEXT")
        With ss
            .DbFile = startPath & "\pcwb.db"
            ' Ends the process before Connect when the database file is missing.
            If Not FileIO.FileSystem.FileExists(.DbFile) Then
                MsgBox(Nosa("database_lost") & vbCrLf & .DbFile & vbCrLf & Nosa("stop_execution"), MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground)
                End
            End If
            'open db
            .DbPwd = DB_PASSWD
            .Connect()
        End With
        ' Stops the success path from falling into the error handler.
        Exit Sub
StartFailed:
        MsgBox(Err.Description & vbCrLf & Nosa("stop_execution"), MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground)
        End
    End Sub
End Class
