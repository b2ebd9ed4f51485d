''' <summary>
''' A status panel for a keyword-and-URL inspection run. Setting KeywordsLeft or UrlsInspected
''' stores the count and rewrites its label at once, while CurrentState reads and writes the task
''' label directly. After load, a timer animates a row of dots. Stop hides the counters and raises
''' StopRequest for the owner to act on; becoming visible again restores them, so one instance can
''' serve several runs.
''' </summary>
Public Class Processing


    'Private, working members:
    Private m_progressCounter As Integer = 0
    Private m_keywordsLeft As Integer = 0
    Private m_urls As Integer = 0


    'Events:
    Event StopRequest(sender As Object, e As EventArgs)


    'Properties:
    Public Property KeywordsLeft() As Integer
        Get
            Return m_keywordsLeft
        End Get
        Set(ByVal value As Integer)
            m_keywordsLeft = value
            Me.lblKeywords.Text = String.Format("Keywords Left to Inspect: {0}", m_keywordsLeft)
        End Set
    End Property


    Public Property UrlsInspected() As Integer
        Get
            Return m_urls
        End Get
        Set(ByVal value As Integer)
            m_urls = value
            Me.lblUrls.Text = String.Format("URLs Inspected So Far: {0}", m_urls)
        End Set
    End Property


    Public Property CurrentState() As String
        Get
            Return Me.lblTask.Text
        End Get
        Set(ByVal value As String)
            Me.lblTask.Text = value
        End Set
    End Property


    'Events:
    Private Sub Processing_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.tmrProgressUpdate.Start()
    End Sub


    Private Sub tmrProgressUpdate_Tick(sender As Object, e As EventArgs) Handles tmrProgressUpdate.Tick
        Dim progress As New System.Text.StringBuilder(". . . . . . .")
        ' Each tick starts from a full row of dots at even indices 0 to 12 and blanks the one at
        ' the counter, so a single gap walks along the row.
        progress.Chars(m_progressCounter) = " "c
        m_progressCounter += 2
        ' From 12 the counter becomes 14, past the length of 13, and wraps to 0; even steps never
        ' land on 13, so the index stays in range.
        If m_progressCounter > progress.Length Then m_progressCounter = 0
        progress.Chars(m_progressCounter) = "."c
        lblProgress.Text = progress.ToString
    End Sub


    Private Sub btnStop_Click(sender As Object, e As EventArgs) Handles btnStop.Click
        Me.btnStop.Enabled = False
        Me.lblKeywords.Visible = False
        Me.lblUrls.Visible = False
        Me.lblProgress.Visible = False
        Me.lblTask.Text = "Stopping Collection..."
        ' The panel only changes its own display here; halting the work is left to the StopRequest
        ' handler.
        RaiseEvent StopRequest(Me, e)
    End Sub

    Private Sub Processing_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' Shown again for a new search, the control undoes what a stop did to it.
        If Me.Visible Then
            Me.btnStop.Enabled = True
            Me.lblKeywords.Visible = True
            Me.lblUrls.Visible = True
            Me.lblProgress.Visible = True
            Me.lblTask.Text = "Inspection In Progress..."
        End If
    End Sub
End Class
