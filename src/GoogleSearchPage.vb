' Parses the HTML of a results page into the search term, total and starting result counts, page
' ads, AdWords and regular results, storing them in members inherited from SearchEnginePage. Each
' field is found by trying a series of marker pairs in turn, and the next pair is used only when
' the previous attempt came back empty. A required field that stays empty sets ParseErrorDetails,
' passes the whole page to ErrorLog under "google" and returns False, leaving whatever was already
' added in the lists. The constructor must run first because parsing adds to the PageAds and
' AdWords lists it creates; Results is not created here.
Option Explicit On

Public Class GoogleSearchPage
    Inherits SearchEnginePage
    ''' <summary>
    ''' Creates the two ad lists so ParseFromHTML can add to them; Results is not touched.
    ''' </summary>
    Public Sub New()
        PageAds = New List(Of PageAd)
        AdWords = New List(Of AdWord)
    End Sub
    ''' <summary>
    ''' adcount is added to each AdWord's fragment index to give its Position, and the return value
    ''' is False only when a required field could not be found.
    ''' </summary>
    Public Overrides Function ParseFromHTML(ByVal sHTML As String, adcount As Integer) As Boolean

        'Get search term...
        Dim s As String
        s = StringFromTo(sHTML, "<title>", "</title>", False, False)
        ' A title such as "cats - Google Search" leaves "cats" as the search term.
        s = Trim(Replace(s, " - Google Search", ""))
        s = ReplaceExtendedChars(s)
        ' A page with no usable title is treated as unparseable before any list is filled.
        If s = "" Then : ParseErrorDetails = "Unable to Parse <title> tag for search term!" : ErrorLog(sHTML, "google") : Return False : End If
        SearchTerm = s

        'Get total results...
        If InStr(1, sHTML, "did not match any documents.", vbTextCompare) < 1 Then
            s = StringFromTo(sHTML, "<div>About ", " results", False, False)
            ' Both thousands separators are stripped, so "1,234,000" and "1.234.000" both become
            ' "1234000".
            s = Replace(s, ",", "")
            s = Replace(s, ".", "")
            If Not IsNumeric(s) Then
                s = StringFromTo(sHTML, "</b> of <b>", "</b>", False, False)
                s = Replace(s, ",", "")
                s = Replace(s, ".", "")
            End If
            ' Each later fallback runs only on an empty string, so a non-empty but non-numeric
            ' value from the second attempt skips them all and is reported as unparseable below.
            If s = "" Then
                s = StringFromTo(sHTML, "<div id=resultStats>", "ult", False, False)
                s = StringFromTo(s, "about", "res", False, False)
                s = Replace(s, ",", "")
                s = Replace(s, ".", "")
            End If
            If s = "" Then
                s = StringFromTo(sHTML, "<div id=""resultStats"">", "ult", False, False)
                s = StringFromTo(s, "about", "res", False, False)
                s = Replace(s, ",", "")
                s = Replace(s, ".", "")
            End If
            If s = "" Then
                s = StringFromTo(sHTML, " of about ", " results", False, False)
                s = Replace(s, ",", "")
                s = Replace(s, ".", "")
            End If
            If s = "" Then
                s = StringFromTo(sHTML, "</div><div>Page ", "esults", False, False)
                s = StringFromTo(s, " of", "r", False, False)
                s = Replace(s, ",", "")
                s = Replace(s, ".", "")
            End If
            If s = "" Then
                ' "Advanced search</a></div><div>2 res"
                s = StringFromTo(sHTML, "Advanced search</a></div><div>", "res", False, False)
                s = Replace(s, ",", "")
                s = Replace(s, ".", "")
            End If
            ' A bad count is logged but not fatal: TotalResults keeps its previous value and
            ' parsing continues.
            If Not IsNumeric(s) Then : ParseErrorDetails = "Unable to Parse Total Results Count!" : ErrorLog(sHTML, "google") : Else : TotalResults = CDbl(s) : End If
            ' Any value below 1 is clamped to 0.
            If TotalResults < 1 Then : TotalResults = 0 : End If

            'Get starting result number
            s = StringFromTo(sHTML, "Results <b>", "</b>", False, False)
            s = Replace(s, ",", "")
            s = Replace(s, ".", "")
            ' A missing starting number is only noted in ParseErrorDetails, with no log entry;
            ' StartingResult keeps its previous value.
            If Not IsNumeric(s) Then : ParseErrorDetails = "Unable to parse starting result number!" : Else : StartingResult = CDbl(s) : End If

            'Parse Google Page Ads...
            Dim v As Long
            ' Page ads are looked for only when "Sponsored Links" appears anywhere, in any case.
            v = InStr(1, sHTML, "Sponsored Links", vbTextCompare)
            If v > 0 Then
                Dim pageAds() As String
                Dim ad As PageAd
                ' Piece 0 is the text before the first "<li>", and only pieces that begin with
                ' "<h3>" are treated as ads.
                pageAds = Split(sHTML, "<li>", , vbTextCompare)
                If UBound(pageAds) > 0 Then
                    Dim pageAdsCounter As Integer = 1
                    For v = 0 To UBound(pageAds)
                        If pageAds(v).StartsWith("<h3>") Then
                            ad = New PageAd
                            s = Trim(StringFromTo(pageAds(v), "adurl=", " ", False, False))
                            If s = "" Then : s = Trim(StringFromTo(pageAds(v), ";q=", """", False, False)) : End If
                            If s = "" Then : s = Trim(StringFromTo(pageAds(v), "&q=", " ", False, False)) : End If
                            If s = "" Then : s = Trim(StringFromTo(pageAds(v), "adurl=", " ", False, False)) : End If
                            If s = "" Then : ParseErrorDetails = "Unable to parse page ad url!" : ErrorLog(sHTML, "google") : Return False : End If
                            ad.DestinationURL = s

                            s = Trim(StringFromTo(pageAds(v), """>", "</a>", False, False))
                            If s = "" Then : s = Trim(StringFromTo(pageAds(v), """ >", "</a>", False, False)) : End If
                            s = StripHTMLTags(s)
                            If s = "" Then : ParseErrorDetails = "Unable to parse page Ad Title!" : ErrorLog(sHTML, "google") : Return False : End If
                            ad.Title = s

                            s = Trim(StringFromTo(pageAds(v), "<span class=a>", "</span>", False, False))
                            If s = "" Then : s = Trim(StringFromTo(pageAds(v), "<cite>", "</cite>", False, False)) : End If
                            If s = "" Then : ParseErrorDetails = "Unable to parse page Ad Display URL!" : ErrorLog(sHTML, "google") : Return False : End If
                            ad.URLLine = s

                            s = Trim(StringFromTo(pageAds(v), "</h3>", "<cite", False, False))
                            s = StripHTMLTags(s)
                            s = ReplaceExtendedChars(s)
                            If s = "" Then : ParseErrorDetails = "Unable to parse page Ad Display Text!" : ErrorLog(sHTML, "google") : Return False : End If
                            ad.Text = s

                            ' Page ads are numbered 1, 2, 3 in the order their fragments occur,
                            ' independent of adcount.
                            ad.Position = pageAdsCounter
                            pageAdsCounter += 1

                            Me.PageAds.Add(ad)

                        End If
                    Next
                End If
            End If

            'Parse AdWords
            v = InStr(1, sHTML, "Sponsored Links</", vbTextCompare)
            If v > 0 Then
                Dim adwords() As String
                Dim ad As GoogleAdWord
                adwords = Split(sHTML, "<li><h3>", , vbTextCompare)
                ' Starts at 1 because piece 0 is the text before the first "<li><h3>".
                For v = 1 To UBound(adwords)
                    If adwords(v) <> "" Then
                        ad = New GoogleAdWord
                        s = StringFromTo(adwords(v), "adurl=", " ", False, False)
                        If s = "" Then : s = StringFromTo(adwords(v), "q=", """", False, False) : End If
                        If s = "" Then : s = StringFromTo(adwords(v), "q=", "&", False, False) : End If
                        If s = "" Then : s = StringFromTo(adwords(v), "q=", " ", False, False) : End If
                        If s = "" Then : ParseErrorDetails = "Unable to parse AdWord Destination URL" : ErrorLog(sHTML, "google") : Return False : End If
                        ad.DestinationURL = s
                        ' For example, adcount 3 and the second fragment give Position 5.
                        ad.Position = v + adcount

                        s = StringFromTo(adwords(v), "<font size=+0>", "</font>", False, False)
                        If s = "" Then : s = StringFromTo(adwords(v), ">", "</a>", False, False) : End If
                        ' A title that is a single space is kept as "No Title" instead of failing
                        ' the parse.
                        If s = " " Then : s = "No Title" : End If
                        s = StripHTMLTags(s)
                        s = ReplaceExtendedChars(s)
                        If s = "" Then : ParseErrorDetails = "Unable to parse AdWord Title!" : ErrorLog(sHTML, "google") : Return False : End If
                        ad.Title = s

                        s = StringFromTo(adwords(v), "</h3>", "<br>", False, False)
                        s = StripHTMLTags(s)
                        s = ReplaceExtendedChars(s)
                        If s = "" Then : ParseErrorDetails = "Unable to parse AdWord Line 1!" : ErrorLog(sHTML, "google") : Return False : End If
                        ad.TextLine1 = s

                        s = StringFromTo(adwords(v), "<br>", "<br>", False, False)
                        s = StripHTMLTags(s)
                        s = ReplaceExtendedChars(s)
                        If s = "" Then : ParseErrorDetails = "Unable to parse AdWord Line 2!" : ErrorLog(sHTML, "google") : Return False : End If
                        ad.TextLine2 = s

                        s = StringFromTo(adwords(v), "<cite>", "</cite>", False, False)
                        Dim pos As Long
                        ' Remembers where the raw cite text sits in the fragment, before tags are
                        ' stripped, so the scheduling info after it can be located.
                        pos = InStr(1, adwords(v), s, vbTextCompare)
                        s = StripHTMLTags(s)
                        s = ReplaceExtendedChars(s)
                        If s = "" Then : ParseErrorDetails = "Unable to parse AdWord URL Line!" : ErrorLog(sHTML, "google") : Return False : End If
                        ad.URLLine = s

                        '1 - URL, 2 - Scheduling Info...
                        pos = InStr(CInt(pos + 1), adwords(v), "<br>")
                        If pos > 1 Then
                            pos += 3
                            s = Trim(Right(adwords(v), Len(adwords(v)) - pos))
                            ad.LocalInfo = s
                        End If
                        ' List.Contains compares with GoogleAdWord's Equals, so what counts as a
                        ' duplicate is decided there.
                        If Not Me.AdWords.Contains(ad) Then
                            Me.AdWords.Add(ad)
                        End If


                    End If
                Next
            End If


            'Find "Regular Results" block...
            s = StringFromTo(sHTML, "<li class=g>", "<input type=hidden", True, False)
            If s = "" Then : s = StringFromTo(sHTML, "<li class=""g", "<input type=hidden", True, False) : End If
            If s = "" Then : s = StringFromTo(sHTML, "<li class=""g", "</body", True, False) : End If

            If s = "" Then : ParseErrorDetails = "Unable to find regular google search results block..." : ErrorLog(sHTML, "google") : Return False : End If

            'Parse Regular Results...
            Dim er() As String, r As SearchEngineResult
            ' Piece 0 precedes the first result, so fewer than two pieces means no result was
            ' found; the unquoted class form is tried next.
            er = Split(s, "<div class=""g")
            If UBound(er) < 1 Then : er = Split(s, "<div class=g") : End If
            If UBound(er) < 1 Then : ParseErrorDetails = "Unable to find regular google search results block..." : ErrorLog(sHTML, "google") : Return False : End If

            For v = 1 To UBound(er)
                r = New SearchEngineResult

                ' v = 1 is True (-1), so And with the InStr position is non-zero exactly when the
                ' weather text occurs in the first fragment. A matching table adds a fixed entry
                ' at position 1, and v is advanced so the following fragment is parsed in this
                ' same pass.
                If (v = 1 And InStr(1, er(v), "Weather</b> for", vbTextCompare)) Then
                    If InStr(2, er(v), "<table") Then
                        'Local Weather Special result...
                        r.Position = 1
                        r.Title = "Local Weather Report"
                        r.Text = "Local Weather Report"
                        r.URL = "N/A"
                        Results.Add(r)
                        v += 1
                        r = New SearchEngineResult
                    End If
                End If

                ' Special blocks get a placeholder entry with URL "N/A" and the raw fragment index
                ' as Position, not offset by StartingResult.
                If InStr(1, er(v), "product_result_group", vbTextCompare) Then
                    'Product result...
                    r.Position = v
                    r.Title = "Product Results"
                    r.Text = "Product Results"
                    r.URL = "N/A"
                    Results.Add(r)
                ElseIf InStr(1, er(v), "http://maps.google.com", vbTextCompare) Then
                    'Maps result...
                    r.Position = v
                    r.Title = "Maps Result"
                    r.Text = "Maps Result"
                    r.URL = "N/A"
                    Results.Add(r)
                ElseIf InStr(1, er(v), "<div class=rbt>", vbTextCompare) Then
                    'Scores result...
                    r.Position = v
                    r.Title = "Scores Result"
                    r.Text = "Scores Result"
                    r.URL = "N/A"
                    Results.Add(r)
                ElseIf InStr(1, er(v), "<div class=med>See results", vbTextCompare) Then
                    'Alternate results
                    r.Position = v
                    r.Title = "Alternate Results"
                    r.Text = "Alternate Results"
                    r.URL = "N/A"
                    Results.Add(r)
                Else

                    s = StringFromTo(er(v), "href=""", """", False, False)
                    s = Replace(s, """", "")
                    ' A relative href is a redirect link, so the target is taken from its q=
                    ' parameter up to "&amp;sa=".
                    If Left(s, 1) = "/" Then
                        s = StringFromTo(er(v), "q=", "&amp;sa=", False, False)
                    End If
                    If s = "" Then
                        s = StringFromTo(er(v), "q=", """", False, False)
                    End If
                    If s = "" Then
                        s = StringFromTo(er(v), "<cite>", "</cite>", False, False)
                        s = StripHTMLTags(s)
                    End If
                    If s = "" Then : ParseErrorDetails = "Unable to Parse Regular Results URL!" : ErrorLog(sHTML, "google") : Return False : End If

                    ' The URL is decoded, "%20" becomes "+", and it is decoded again only if a "%"
                    ' remains. For example, "a%2520b" decodes to "a%20b" and then becomes "a+b",
                    ' with no second decode.
                    s = Web.HttpUtility.UrlDecode(s)
                    s = s.Replace("%20", "+")
                    If s.Contains("%") Then
                        s = Web.HttpUtility.UrlDecode(s)
                    End If

                    r.URL = s

                    ' Resetting s makes the title chain start with its first marker instead of
                    ' reusing the URL.
                    s = ""

                    If s = "" Then : s = StringFromTo(er(v), ")"">", "</a>", False, False) : End If
                    If s = "" Then : s = StringFromTo(er(v), """ >", "</a>", False, False) : End If
                    If s = "" Then : s = StringFromTo(er(v), """>", "</a>", False, False) : End If
                    s = StripHTMLTags(s)

                    If s = "" Then : s = StringFromTo(er(v), "class=l>", "</a>", False, False) : s = StripHTMLTags(s) : End If
                    If s = "" Then : s = StringFromTo(er(v), "class=""r"">", "</a>", False, False) : s = StripHTMLTags(s) : End If

                    ' "> 1" requires "[PDF]" to appear after the first character of the fragment.
                    If s = "" And InStr(1, er(v), "[PDF]", vbTextCompare) > 1 Then : s = "[PDF File]" : End If

                    If s = "" Then : ParseErrorDetails = "Unable to parse regular results Title!" : ErrorLog(sHTML, "google") : Return False : End If
                    r.Title = s
                    ' Positions continue across pages: StartingResult 11 and fragment 3 give 13.
                    If StartingResult > 1 Then
                        r.Position = v + StartingResult - 1
                    Else
                        r.Position = v
                    End If
                    s = StringFromTo(er(v), "<div class=""s"">", "<br><cite>", False, False)

                    If s = "" Then : s = StringFromTo(er(v), "<td class=j><font size=-1>", "<br><span class=a>", False, False) : End If
                    ' Drops everything up to and including the first ">", which closes the class
                    ' attribute's tag. When there is no ">", InStr gives 0 and the whole string is
                    ' kept.
                    If s = "" Then : s = StringFromTo(er(v), "<div class=""s", "<br><cite>", True, False) : s = Right(s, Len(s) - InStr(1, s, ">", vbTextCompare)) : End If

                    s = StripHTMLTags(s)

                    If s = "" Then : s = "(No Description)" : End If
                    r.Text = s
                    s = StringFromTo(er(v), "<span class=a>", "</span>", False, False)

                    ' Removes the first nested span from the URL line before it is split.
                    s = Replace(s, StringFromTo(s, "<span", "</span>", False, False), "")
                    Dim bits() As String, x As Long
                    ' Only the first dash-separated piece containing a comma is examined. A piece
                    ' without a period is tried as a date, and a failed CDate is ignored, leaving
                    ' UpdatedDate unset; a piece with a period ends the search with no date.
                    bits = Split(s, "-")
                    For x = 0 To UBound(bits)
                        If InStr(1, bits(x), ",", vbTextCompare) Then
                            If InStr(1, bits(x), ".", vbTextCompare) < 1 Then
                                On Error Resume Next
                                r.UpdatedDate = CDate(Trim(bits(x)))
                                On Error GoTo 0
                                Exit For
                            Else
                                Exit For
                            End If
                        End If
                    Next
                    Results.Add(r)
                End If
            Next
        Else
            TotalResults = 0
        End If
        ' Clearing here also erases the non-fatal messages set for the total or starting count.
        ParseErrorDetails = ""
        Return True
    End Function
End Class
