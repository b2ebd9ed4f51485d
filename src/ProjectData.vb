''' <summary>
''' Bundles the link sites and keywords that LoadXML returns as one project.
''' </summary>
Public Class ProjectData
    Public Property Sites As IList(Of LinkSite)
    Public Property Keywords As IList(Of Keyword)

End Class
