''' <summary>
''' Checks the project file round trip through BLWFile, CSV and HTML export, the Reporter entries,
''' query encoding, LinkSite equality, keyword parsing, and marking and saving rows through
''' MainForm. Each test writes into its own random folder under the temp directory, which TempFile
''' creates on demand. Status values are written with their display names: Added as "Left Comment"
''' and Ignored as "Ignore".
''' </summary>
Public Class ProjectTests

    ''' <summary>
    ''' A new random name for each test instance, so tests never share files.
    ''' </summary>
    Private ReadOnly m_folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName)

    ''' <summary>
    ''' One site for each status. Only the first has notes and a PageRank.
    ''' </summary>
    Private Shared Function Sites() As List(Of LinkSite)
        Return New List(Of LinkSite) From {
            New LinkSite With {.Status = LinkSiteStatus.Added, .Keyword = "dogs", .PageUrl = "http://a.example.edu/x", .Notes = "asked", .PageRank = 4},
            New LinkSite With {.Status = LinkSiteStatus.Ignored, .Keyword = "dogs", .PageUrl = "http://b.example.com/y"},
            New LinkSite With {.Status = LinkSiteStatus.New, .Keyword = "cats", .PageUrl = "http://c.example.gov/z"}}
    End Function

    Private Function TempFile(ByVal name As String) As String
        Directory.CreateDirectory(m_folder)
        Return Path.Combine(m_folder, name)
    End Function

    <Fact>
    Public Sub SavedProjectLoadsBack()
        Dim file = TempFile("p.blw")
        BLWFile.SaveXML(file, Sites, {New Keyword With {.Keyword = "dogs"}, New Keyword With {.Keyword = "cats"}})
        Dim project = BLWFile.LoadXML(file)
        Assert.Equal({"Added", "Ignored", "New"}, project.Sites.Select(Function(s) s.Status.ToString))
        Assert.Equal({"dogs", "dogs", "cats"}, project.Sites.Select(Function(s) s.Keyword))
        Assert.Equal(Sites.Select(Function(s) s.PageUrl), project.Sites.Select(Function(s) s.PageUrl))
        ' Notes that were never set load back as "", not Nothing.
        Assert.Equal({"asked", "", ""}, project.Sites.Select(Function(s) s.Notes))
        Assert.Equal(4, project.Sites(0).PageRank)
        Assert.Equal({"dogs", "cats"}, project.Keywords.Select(Function(k) k.Keyword))
        ' Added is stored in the XML as "Left Comment".
        Assert.Contains("Status=""Left Comment""", IO.File.ReadAllText(file))
    End Sub

    <Fact>
    Public Sub ExportsCsvAndHtml()
        Dim csv = TempFile("p.csv"), html = TempFile("p.html"), list = Sites()
        ' A comma, quotes and markup in the notes test both CSV quoting and HTML escaping.
        list(0).Notes = "asked, ""<b>owner</b>"""
        BLWFile.SaveCSV(csv, list)
        BLWFile.SaveHTML(html, list)
        ' The notes field is wrapped in quotes and its inner quotes are doubled. Empty notes leave
        ' a trailing comma.
        Assert.Equal({"Status,Keyword,URL,Notes", "Left Comment,dogs,http://a.example.edu/x,""asked, """"<b>owner</b>""""""", "Ignore,dogs,http://b.example.com/y,", "New,cats,http://c.example.gov/z,"}, File.ReadAllLines(csv))
        Dim page = File.ReadAllText(html)
        Assert.Contains("<a href=""http://c.example.gov/z"">http://c.example.gov/z</a>", page)
        Assert.Contains(">Ignore</font>", page)
        Assert.Contains(">asked, &quot;&lt;b&gt;owner&lt;/b&gt;&quot;</font>", page)
        Assert.EndsWith("</html>", page.TrimEnd)
    End Sub

    <Fact>
    Public Sub ReporterDividesAndJoinsLines()
        Dim report As New Reporter
        report.AddEntry("-")
        report.AddEntry("Outcome: ", FontStyle.Bold, False)
        report.AddEntry("Failed", Color.Red)
        ' "-" expands to a divider line of 150 dashes.
        Assert.Equal(New String("-"c, 150) & Environment.NewLine, report.Entries(0).Text)
        Assert.Equal({"Outcome: ", "Failed" & Environment.NewLine}, report.Entries.Skip(1).Select(Function(e) e.Text))
        ' Entries with no color given are black.
        Assert.Equal({Color.Black, Color.Black, Color.Red}, report.Entries.Select(Function(e) e.Color))
        report.Clear()
        Assert.Empty(report.Entries)
    End Sub

    <Fact>
    Public Sub QueryValueEncodesOnlyTheKeyword()
        Dim query As New SearchQuery("%keyword%+site:edu+""%keyword%""", New Keyword With {.Keyword = "cats & dogs"})
        ' Only the keyword is encoded (a space becomes +, & becomes %26). The template's own +,
        ' quotes and site: stay as they are.
        Assert.Equal("cats+%26+dogs+site:edu+""cats+%26+dogs""", query.ToQueryValue)
    End Sub

    <Fact>
    Public Sub SitesAreTheSameByAddressAlone()
        Dim list = Sites()
        list.Add(New LinkSite With {.Status = LinkSiteStatus.Ignored, .Keyword = "other", .PageUrl = "http://c.example.gov/z"})
        list.Add(New LinkSite With {.PageUrl = Nothing})
        list.Add(New LinkSite With {.PageUrl = ""})
        ' Equality uses PageUrl alone. The second c.example.gov/z entry matches despite its other
        ' status and keyword, and Nothing matches "", which leaves 4.
        Assert.Equal(4, list.Distinct(list(0)).Count)
        Assert.False(list(0).Equals(list(0), list(1)))
    End Sub

    <Fact>
    Public Sub KeywordTextSplitsOnCommas()
        Assert.Equal({"dog training", "cats"}, MainForm.ParseKeywords(" dog training, ,cats ,").Select(Function(k) k.Keyword))
        Assert.Empty(MainForm.ParseKeywords(" , "))
    End Sub

    <Fact>
    Public Sub MarkedSiteIsSavedWithItsStatus()
        Dim file = TempFile("mark.blw")
        BLWFile.SaveXML(file, Sites, {New Keyword With {.Keyword = "dogs"}})
        Using window As New MainForm
            window.LoadProject(file)
            ' Row 2 (the cats site) becomes Added, and row 0 goes from Added to Ignored.
            window.SitesBindingSource.Position = 2
            window.LeftCommentButton.PerformClick()
            window.SitesBindingSource.Position = 0
            window.IgnoreButton.PerformClick()
            ' LoadProject set the file name, so Save writes back without asking.
            window.SaveProjectMenuItem.PerformClick()
        End Using
        Assert.Equal({"Ignored", "Ignored", "Added"}, BLWFile.LoadXML(file).Sites.Select(Function(s) s.Status.ToString))
    End Sub

End Class
