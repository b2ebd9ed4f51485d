Imports System.Net
Imports System.Threading
Imports GoogleStandIn

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the real Crawler against a local SearchServer, reached through the default web proxy, with
''' a temporary queries file.
''' </summary>
Public Class CrawlerTests

    ''' <summary>
    ''' Every StatusChanged event of the run, in order. xUnit creates a fresh instance for each
    ''' test, so the list starts empty.
    ''' </summary>
    Private ReadOnly m_statuses As New List(Of CrawlerStatusEventArgs)
    ''' <summary>
    ''' The list the crawler adds to, checked after the run.
    ''' </summary>
    Private ReadOnly m_sites As New List(Of LinkSite)

    ''' <summary>
    ''' Runs the crawler for gardening and photography over two templates against the Google
    ''' stand-in, which blocks after blockAfter searches; stopAfterFirst requests a stop at the
    ''' first status event.
    ''' </summary>
    Private Function Crawl(ByVal blockAfter As Integer, ByVal stopAfterFirst As Boolean) As CrawlerCompletedEventArgs
        ' Binding to port 0 lets the system pick a free port. It is released at once so
        ' SearchServer can take it.
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port = DirectCast(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Dim server As New SearchServer(port, Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "corpus.txt")) With {.BlockAfter = blockAfter}
        server.Start()
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & port)
        Dim queriesFile = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "resources", "queries.txt")
        Dim saved = File.ReadAllText(queriesFile)
        ' Two templates with a blank line between them, which Run skips. Finally restores the
        ' original file.
        File.WriteAllText(queriesFile, "%keyword%+inurl:blog" & vbCrLf & vbCrLf & "%keyword%+site:edu" & vbCrLf)
        Try
            Dim done As New ManualResetEvent(False)
            Dim outcome As CrawlerCompletedEventArgs = Nothing
            ' Two keywords and two templates make four queries.
            Dim crawler As New Crawler({New Keyword With {.Keyword = "gardening"}, New Keyword With {.Keyword = "photography"}}, m_sites)
            AddHandler crawler.StatusChanged, Sub(s, e)
                                                  m_statuses.Add(e)
                                                  If stopAfterFirst Then crawler.RequestStop()
                                              End Sub
            AddHandler crawler.Completed, Sub(s, e)
                                              outcome = e
                                              done.Set()
                                          End Sub
            crawler.Start()
            ' Completed arrives through Post on the plain context, so it sets the event from
            ' another thread. The test allows up to 60 seconds.
            Assert.True(done.WaitOne(60000))
            Return outcome
        Finally
            File.WriteAllText(queriesFile, saved)
            server.Stop()
        End Try
    End Function

    <Fact>
    Public Sub CollectsSitesForEachKeywordAndTemplate()
        Dim outcome = Crawl(-1, False)
        Assert.Equal(CrawlerCompletedState.Success, outcome.Status)
        Assert.Equal(CrawlerError.NoError, outcome.ErrorType)
        ' Four queries return 10 results. One URL is found twice, leaving 9 new sites.
        Assert.Equal({10, 9, 1}, {outcome.TotalUrls, outcome.NewUrls, outcome.DuplicateItems})
        ' One event per query. Gardening finishes only after its second template, which gives 2,
        ' 1, 1, 0.
        Assert.Equal({2, 1, 1, 0}, m_statuses.Select(Function(s) s.KeywordsLeft))
        Assert.Equal(9, m_sites.Select(Function(s) s.PageUrl).Distinct.Count)
        Assert.Equal(6, m_sites.Where(Function(s) s.Keyword = "gardening").Count)
        Assert.Contains(m_sites, Function(s) s.Keyword = "photography" AndAlso s.PageUrl = "http://photo.example.edu/courses/intro-photography" AndAlso s.Status = LinkSiteStatus.New)
    End Sub

    <Fact>
    Public Sub BlockedSearchFailsWithQueryLimitExceeded()
        ' BlockAfter 1 answers the first search and returns 503 for the second. The crawl fails
        ' with QueryLimitExceeded, keeping the 4 sites of the first query.
        Dim outcome = Crawl(1, False)
        Assert.Equal(CrawlerCompletedState.Failed, outcome.Status)
        Assert.Equal(CrawlerError.QueryLimitExceeded, outcome.ErrorType)
        Assert.Equal(4, m_sites.Count)
    End Sub

    <Fact>
    Public Sub StopRequestEndsAfterCurrentPage()
        Dim outcome = Crawl(-1, True)
        Assert.Equal(CrawlerCompletedState.UserStopped, outcome.Status)
        ' The stop is checked before the second download, so there is only one event and only the
        ' first query's 4 sites.
        Assert.Equal(1, m_statuses.Count)
        Assert.Equal(4, m_sites.Count)
    End Sub

End Class
