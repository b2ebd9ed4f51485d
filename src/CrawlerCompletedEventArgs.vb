''' <summary>
''' Holds a finished crawl's outcome: its completion state, total, new and duplicate counts, start
''' and end times, and error type.
''' </summary>
Public Class CrawlerCompletedEventArgs

    Public Property Status() As CrawlerCompletedState
    Public Property TotalUrls() As Integer
    Public Property NewUrls() As Integer
    Public Property DuplicateItems() As Integer
    Public Property StartTime() As DateTime
    Public Property EndTime() As DateTime
    Public Property ErrorType() As CrawlerError

End Class
