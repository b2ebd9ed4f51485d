Imports System.IO
Imports System.Net
Imports System.Threading

''' <summary>
''' Runs every query template of resources\queries.txt for each keyword on a worker thread and adds
''' the result pages it finds to the project's list of LinkSite. Its events, and the additions to
''' the list, happen on the thread that called Start.
''' </summary>
Public Class Crawler

    ''' <summary>
    ''' Raised through m_context.Send, so the worker waits for the handlers. It fires after each
    ''' page's sites are added, and also before each courtesy delay with IsWaiting set.
    ''' </summary>
    Public Event StatusChanged(ByVal sender As Object, ByVal e As CrawlerStatusEventArgs)
    ''' <summary>
    ''' Raised once per Run, whether the run succeeded, stopped or failed. It is raised after
    ''' EndTime is set, and through Post, so the worker does not wait for the handlers.
    ''' </summary>
    Public Event Completed(ByVal sender As Object, ByVal e As CrawlerCompletedEventArgs)

    ''' <summary>
    ''' Converted to milliseconds for Thread.Sleep. The delay is applied only between queries, never
    ''' before the first one, and only when My.Settings.CourtesyDelay is on.
    ''' </summary>
    Private Const CourtesyDelaySeconds As Integer = 5

    Private m_keywords As IList(Of Keyword)
    ''' <summary>
    ''' This is the caller's own list. It is changed only in AddSites, which runs through m_context
    ''' and not directly on the worker.
    ''' </summary>
    Private m_sites As IList(Of LinkSite)
    ''' <summary>
    ''' Captured in Start. A thread with no context gets a plain SynchronizationContext, whose Send
    ''' runs the delegate on the calling thread and whose Post queues it to the thread pool.
    ''' </summary>
    Private m_context As SynchronizationContext
    ''' <summary>
    ''' Read once per query, after any courtesy delay and before the download. A stop that arrives
    ''' during the delay therefore prevents the next fetch.
    ''' </summary>
    Private m_stopRequested As Boolean

    Public Sub New(ByVal keywords As IList(Of Keyword), ByVal sites As IList(Of LinkSite))
        m_keywords = keywords
        m_sites = sites
    End Sub

    Public Sub Start()
        ' Must be set before the worker starts, because Run uses m_context from its first status
        ' event onward.
        m_context = If(SynchronizationContext.Current, New SynchronizationContext)
        Dim worker As New Thread(AddressOf Run)
        ' Background, so an unfinished crawl does not keep the process alive.
        worker.IsBackground = True
        worker.Start()
    End Sub

    ''' <summary>
    ''' The search ends after the page being read, with UserStopped.
    ''' </summary>
    Public Sub RequestStop()
        ' A request that arrives after the last query has started has no effect: that run still
        ' ends with Success.
        m_stopRequested = True
    End Sub

    Private Sub Run()
        ' Starts as Success/NoError. Only the stop check and the two Catch blocks change Status.
        Dim result As New CrawlerCompletedEventArgs With {.StartTime = DateTime.Now, .Status = CrawlerCompletedState.Success, .ErrorType = CrawlerError.NoError}
        Try
            ' The file is read from the resources folder beside the assembly. Blank lines are
            ' dropped and the rest are trimmed, so "a", "", "b" gives two templates.
            Dim templates = From line In File.ReadAllLines(Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly.Location) & "\resources\queries.txt")
                            Where line.Trim <> "" Select line.Trim
            ' The queries are keyword-major: two keywords and two templates give (k1,t1), (k1,t2),
            ' (k2,t1), (k2,t2). ToList keeps one set of objects, so the Queried flags persist for
            ' ReportStatus.
            Dim queries = (From k In m_keywords, t In templates Select New SearchQuery(t, k)).ToList
            Dim client As New BPWebClient With {.UserAgent = "Mozilla/5.0 (Windows NT 6.1; rv:12.0) Gecko/20100101 Firefox/12.0", .Timeout = 30}
            For Each query In queries
                ' A reference comparison with the first query skips the delay before the first
                ' request.
                If query IsNot queries(0) AndAlso My.Settings.CourtesyDelay Then
                    ReportStatus(result, queries, True)
                    Thread.Sleep(CourtesyDelaySeconds * 1000)
                End If
                If m_stopRequested Then
                    result.Status = CrawlerCompletedState.UserStopped
                    Exit For
                End If
                Dim url = "http://www.google.com/search?q=" & query.ToQueryValue & "&num=100" & If(My.Settings.ForceUS, "&gl=us", "")
                Dim page As New GoogleSearchPage
                ' A page that fails to parse becomes an exception, which the general Catch turns
                ' into Failed/UnKnown.
                If Not page.ParseFromHTML(client.DownloadString(url), 0) Then Throw New InvalidDataException(page.ParseErrorDetails)
                ' Send blocks until AddSites has run, so result.TotalUrls is current when
                ' ReportStatus reads it.
                m_context.Send(Sub() AddSites(page, query.Keyword, result), Nothing)
                ' Set only after the sites are added, so KeywordsLeft still counts this keyword
                ' during the add.
                query.Queried = True
                ReportStatus(result, queries, False)
            Next
        Catch ex As WebException When TypeOf ex.Response Is HttpWebResponse AndAlso DirectCast(ex.Response, HttpWebResponse).StatusCode = HttpStatusCode.ServiceUnavailable
            ' Google answers 503 when it blocks a client that sent too many queries.
            result.Status = CrawlerCompletedState.Failed
            ' Sites added by earlier queries stay in the list, and the counts cover only those
            ' pages.
            result.ErrorType = CrawlerError.QueryLimitExceeded
        Catch ex As Exception
            result.Status = CrawlerCompletedState.Failed
            result.ErrorType = CrawlerError.UnKnown
        End Try
        result.EndTime = DateTime.Now
        ' Post lets the worker thread end without waiting for the Completed handlers.
        m_context.Post(Sub() RaiseEvent Completed(Me, result), Nothing)
    End Sub

    ''' <summary>
    ''' Each result whose URL is not "N/A" counts toward TotalUrls. A URL already in the list,
    ''' including one added earlier in this same run, counts as a duplicate. For example, 10 results
    ''' with one repeat give 9 new and 1 duplicate.
    ''' </summary>
    Private Sub AddSites(ByVal page As SearchEnginePage, ByVal key As Keyword, ByVal result As CrawlerCompletedEventArgs)
        For Each r In page.Results.Where(Function(x) x.URL <> "N/A")
            Dim site As New LinkSite With {.Status = LinkSiteStatus.New, .Keyword = key.Keyword, .PageUrl = r.URL}
            result.TotalUrls += 1
            ' The new site serves as its own equality comparer.
            If m_sites.Contains(site, site) Then
                result.DuplicateItems += 1
            Else
                m_sites.Add(site)
                result.NewUrls += 1
            End If
        Next
    End Sub

    Private Sub ReportStatus(ByVal result As CrawlerCompletedEventArgs, ByVal queries As List(Of SearchQuery), ByVal waiting As Boolean)
        Dim status As New CrawlerStatusEventArgs With {.UrlsInspected = result.TotalUrls, .IsWaiting = waiting,
            .KeywordsLeft = (From q In queries Where Not q.Queried Select q.Keyword).Distinct.Count}
        m_context.Send(Sub() RaiseEvent StatusChanged(Me, status), Nothing)
    End Sub

End Class
