Imports System.ComponentModel

''' <summary>
''' The project window: lists the project's pages, lets the user mark them and keep notes, saves
''' and exports the project, and runs the searches.
''' </summary>
Public Class MainForm

    ''' <summary>
    ''' The same filter is used for opening a project and for asking a file name on the first save.
    ''' </summary>
    Private Const ProjectFilter As String = "Backlinks Warrior Project (*.blw)|*.blw"

    ''' <summary>
    ''' SetProject replaces this list for every new or opened project. RunSearch hands the current
    ''' instance to the crawler, so results land in the list the grid shows.
    ''' </summary>
    Private m_sites As New BindingList(Of LinkSite)
    ''' <summary>
    ''' Saved with the project. Add Keywords appends to this list.
    ''' </summary>
    Private m_keywords As New List(Of Keyword)
    ''' <summary>
    ''' Nothing until a project is opened or first saved. While it is Nothing, Save asks for a name.
    ''' </summary>
    Private m_fileName As String
    ''' <summary>
    ''' WithEvents makes the Handles clauses follow each reassignment in RunSearch, so only the
    ''' latest crawler's events are handled.
    ''' </summary>
    Private WithEvents m_crawler As Crawler
    ''' <summary>
    ''' Once set, the status text is no longer overwritten. RunSearch clears it for the next run.
    ''' </summary>
    Private m_stopping As Boolean

    ''' <summary>
    ''' Splits the text entered on commas into keywords, each trimmed, leaving out blank ones.
    ''' </summary>
    Public Shared Function ParseKeywords(ByVal text As String) As List(Of Keyword)
        ' For example, " dog training, ,cats ," gives "dog training" and "cats". Input with only
        ' blanks gives an empty list.
        Return (From k In Split(text, ",") Where Trim(k) <> "" Select New Keyword With {.Keyword = Trim(k)}).ToList
    End Function

    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This first binding shows an empty list. SetProject later swaps the data source.
        SitesBindingSource.DataSource = m_sites
        ' Bound once the binding source has its list, so that the columns find their properties.
        SitesGrid.DataSource = SitesBindingSource
    End Sub

    Private Sub MainForm_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Runs on Shown, so the start menu opens over a window that is already visible.
        ShowMenu()
    End Sub

    ''' <summary>
    ''' Shows the start menu until a project is started or opened; Exit closes the program.
    ''' </summary>
    Private Sub ShowMenu()
        ' NewProject and OpenProject return False when the user cancels, which reopens the menu.
        ' Any result other than Yes or No closes the window.
        Do
            Using startMenu As New Menu
                Select Case startMenu.ShowDialog(Me)
                    Case DialogResult.Yes
                        If NewProject() Then Return
                    Case DialogResult.No
                        If OpenProject() Then Return
                    Case Else
                        Me.Close()
                        Return
                End Select
            End Using
        Loop
    End Sub

    ''' <summary>
    ''' Returns an empty list both on Cancel and when only blank keywords were entered, so callers
    ''' check only Count.
    ''' </summary>
    Private Function AskKeywords() As List(Of Keyword)
        Using dialog As New Input("Enter Keywords Separated by Commas", "Enter the keywords to search for, separated by commas:")
            If dialog.ShowDialog(Me) <> DialogResult.OK Then Return New List(Of Keyword)
            Return ParseKeywords(dialog.Value)
        End Using
    End Function

    ''' <summary>
    ''' Returns Nothing when the dialog is cancelled. Every caller tests for Nothing.
    ''' </summary>
    Private Function AskFileName(ByVal filter As String) As String
        Using dialog As New SaveFileDialog With {.Filter = filter}
            If dialog.ShowDialog(Me) = DialogResult.OK Then Return dialog.FileName
        End Using
        Return Nothing
    End Function

    ''' <summary>
    ''' With no keywords, the current project is left untouched. Otherwise the project is replaced,
    ''' given no file name, and searched at once.
    ''' </summary>
    Private Function NewProject() As Boolean
        Dim keywords = AskKeywords()
        If keywords.Count = 0 Then Return False
        SetProject(New List(Of LinkSite), keywords, Nothing)
        RunSearch(keywords)
        Return True
    End Function

    ''' <summary>
    ''' Returns False only on Cancel. An error from LoadProject propagates to the caller.
    ''' </summary>
    Private Function OpenProject() As Boolean
        Using dialog As New OpenFileDialog With {.Filter = ProjectFilter}
            If dialog.ShowDialog(Me) <> DialogResult.OK Then Return False
            LoadProject(dialog.FileName)
        End Using
        Return True
    End Function

    Friend Sub LoadProject(ByVal fileName As String)
        Dim project = BLWFile.LoadXML(fileName)
        SetProject(project.Sites, project.Keywords, fileName)
    End Sub

    ''' <summary>
    ''' Rebinding SitesBindingSource makes the grid show the new list. ToList gives m_keywords its
    ''' own list, so AddRange does not touch the caller's.
    ''' </summary>
    Private Sub SetProject(ByVal sites As IList(Of LinkSite), ByVal keywords As IList(Of Keyword), ByVal fileName As String)
        m_sites = New BindingList(Of LinkSite)(sites)
        m_keywords = keywords.ToList
        m_fileName = fileName
        SitesBindingSource.DataSource = m_sites
    End Sub

    ''' <summary>
    ''' Nothing when the grid is empty or has no current row.
    ''' </summary>
    Private ReadOnly Property SelectedSite() As LinkSite
        Get
            Return TryCast(SitesBindingSource.Current, LinkSite)
        End Get
    End Property

    Private Sub MarkSelected(ByVal status As LinkSiteStatus)
        ' Without a current row, the button does nothing.
        If SelectedSite IsNot Nothing Then SelectedSite.Status = status
    End Sub

    Private Sub LeftCommentButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LeftCommentButton.Click
        MarkSelected(LinkSiteStatus.Added)
    End Sub

    Private Sub IgnoreButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IgnoreButton.Click
        MarkSelected(LinkSiteStatus.Ignored)
    End Sub

    Private Sub MarkNewButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MarkNewButton.Click
        MarkSelected(LinkSiteStatus.New)
    End Sub

    Private Sub NotesButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NotesButton.Click
        Dim site = SelectedSite
        If site Is Nothing Then Return
        Using dialog As New NotesDialog With {.Notes = site.Notes}
            ' Notes change only on OK. Cancel keeps the old text.
            If dialog.ShowDialog(Me) = DialogResult.OK Then site.Notes = dialog.Notes
        End Using
    End Sub

    Private Sub NewProjectMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewProjectMenuItem.Click
        NewProject()
    End Sub

    Private Sub OpenProjectMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenProjectMenuItem.Click
        OpenProject()
    End Sub

    Private Sub SaveProjectMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveProjectMenuItem.Click
        ' If the save dialog is cancelled, m_fileName stays Nothing, so the next Save asks again.
        If m_fileName Is Nothing Then m_fileName = AskFileName(ProjectFilter)
        If m_fileName IsNot Nothing Then BLWFile.SaveXML(m_fileName, m_sites, m_keywords)
    End Sub

    Private Sub ExportCsvMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportCsvMenuItem.Click
        Dim fileName = AskFileName("CSV Files (*.csv)|*.csv")
        If fileName IsNot Nothing Then BLWFile.SaveCSV(fileName, m_sites)
    End Sub

    Private Sub ExportHtmlMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportHtmlMenuItem.Click
        Dim fileName = AskFileName("HTML Files (*.html)|*.html")
        If fileName IsNot Nothing Then BLWFile.SaveHTML(fileName, m_sites)
    End Sub

    Private Sub ExitMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitMenuItem.Click
        Me.Close()
    End Sub

    Private Sub AddKeywordsMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddKeywordsMenuItem.Click
        Dim keywords = AskKeywords()
        If keywords.Count = 0 Then Return
        m_keywords.AddRange(keywords)
        ' Only the new keywords are searched. Their results go into the same m_sites, where URLs
        ' already present count as duplicates.
        RunSearch(keywords)
    End Sub

    Private Sub CustomizeQueriesMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomizeQueriesMenuItem.Click
        Using dialog As New QueriesDialog
            ' The dialog result is ignored. The crawler reads the queries file again at the start
            ' of every run.
            dialog.ShowDialog(Me)
        End Using
    End Sub

    Private Sub AboutMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutMenuItem.Click
        Using dialog As New About
            dialog.ShowDialog(Me)
        End Using
    End Sub

    Private Sub RunSearch(ByVal keywords As IList(Of Keyword))
        m_stopping = False
        ' Disabled so that no new search or project switch happens while the crawler adds to
        ' m_sites. m_crawler_Completed enables it again.
        MenuStrip1.Enabled = False
        Processing1.Visible = True
        Processing1.BringToFront()
        m_crawler = New Crawler(keywords, m_sites)
        ' Start is called on the UI thread, so the crawler captures this thread's context and
        ' raises its events here.
        m_crawler.Start()
    End Sub

    Private Sub Processing1_StopRequest(ByVal sender As Object, ByVal e As EventArgs) Handles Processing1.StopRequest
        m_stopping = True
        ' Processing1 stays visible until Completed. The crawler finishes its current page first.
        m_crawler.RequestStop()
    End Sub

    Private Sub m_crawler_StatusChanged(ByVal sender As Object, ByVal e As CrawlerStatusEventArgs) Handles m_crawler.StatusChanged
        Processing1.KeywordsLeft = e.KeywordsLeft
        Processing1.UrlsInspected = e.UrlsInspected
        ' After a stop request, only the counts keep updating.
        If Not m_stopping Then Processing1.CurrentState = If(e.IsWaiting, "Courtesy Delay...", "Inspection In Progress...")
    End Sub

    Private Sub m_crawler_Completed(ByVal sender As Object, ByVal e As CrawlerCompletedEventArgs) Handles m_crawler.Completed
        Processing1.Visible = False
        MenuStrip1.Enabled = True
        ' The entries are added to Evsarex.Report, which the Report dialog below shows.
        With Evsarex.Report
            .AddEntry("Search Summary", FontStyle.Bold)
            .AddEntry("-")
            .AddEntry("Start Time: " & e.StartTime.ToString)
            .AddEntry("End Time: " & e.EndTime.ToString)
            .AddEntry("URLs Inspected: " & e.TotalUrls)
            .AddEntry("New URLs: " & e.NewUrls)
            .AddEntry("Duplicates: " & e.DuplicateItems)
            ' False keeps the next entry on the same line, so the text reads, for example,
            ' "Outcome: Finished".
            .AddEntry("Outcome: ", FontStyle.Bold, False)
            Select Case e.Status
                Case CrawlerCompletedState.Success
                    .AddEntry("Finished")
                Case CrawlerCompletedState.UserStopped
                    .AddEntry("Stopped by the user")
                Case Else
                    ' Case Else covers Failed. Only QueryLimitExceeded gets its own message.
                    .AddEntry(If(e.ErrorType = CrawlerError.QueryLimitExceeded, "Failed: Google refused the queries (query limit exceeded)", "Failed: unknown error"), Color.Red)
            End Select
        End With
        Using summary As New Report
            summary.ShowDialog(Me)
        End Using
    End Sub

End Class
