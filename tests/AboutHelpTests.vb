Public Class AboutHelpTests

    <Fact>
    Public Sub AboutShowsVersionAndTrialAndItsLogosOpenTheSites()
        Prepare()
        usedDays = 3
        Dim about As About = My.MyProject.Forms.About
        about.Show()

        Assert.Equal("About " & EFN, about.Text)
        Assert.Equal("Version 2.0 (Build 016)", about.lVer.Text)
        Assert.Equal("Copyright © 2011-2015 Northwind Labs Ltd. All rights reserved.", about.lCopyright.Text)
        Assert.Equal("Trial days left: 13", about.lCUName.Text)
        Raise(about.pbCompLogo, "OnClick", EventArgs.Empty)
        Raise(about.pbProdLogo, "OnClick", EventArgs.Empty)
        Assert.True(WaitFor(Function() Opened().Split(CChar(vbLf)).Length = 3, 5), Opened())
        Assert.Contains("http://www.northwind.example/" & vbLf, Opened())
        Assert.Contains("http://www.northwind.example/pc-work-break/" & vbLf, Opened())
        My.MyProject.Forms.About = Nothing
    End Sub

    <Fact>
    Public Sub HelpOpensEachWindowsHelpPage()
        Prepare()
        Dim forms As Form() = {New Break, New About, New Statistics}

        ' Mono raises neither event for F1 or a title bar button, so they are raised as Windows does.
        For Each f As Form In forms
            Raise(f, "OnHelpRequested", New HelpEventArgs(Point.Empty))
        Next
        Raise(forms(1), "OnHelpButtonClicked", New ComponentModel.CancelEventArgs)
        Raise(forms(2), "OnHelpButtonClicked", New ComponentModel.CancelEventArgs)

        Assert.True(WaitFor(Function() Opened().Split(CChar(vbLf)).Length = 6, 5), Opened())
        Dim pages As String = Opened()
        Assert.Contains("http://www.vendor.example/pc-work-break/help/manual/break.htm", pages)
        Assert.Equal(2, pages.Split(CChar(vbLf)).Count(Function(l) l = "http://www.northwind.example/pc-work-break/help/manual/about.htm"))
        Assert.Equal(2, pages.Split(CChar(vbLf)).Count(Function(l) l = "http://www.helpdesk.example/work-break/help/manual/statistics.htm"))
    End Sub

End Class
