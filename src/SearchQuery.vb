Imports System.Web

Public Class SearchQuery

    Public Property Keyword As Keyword
    Public Property Queried As Boolean
    Private m_template As String
    Public ReadOnly Property Template As String
        Get
            Return m_template
        End Get
    End Property

    Sub New(Template As String, keyword As Keyword)
        m_template = Template
        Me.Keyword = keyword
        Me.Queried = False
    End Sub

    ''' <summary>
    ''' Converts the Template to a valid value to be used in an HTTP query
    ''' </summary>
    Public Function ToQueryValue() As String
        ' Every occurrence of %keyword% is replaced. Only the keyword is URL-encoded, so the rest
        ' of the template must already be valid query text.
        Return m_template.Replace("%keyword%", HttpUtility.UrlEncode(Me.Keyword.Keyword))
    End Function

End Class
