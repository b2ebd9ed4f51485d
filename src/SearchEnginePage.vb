' Defines a base type for a parsed search-engine results page, plus plain records for the entries
' it holds. A subclass supplies ParseFromHTML, which takes the page HTML and an ad count and
' returns a Boolean. The page's term, totals, date, results, ads and ad words can be replaced only
' through protected setters; only Processed can be set from outside. ErrorLog lets a subclass save
' page HTML to a per-application log file under the roaming application-data folder and record a
' message in ParseErrorDetails.
Imports System.IO

Public MustInherit Class SearchEnginePage
    Private m_SearchTerm As String
    Private m_TotalResults As Double
    Private m_StartingResult As Double
    ''' <summary>
    ''' This list starts out empty, while m_PageAds and m_AdWords stay Nothing until a subclass
    ''' assigns them.
    ''' </summary>
    Private m_Results As New List(Of SearchEngineResult)
    Private m_DataDate As DateTime
    Private m_ParseErrorDetails As String
    ''' <summary>
    ''' This class neither reads nor changes the flag after it is initialised; it has a public
    ''' setter.
    ''' </summary>
    Private m_processed As Boolean = False
    Private m_PageAds As List(Of PageAd)
    Private m_AdWords As List(Of AdWord)

    Public Property Processed() As Boolean
        Get
            Return m_processed
        End Get
        Set(ByVal value As Boolean)
            m_processed = value
        End Set
    End Property

    Public Property SearchTerm() As String
        Get
            Return m_SearchTerm
        End Get
        Protected Set(ByVal value As String)
            m_SearchTerm = value
        End Set
    End Property

    Public Property TotalResults() As Double
        Get
            Return m_TotalResults
        End Get
        Protected Set(ByVal value As Double)
            m_TotalResults = value
        End Set
    End Property

    Public Property StartingResult() As Double
        Get
            Return m_StartingResult
        End Get
        Protected Set(ByVal value As Double)
            m_StartingResult = value
        End Set
    End Property

    Public Property PageAds() As List(Of PageAd)
        Get
            Return m_PageAds
        End Get
        Protected Set(ByVal value As List(Of PageAd))
            m_PageAds = value
        End Set
    End Property

    Public Property AdWords() As List(Of AdWord)
        Get
            Return m_AdWords
        End Get
        Protected Set(ByVal value As List(Of AdWord))
            m_AdWords = value
        End Set
    End Property

    Public Property Results() As List(Of SearchEngineResult)
        Get
            Return m_Results
        End Get
        Protected Set(ByVal value As List(Of SearchEngineResult))
            m_Results = value
        End Set
    End Property

    Public Property DataDate() As DateTime
        Get
            Return m_DataDate
        End Get
        Protected Set(ByVal value As DateTime)
            m_DataDate = value
        End Set
    End Property


    Public Property ParseErrorDetails() As String
        Get
            Return m_ParseErrorDetails
        End Get
        Protected Set(ByVal value As String)
            m_ParseErrorDetails = value
        End Set
    End Property

    ''' <summary>
    ''' Writes the HTML to a file named engine + "parse.log" only when the HTML looks complete;
    ''' otherwise it records "Incomplete HTML". The file sits in a folder named after the entry
    ''' assembly, which is created when missing.
    ''' </summary>
    Protected Sub ErrorLog(ByVal sHTML As String, ByVal engine As String)
        ' InStr is 1-based, case-insensitive with CompareMethod.Text, and returns 0 when the tag
        ' is absent, so the closing tag must appear after the first character.
        If InStr(1, sHTML, "</html>", CompareMethod.Text) > 1 Then
            If Not Directory.Exists(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\" + Reflection.Assembly.GetEntryAssembly().GetName().Name + "\") Then
                Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\" + Reflection.Assembly.GetEntryAssembly().GetName().Name + "\")
            End If
            ' This StreamWriter constructor overwrites any earlier log for the same engine instead
            ' of appending to it.
            Dim outFile As New StreamWriter(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\" + Reflection.Assembly.GetEntryAssembly().GetName().Name + "\" + engine + "parse.log")
            outFile.Write(sHTML)
            outFile.Close()
        Else 'Incomplete HTML
            ParseErrorDetails = "Incomplete HTML"
        End If
        ' When the VB Err object holds a positive number, this message replaces any earlier one.
        ' For example, engine "A" gives "ParseAPage() Error -> ", then the description and the log
        ' path.
        If Err.Number > 0 Then
            ParseErrorDetails = "Parse" + engine + "Page() Error -> " & Err.Description & " -> " & Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\" + Reflection.Assembly.GetEntryAssembly().GetName().Name + "\" + engine + "parse.log"
        End If
    End Sub

    ''' <summary>
    ''' This is the one member a subclass must supply, and the protected setters above are how its
    ''' parse can publish what it finds.
    ''' </summary>
    Public MustOverride Function ParseFromHTML(ByVal sHTML As String, ByVal adcount As Integer) As Boolean
End Class

''' <summary>
''' A plain record for one result; nothing here validates or orders Position.
''' </summary>
Public Class SearchEngineResult
    Public Property Title() As String
    Public Property Text() As String
    Public Property URL() As String
    Public Property UpdatedDate() As Date
    Public Property Position() As Long
End Class

Public Class Keyword
    Public Property Keyword() As String
    ''' <summary>
    ''' Returning Keyword makes lists and text displays of a Keyword show that value.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Keyword
    End Function
End Class

''' <summary>
''' A record for one advertisement, keeping the shown URL line separate from DestinationURL.
''' </summary>
Public Class PageAd
    Public Property Title() As String
    Public Property Text() As String
    Public Property URLLine() As String
    Public Property DestinationURL() As String
    Public Property Position() As Long
End Class
