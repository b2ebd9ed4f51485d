' Holds one found link page, with its URL, keyword, notes, rank and status, and shows its status
' as an icon in WPF bindings. Each LinkSite setter stores the value and then raises
' PropertyChanged with the property's name, so bound views refresh. The class also serves as its
' own IEqualityComparer, which treats two entries as equal when their PageUrl matches, whatever
' their other fields hold. StatusToIconConverter turns a status into a pack image path for one-way
' binding.
Imports System.ComponentModel

Public Class LinkSite
    Implements IEqualityComparer(Of LinkSite)
    Implements INotifyPropertyChanged

    Public Event PropertyChanged(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs) Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Write these backing fields only through the properties, since writing them directly skips
    ''' the change notification.
    ''' </summary>
    Private _status As LinkSiteStatus
    Private _keyword As String
    Private _pageUrl As String
    Private _notes As String
    Private _pageRank As Integer

    ''' <summary>
    ''' The setter raises PropertyChanged even when the new value equals the old one.
    ''' </summary>
    Public Property Status As LinkSiteStatus
        Get
            Return _status
        End Get
        Set(value As LinkSiteStatus)
            _status = value
            NotifyPropertyChanged("Status")
        End Set
    End Property
    Public Property Keyword As String
        Get
            Return _keyword
        End Get
        Set(value As String)
            _keyword = value
            NotifyPropertyChanged("Keyword")
        End Set
    End Property
    Public Property PageUrl As String
        Get
            Return _pageUrl
        End Get
        Set(value As String)
            _pageUrl = value
            NotifyPropertyChanged("PageUrl")
        End Set
    End Property
    Public Property Notes As String
        Get
            Return _notes
        End Get
        Set(value As String)
            _notes = value
            NotifyPropertyChanged("Notes")
        End Set
    End Property
    Public Property PageRank As Integer
        Get
            Return _pageRank
        End Get
        Set(value As Integer)
            _pageRank = value
            NotifyPropertyChanged("PageRank")
        End Set
    End Property

    ''' <summary>
    ''' Only PageUrl counts, so entries with the same URL but different keywords are equal. VB
    ''' string = treats Nothing and "" as equal, and a null x or y throws.
    ''' </summary>
    Public Overloads Function Equals(x As LinkSite, y As LinkSite) As Boolean Implements IEqualityComparer(Of LinkSite).Equals
        If x.PageUrl = y.PageUrl Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Mapping a null PageUrl to "" gives null and "" the same hash, matching Equals, where they
    ''' compare equal.
    ''' </summary>
    Public Overloads Function GetHashCode(obj As LinkSite) As Integer Implements IEqualityComparer(Of LinkSite).GetHashCode
        Return If(obj.PageUrl, String.Empty).GetHashCode
    End Function

    ''' <summary>
    ''' Callers pass literal names, which must match the property names exactly or bound views will
    ''' not update.
    ''' </summary>
    Private Sub NotifyPropertyChanged(propertyName As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
    End Sub

End Class

Public Class StatusToIconConverter
    Implements System.Windows.Data.IValueConverter
    Public Function Convert(value As Object, targetType As System.Type, parameter As Object, culture As System.Globalization.CultureInfo) As Object Implements System.Windows.Data.IValueConverter.Convert
        ' New, non-status and null values all return Nothing, so no icon is shown.
        If TypeOf value Is LinkSiteStatus Then
            Dim status = CType(value, LinkSiteStatus)
            If status = LinkSiteStatus.Added Then
                Return "pack://application:,,,/Resources/added.png"
            ElseIf status = LinkSiteStatus.Ignored Then
                Return "pack://application:,,,/Resources/ignored.png"
            End If
        End If
        Return Nothing
    End Function
    ''' <summary>
    ''' Only one-way binding is supported.
    ''' </summary>
    Public Function ConvertBack(value As Object, targetType As System.Type, parameter As Object, culture As System.Globalization.CultureInfo) As Object Implements System.Windows.Data.IValueConverter.ConvertBack
        Throw New NotImplementedException()
    End Function
End Class
