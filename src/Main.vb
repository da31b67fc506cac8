Public Class Main

    ' The language menu lists these in order; each code names its file in langs\.
    Private ReadOnly langNames As String() = {EN, ES_MX, IT, LT, HU, PL, PT_BR, VI, SC, TC}
    Private ReadOnly langCodes As String() = {"en", "es_mx", "it", "lt", "hu", "pl", "pt_br", "vi", "sc", "tc"}

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not startPath Like "*Debug" Then On Error Resume Next

        Dim name As String
        For Each name In langNames
            miLanguage.DropDownItems.Add(name, Nothing, AddressOf Lang_Click)
        Next
        LoadLangText()
        DisplayLicense(Me)
    End Sub

    ''' <summary>
    ''' Translates from the designer keys each time, so a language switch can run it again.
    ''' </summary>
    Public Sub LoadLangText()
        If Not startPath Like "*Debug" Then On Error Resume Next

        miStatistics.Text = Nosa("statistics")
        miAbout.Text = Nosa("about")
        miUpdate.Text = Nosa("check_update")
        miLanguage.Text = Nosa("language")
        lNextP.Text = Nosa("next_break")
    End Sub

    Private Sub t_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t.Tick
        If Not startPath Like "*Debug" Then On Error Resume Next

        ' nextBreak holds "HH:mm prompt", and the prompt is a language key.
        lNext.Text = Microsoft.VisualBasic.Left(nextBreak, 6) & Nosa(Mid(nextBreak, 7))
    End Sub

    Private Sub lLicense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lLicense.Click
        If Not startPath Like "*Debug" Then On Error Resume Next

        ' DisplayLicense gives the label a hand cursor during the trial.
        If lLicense.Cursor = Cursors.Hand Then Purchase()
    End Sub

    Private Sub miStatistics_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miStatistics.Click
        If Not startPath Like "*Debug" Then On Error Resume Next
        Statistics.ShowDialog(Me)
    End Sub

    Private Sub miAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miAbout.Click
        If Not startPath Like "*Debug" Then On Error Resume Next
        About.ShowDialog(Me)
    End Sub

    Private Sub miUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miUpdate.Click
        If Not startPath Like "*Debug" Then On Error Resume Next
        CheckLatestVer()
    End Sub

    Private Sub Lang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not startPath Like "*Debug" Then On Error Resume Next

        My.Settings.lang = langCodes(miLanguage.DropDownItems.IndexOf(sender))
        My.Settings.Save()
        xd.Load(startPath & "\" & "langs\" & My.Settings.lang & ".xml")
        xeL = xd("LANG_TEXT")
        ReloadInterfacesWithLang()
    End Sub

End Class
