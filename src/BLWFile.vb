' Saves and loads a project's link sites and search keywords as an XML file, and exports the sites
' as a CSV file or an HTML report table. Each writer walks the given list in order and emits one
' record per site. LoadXML rebuilds a ProjectData from the same element and attribute names that
' SaveXML writes, so the two must stay matched. Status values travel as text labels through the
' converter pair at the bottom, and the save routines show file errors in a message box instead of
' returning them.
Imports System.Xml
Imports System.IO


Public Module BLWFile

    ''' <summary>
    ''' Builds the whole document in memory before anything is written. With empty lists the file
    ''' still gets the declaration and an empty root element.
    ''' </summary>
    Public Sub SaveXML(ByVal fileName As String, ByVal sites As IList(Of LinkSite), ByVal keywords As IList(Of Keyword))

        Dim xmlDoc As New XmlDocument
        Dim root As XmlElement = xmlDoc.CreateElement("BacklinksWarriorProject")

        Dim pi As XmlDeclaration = xmlDoc.CreateXmlDeclaration("1.0", "UTF-8", "yes")


        ' The declaration is appended before the root so it becomes the first node of the
        ' document.
        xmlDoc.AppendChild(pi)
        xmlDoc.AppendChild(root)

        For Each site As LinkSite In sites
            Dim linkSiteElement As XmlElement = xmlDoc.CreateElement("LinkSite")
            linkSiteElement.SetAttribute("Details", site.Notes)
            linkSiteElement.SetAttribute("Keyword", site.Keyword)
            linkSiteElement.SetAttribute("PageRank", site.PageRank)
            ' Status is stored as the label from LinkSiteStatusToString, and
            ' ParseLinkSiteStatusEnum maps those labels back, so the two must change together.
            linkSiteElement.SetAttribute("Status", LinkSiteStatusToString(site.Status))
            linkSiteElement.SetAttribute("URL", site.PageUrl)
            root.AppendChild(linkSiteElement)
        Next

        For Each term As Keyword In keywords
            Dim keywordElement As XmlElement = xmlDoc.CreateElement("SearchTerm")
            keywordElement.SetAttribute("Keyword", term.Keyword)
            ' Every search term gets the same fixed ExcludeNoFollows and MaxResults values; only
            ' the keyword text comes from the Keyword object.
            keywordElement.SetAttribute("ExcludeNoFollows", "True")
            keywordElement.SetAttribute("MaxResults", "100")
            root.AppendChild(keywordElement)
        Next

        ' A failed save is shown in a message box and swallowed, so the caller cannot tell it from
        ' success.
        Try
            xmlDoc.Save(fileName)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Unable to save file.")
        End Try
    End Sub

    ''' <summary>
    ''' Errors from XDocument.Load are not caught here and reach the caller. Descendants matches
    ''' LinkSite and SearchTerm elements at any depth, not only directly under the root.
    ''' </summary>
    Public Function LoadXML(ByVal fileName As String) As ProjectData

        Dim doc As XDocument = XDocument.Load(fileName)

        Dim linkSites As IEnumerable(Of LinkSite) = From site As XElement In doc.Descendants("LinkSite") _
                                                    Select New LinkSite With {.Notes = site.Attribute("Details"), .Keyword = site.Attribute("Keyword"), _
                                                                              .PageRank = site.Attribute("PageRank"), .Status = ParseLinkSiteStatusEnum(site.Attribute("Status")), _
                                                                              .PageUrl = site.Attribute("URL")}

        Dim keywords As IEnumerable(Of Keyword) = From key As XElement In doc.Descendants("SearchTerm") _
                                                    Select New Keyword With {.Keyword = key.Attribute("Keyword")}

        ' The queries are deferred; ToList runs each one once, so the returned lists hold their
        ' own LinkSite and Keyword objects.
        Return New ProjectData With {.Sites = linkSites.ToList, .Keywords = keywords.ToList}

    End Function

    Public Sub SaveCSV(ByVal fileName As String, ByVal sites As IList(Of LinkSite))

        ' Only IOException is caught; other exceptions from opening or writing the file reach the
        ' caller.
        Try
            Using writer As New StreamWriter(fileName)
                writer.WriteLine("Status,Keyword,URL,Notes")
                For Each site In sites
                    ' Status labels go in unquoted because the converter's labels hold no comma or
                    ' quote, while the other three fields pass through CsvField.
                    writer.WriteLine("{0},{1},{2},{3}", LinkSiteStatusToString(site.Status), CsvField(site.Keyword), CsvField(site.PageUrl), CsvField(site.Notes))
                Next
                writer.Flush()
                writer.Close()
            End Using
        Catch ex As IOException
            MessageBox.Show(ex.Message, "Unable to save file")
        End Try


    End Sub

    Public Sub SaveHTML(ByVal fileName As String, ByVal sites As IList(Of LinkSite))

        Try
            Using writer As New StreamWriter(fileName)
                writer.WriteLine("<html>")
                writer.WriteLine("<head>")
                writer.WriteLine("<title>Backlinks Warrior Report</title>")
                writer.WriteLine("</head>")
                writer.WriteLine("<body>")

                writer.WriteLine("<p align=""center""><font face=""Verdana"" size=""2"">Backlinks Warrior Report<br>")
                ' The timestamp comes from the local clock: month without padding, two-digit day,
                ' and 12-hour time with an AM/PM marker.
                writer.WriteLine(String.Format("{0:M/dd/yyyy h:mm:ss tt}</font></p>", DateTime.Now))
                writer.WriteLine("<div align=""center"">")
                writer.WriteLine("<center>")
                writer.WriteLine("<table border=""1"" cellspacing=""1"" style=""border-collapse: collapse"" bordercolor=""#111111"" width=""95%"" id=""AutoNumber1"">")
                writer.WriteLine("<tr>")
                writer.WriteLine("<td width=""20%"" bgcolor=""#0099FF""><b><font face=""Verdana"" size=""2"">Status</font></b></td>")
                writer.WriteLine("<td width=""20%"" align=""center"" bgcolor=""#0099FF""><b>")
                writer.WriteLine("<font face=""Verdana"" size=""2"">Keyword</font></b></td>")
                writer.WriteLine("<td width=""20%"" align=""center"" bgcolor=""#0099FF""><b>")
                writer.WriteLine("<font face=""Verdana"" size=""2"">URL</font></b></td>")
                writer.WriteLine("<td width=""20%"" align=""center"" bgcolor=""#0099FF""><b>")
                writer.WriteLine("<font face=""Verdana"" size=""2"">Notes</font></b></td>")
                writer.WriteLine("</tr>")

                For Each site In sites
                    writer.WriteLine("<tr>")
                    ' The status label is written as is because it is one of the fixed labels; the
                    ' user-entered fields below are HTML-encoded.
                    writer.WriteLine(String.Format("<td width=""20%""><font face=""Verdana"" size=""2"">{0}</font></td>", LinkSiteStatusToString(site.Status)))
                    writer.WriteLine(String.Format("<td width=""20%"" align=""center""><font face=""Verdana"" size=""2"">{0}</font></td>", Web.HttpUtility.HtmlEncode(site.Keyword)))
                    ' The encoded URL serves as both the link target and its visible text, so a
                    ' quote inside it cannot end the href attribute early.
                    writer.WriteLine(String.Format("<td width=""20%"" align=""center""><font face=""Verdana"" size=""2""><a href=""{0}"">{0}</a></font></td>", Web.HttpUtility.HtmlEncode(site.PageUrl)))
                    writer.WriteLine(String.Format("<td width=""20%"" align=""center""><font face=""Verdana"" size=""2"">{0}</font></td>", Web.HttpUtility.HtmlEncode(site.Notes)))
                    writer.WriteLine("</tr>")
                Next

                writer.WriteLine("</table>")
                writer.WriteLine("</center>")
                writer.WriteLine("</div>")
                writer.WriteLine("</body>")
                writer.WriteLine("</html>")

                writer.Flush()
                writer.Close()
            End Using
        Catch ex As IOException
            MessageBox.Show(ex.Message, "Unable to save file")
        End Try

    End Sub

    ''' <summary>
    ''' Quotes a CSV field that holds a comma, quote or line break, doubling its quotes.
    ''' </summary>
    Private Function CsvField(ByVal s As String) As String
        ' Nothing and plain text come back unchanged, and String.Format writes a Nothing field as
        ' an empty cell.
        If s Is Nothing OrElse s.IndexOfAny({","c, """"c, ControlChars.Cr, ControlChars.Lf}) < 0 Then Return s
        ' Example: a"b becomes "a""b", with the inner quote doubled and the whole value wrapped in
        ' quotes.
        Return """" & s.Replace("""", """""") & """"
    End Function

    Private Function ParseLinkSiteStatusEnum(ByVal s As String) As LinkSiteStatus

        Try
            ' Enum names are tried first, ignoring case. If that fails, the labels written by
            ' LinkSiteStatusToString are mapped, and anything else, including Nothing, becomes
            ' New.
            Return CType([Enum].Parse(GetType(LinkSiteStatus), s, True), LinkSiteStatus)
        Catch ex As Exception
            ' "Left Comment" contains a space, so it can never parse as an enum name and is always
            ' mapped back to Added here.
            Select Case s
                Case "Left Comment"
                    Return LinkSiteStatus.Added
                Case "Ignore"
                    Return LinkSiteStatus.Ignored
                Case Else
                    Return LinkSiteStatus.New
            End Select

        End Try


    End Function

    ''' <summary>
    ''' Any value other than Added or Ignored, including an undefined number, is written as "New",
    ''' so a save and load keeps only these three states.
    ''' </summary>
    Private Function LinkSiteStatusToString(ByVal l As LinkSiteStatus) As String
        Select Case l
            Case LinkSiteStatus.Added
                Return "Left Comment"
            Case LinkSiteStatus.Ignored
                Return "Ignore"
            Case LinkSiteStatus.New
                Return "New"
            Case Else
                Return "New"

        End Select

    End Function

End Module
