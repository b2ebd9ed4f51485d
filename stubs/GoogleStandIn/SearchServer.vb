' Stand-in for Google web search. It serves GET http://www.google.com/search?q=...&num=... when the
' program uses it as its HTTP proxy, really searching the pages of a small corpus file (one page a
' line: URL, title and text, separated by tabs), and renders the matches in the results-page layout
' that GoogleSearchPage reads.
Imports System.IO
Imports System.Net
Imports System.Text.RegularExpressions
Imports System.Threading
Imports System.Web

Public Class SearchServer

    Private m_listener As New HttpListener
    Private m_pages As List(Of String())
    Private m_searches As Integer

    ''' <summary>
    ''' After this many searches every search is answered with 503, as Google does when it blocks a
    ''' client; -1 never blocks.
    ''' </summary>
    Public Property BlockAfter As Integer = -1

    Public Sub New(ByVal port As Integer, ByVal corpusFile As String)
        m_pages = (From line In File.ReadAllLines(corpusFile) Where line.Trim <> "" Select line.Split(ControlChars.Tab)).ToList
        m_listener.Prefixes.Add(String.Format("http://*:{0}/", port))
    End Sub

    Public Sub Start()
        m_listener.Start()
        Dim worker As New Thread(AddressOf Serve)
        worker.IsBackground = True
        worker.Start()
    End Sub

    Public Sub [Stop]()
        m_listener.Close()
    End Sub

    Private Sub Serve()
        Do While m_listener.IsListening
            Dim context As HttpListenerContext
            Try
                context = m_listener.GetContext()
            Catch ex As Exception
                Return
            End Try
            Dim response = context.Response
            Dim html As String = ""
            If context.Request.Url.AbsolutePath <> "/search" Then
                response.StatusCode = 404
            ElseIf BlockAfter >= 0 AndAlso Interlocked.Increment(m_searches) > BlockAfter Then
                response.StatusCode = 503
            Else
                Dim args = HttpUtility.ParseQueryString(context.Request.Url.Query)
                Dim num As Integer = If(IsNumeric(args("num")), CInt(args("num")), 10)
                html = Render(args("q"), Search(args("q")).Take(num).ToList)
            End If
            Dim body = Text.Encoding.UTF8.GetBytes(html)
            response.ContentType = "text/html; charset=UTF-8"
            response.OutputStream.Write(body, 0, body.Length)
            response.Close()
        Loop
    End Sub

    ''' <summary>
    ''' The pages that match every term of the query: a plain word in the title, text or URL, a
    ''' "quoted phrase" in the title or text, site: on the end of the host, inurl: in the URL, all
    ''' without regard to case.
    ''' </summary>
    Public Function Search(ByVal query As String) As IEnumerable(Of String())
        Dim terms = From m As Match In Regex.Matches(If(query, "").ToLower, "(\w+:)?""[^""]*""|\S+") Select m.Value
        Return From page In m_pages Where terms.All(Function(t) Matches(page, t))
    End Function

    Private Shared Function Matches(ByVal page As String(), ByVal term As String) As Boolean
        Dim url = page(0).ToLower
        Dim words = page(1).ToLower & " " & page(2).ToLower
        If term.StartsWith("site:") Then Return New Uri(url).Host.EndsWith(term.Substring(5))
        If term.StartsWith("inurl:") Then Return url.Contains(term.Substring(6))
        If term.StartsWith("""") Then Return words.Contains(term.Trim(""""c))
        Return words.Contains(term) OrElse url.Contains(term)
    End Function

    Private Shared Function Render(ByVal query As String, ByVal pages As List(Of String())) As String
        Dim html As New Text.StringBuilder
        html.AppendFormat("<html><head><title>{0} - Google Search</title></head><body>", HttpUtility.HtmlEncode(query))
        If pages.Count = 0 Then
            html.AppendFormat("<p>Your search - <b>{0}</b> - did not match any documents.</p>", HttpUtility.HtmlEncode(query))
        Else
            html.AppendFormat("<div>About {0:N0} results</div><ol><li class=""g"">", pages.Count)
            For Each page In pages
                html.AppendFormat("<div class=""g""><h3 class=""r""><a href=""{0}"">{1}</a></h3><div class=""s"">{2}<br><cite>{3}</cite></div></div>",
                                  HttpUtility.HtmlAttributeEncode(page(0)), HttpUtility.HtmlEncode(page(1)), HttpUtility.HtmlEncode(page(2)), HttpUtility.HtmlEncode(page(0).Substring(page(0).IndexOf("//") + 2)))
            Next
            html.Append("</li></ol>")
        End If
        Return html.Append("</body></html>").ToString
    End Function

End Class
