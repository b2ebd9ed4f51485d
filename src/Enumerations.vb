''' <summary>
''' Three enumerations: a crawl's completion state, its error kind, and a link's status.
''' </summary>
Public Enum CrawlerCompletedState
    Success
    UserStopped
    Failed
End Enum

Public Enum CrawlerError
    QueryLimitExceeded
    UnKnown
    NoError
End Enum

Public Enum LinkSiteStatus
    [New]
    Added
    Ignored
End Enum
