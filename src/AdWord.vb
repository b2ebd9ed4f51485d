''' <summary>
''' Base Class for ads on ad sites.
''' </summary>
Public Class AdWord
    Implements IEquatable(Of AdWord)

#Region "Private Vars"
    Private m_Title As String
    Private m_TextLine1 As String
    Private m_TextLine2 As String
    Private m_URLLine As String
    Private m_DestinationURL As String
    Private m_LocalInfo As String
    Private m_Position As Long
    ''' <summary>
    ''' Starts as False for every new ad until a caller marks it printed.
    ''' </summary>
    Private m_printed As Boolean = False

#End Region

#Region "Properties"

    ''' <summary>
    ''' Ad Title of the AdWord
    ''' </summary>
    Property Title() As String
        Get
            Return m_Title
        End Get
        Set(ByVal Value As String)
            m_Title = Value
        End Set
    End Property
    ''' <summary>
    ''' Top line of ad text, top left of a google ad.
    ''' </summary>
    Property TextLine1() As String
        Get
            Return m_TextLine1
        End Get
        Set(ByVal Value As String)
            m_TextLine1 = Value
        End Set
    End Property
    ''' <summary>
    ''' Second line of ad text. Google Ad first line of text on the right.
    ''' </summary>
    Property TextLine2() As String
        Get
            Return m_TextLine2
        End Get
        Set(ByVal Value As String)
            m_TextLine2 = Value
        End Set
    End Property
    ''' <summary>
    ''' Url to the site displayed in the ad.
    ''' </summary>
    Property URLLine() As String
        Get
            Return m_URLLine
        End Get
        Set(ByVal Value As String)
            m_URLLine = Value
        End Set
    End Property
    ''' <summary>
    ''' Destination URL for the ad (for the case of Google: clicking on it will take you to this page)
    ''' </summary>
    Property DestinationURL() As String
        Get
            Return m_DestinationURL
        End Get
        Set(ByVal Value As String)
            m_DestinationURL = Value
        End Set
    End Property
    ''' <summary>
    ''' This is the second line of the body of a google ad.
    ''' </summary>
    Property LocalInfo() As String
        Get
            Return m_LocalInfo
        End Get
        Set(ByVal Value As String)
            m_LocalInfo = Value
        End Set
    End Property
    ''' <summary>
    ''' Position relative to the entire page (picking the line number count as the positon).
    ''' </summary>
    Property Position() As Long
        Get
            Return m_Position
        End Get
        Set(ByVal Value As Long)
            m_Position = Value
        End Set
    End Property
    ''' <summary>
    ''' Local Bool just to tag an ad if it was printed.
    ''' </summary>
    Property Printed() As Boolean
        Get
            Return m_printed
        End Get
        Set(ByVal Value As Boolean)
            m_printed = Value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Two ads are equal when their URLLine matches, whatever their title, text or position. VB
    ''' string comparison treats Nothing as empty, so an ad without a URLLine equals one with an
    ''' empty URLLine. Passing Nothing as obj throws. List Contains and IndexOf use this method
    ''' through IEquatable, while hashed collections also call GetHashCode, which is not overridden
    ''' here.
    ''' </summary>
    Public Overloads Function Equals(ByVal obj As AdWord) As Boolean Implements System.IEquatable(Of AdWord).Equals

        If Me.URLLine = obj.URLLine Then
            Return True
        Else
            Return False
        End If

    End Function
End Class
