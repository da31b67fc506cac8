Imports System.Windows.Forms
Imports TSSIFL
Imports TSSIFL.Utility

Public Class TransparentBg

    ''' <summary>
    ''' Break is modal, so this dimmed backdrop stays open until the break dialog closes.
    ''' </summary>
    Private Sub TransparentBg_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If Not startPath Like "*Debug" Then On Error Resume Next
        Break.ShowDialog()
    End Sub

    ' Kill Task Manager.
    Private Sub t_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles t.Tick
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' Repeats every 900 ms while the backdrop is open.
        TProcess.KillProcess("N", "taskmgr")
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        If Not startPath Like "*Debug" Then On Error Resume Next
        Dispose()
    End Sub

End Class
