''' <summary>
''' Shows an About window: the constructor fills its captions with Nosa text, Load then shows
''' licence or trial status, and the help button, F1 key and both logo pictures open web pages
''' through explorer. Each routine skips errors with On Error Resume Next unless startPath matches
''' "*Debug".
''' </summary>
Public Class About
    Public Sub New()
        ' LoadLangText needs the controls that InitializeComponent creates, so it must run after
        ' it.
        If Not startPath Like "*Debug" Then On Error Resume Next

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        LoadLangText()
    End Sub
    Private Sub Me_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        If Not startPath Like "*Debug" Then On Error Resume Next

        ShowHelp()

    End Sub

#Region "Handles"
    Private Sub ShowHelp()
        If Not startPath Like "*Debug" Then On Error Resume Next

        Shell(String.Format("explorer ""{0}about.htm""", "http://www.northwind.example/pc-work-break/help/manual/"), AppWinStyle.NormalFocus)

    End Sub

    Private Sub Me_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        If Not startPath Like "*Debug" Then On Error Resume Next

        ShowHelp()

    End Sub

#End Region
    Private Sub LoadLangText()
        If Not startPath Like "*Debug" Then On Error Resume Next

        ' Adds the Nosa text in front of the caption set by the designer, rather than replacing
        ' it.
        Text = Nosa("about") & Text
        lMember.Text = Nosa("ph_solution")
        lVer.Text = Nosa("version") & MAIN_VER & " (" & Nosa("build") & BUILD_VER & ")"
        lCopyright.Text = Nosa("copyright") & COPYRIGHT & " Northwind Labs Ltd. " & Nosa("rights")
        tt.SetToolTip(pbCompLogo, Nosa("comp_home"))
        tt.SetToolTip(pbProdLogo, Nosa("prod_home"))

    End Sub

#Region "Click"
    Private Sub Pictures_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbProdLogo.Click, pbCompLogo.Click
        If Not startPath Like "*Debug" Then On Error Resume Next

        ' Both pictures share this handler, so the sender's name picks the page; any other sender
        ' opens the product page.
        If DirectCast(sender, Control).Name = "pbCompLogo" Then
            Shell("explorer ""http://www.northwind.example/""", AppWinStyle.NormalFocus)
        Else
            Shell(String.Format("explorer ""{0}""", "http://www.northwind.example/pc-work-break/"), AppWinStyle.NormalFocus)
        End If

    End Sub
#End Region

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not startPath Like "*Debug" Then On Error Resume Next

        LoadLicense()
    End Sub

#Region "Load and display"
    Private Sub LoadLicense()
        If Not startPath Like "*Debug" Then On Error Resume Next

        ' A non-empty licenseType counts as licensed; an empty one falls through to the trial
        ' branch.
        If licenseType.Length > 0 Then
            lLicensed.Text = Nosa("licensed_to")
            lCUName.Text = My.Settings.user
            lCUName.ForeColor = Color.Blue
            lLicenseType.ForeColor = Color.Blue
        Else
            lLicensed.Text = Nosa("trial_version")
            ' The trial lasts 16 days, so usedDays = 10 shows 6 days left, and 16 or more shows
            ' the expired text.
            If usedDays >= 16 Then
                lCUName.Text = Nosa("expired")
            Else
                lCUName.Text = Nosa("trial_left") & (16 - usedDays)
            End If
            lCUName.ForeColor = Color.Red
            lLicenseType.ForeColor = Color.Red
        End If
        ' Runs last, after the labels and colours above are set.
        DisplayLicense(Me)

    End Sub
#End Region

End Class
