''' <summary>
''' Progress report for a crawl: URLs inspected, keywords left, and waiting flag.
''' </summary>
Public Class CrawlerStatusEventArgs


    Public Property UrlsInspected() As Integer
    Public Property KeywordsLeft() As Integer
    Public Property IsWaiting() As Boolean

End Class
