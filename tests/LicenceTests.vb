Public Class LicenceTests

    <Fact>
    Public Sub MainShowsTrialDaysLeftAndItsClickOpensThePurchasePage()
        Prepare()
        usedDays = 5
        Dim main As Main = My.MyProject.Forms.Main
        main.Show()

        Assert.Equal("Trial version" & vbCrLf & "Days left: 11" & vbCrLf & "Click here to buy now", main.lLicense.Text)
        Raise(main.lLicense, "OnClick", EventArgs.Empty)
        Assert.Contains("http://www.vendor.example/pc-work-break/#purchase", Opened())
        My.MyProject.Forms.Main = Nothing
    End Sub

    <Theory>
    <InlineData("", 16, "Trial version", "The trial period has expired.", "16 Days Trial Version")>
    <InlineData("TM", 0, "Licensed: Team License", "Ann", "Team License")>
    Public Sub LicenceTextsFollowTheLicenceState(ByVal type As String, ByVal used As Integer, ByVal mainText As String, ByVal aboutName As String, ByVal aboutType As String)
        Prepare()
        licenseType = type
        usedDays = used
        My.Settings.user = "Ann"
        Dim main As Main = My.MyProject.Forms.Main
        Dim about As About = My.MyProject.Forms.About
        main.Show()
        about.Show()

        Assert.StartsWith(mainText, main.lLicense.Text)
        Assert.Equal(If(type = "", Cursors.Hand, Cursors.Default), main.lLicense.Cursor)
        Assert.Equal(aboutName, about.lCUName.Text)
        Assert.Equal(aboutType, about.lLicenseType.Text)
        Raise(main.lLicense, "OnClick", EventArgs.Empty)
        Assert.Equal(type = "", Opened().Contains("#purchase"))
        My.MyProject.Forms.Main = Nothing
        My.MyProject.Forms.About = Nothing
    End Sub

    <Theory>
    <InlineData("")>
    <InlineData("TPNM-")>
    <InlineData("XXXX-XXXX-XXXX-XXXX")>
    <InlineData("TPNMXBZZZ-BBXX-XXXX")>
    <InlineData("TPNM-ZZXX-XXXX-XXXX")>
    <InlineData("TPNM-AAXX-XXXX-XXXX")>
    <InlineData("TPNM-BZZZ-BBXX-XXXX")>
    Public Sub VerifyKeyRefusesMalformedKeys(ByVal key As String)
        Dim type As String = "unchanged"
        Assert.False(VerifyKey(key, type))
        Assert.Equal("unchanged", type)
    End Sub

End Class
