Imports System.Xml

Public Class LanguageTests

    <Fact>
    Public Sub PickingALanguageSavesItAndTranslatesTheWindows()
        Prepare()
        Dim main As Main = My.MyProject.Forms.Main
        main.Show()
        Assert.Equal("Statistics", main.miStatistics.Text)

        main.miLanguage.DropDownItems(1).PerformClick()

        Assert.Equal("es_mx", My.Settings.lang)
        Assert.Equal("Estadísticas", main.miStatistics.Text)
        Assert.StartsWith("Versión de prueba", main.lLicense.Text)
        Assert.Equal("Estadísticas", My.MyProject.Forms.Statistics.Text)
        main.miLanguage.DropDownItems(0).PerformClick()
        Assert.Equal("Statistics", main.miStatistics.Text)
        My.MyProject.Forms.Main = Nothing
    End Sub

    <Fact>
    Public Sub NosaFallsBackToTheKeyAndIgnoresCase()
        Prepare()
        Assert.Equal("Excellent", Nosa("EXCELLENT"))
        Assert.Equal("no_such_key", Nosa("no_such_key"))
    End Sub

    <Fact>
    Public Sub EveryLanguageFileTranslatesEveryKey()
        Dim english As New XmlDocument
        english.Load(Path.Combine(OutputDir, "langs", "en.xml"))
        For Each file As String In Directory.GetFiles(Path.Combine(OutputDir, "langs"))
            Dim doc As New XmlDocument
            doc.Load(file)
            For Each key As XmlElement In english.DocumentElement.ChildNodes.OfType(Of XmlElement)
                Assert.True(doc("LANG_TEXT")(key.Name)?.GetAttribute("text").Length > 0, file & ": " & key.Name)
            Next
        Next
        Assert.Equal(10, Directory.GetFiles(Path.Combine(OutputDir, "langs")).Length)
    End Sub

End Class
