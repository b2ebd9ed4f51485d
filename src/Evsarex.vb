' Holds a lazily created shared Reporter and string helpers for pulling text out of HTML. One cuts
' text between two markers, one strips tags and a few entities, and one decodes a few entities.
Imports System.Text.RegularExpressions

Public Module Evsarex

    Private m_report As Reporter

    Public ReadOnly Property Report() As Reporter
        Get
            If m_report Is Nothing Then
                m_report = New Reporter
            End If
            Return m_report
        End Get
    End Property

    ''' <summary>
    ''' Finds the first FromText, then the first ToText after it, and returns what lies between,
    ''' with or without FromText. ToText is never included, and a missing marker gives an empty
    ''' string.
    ''' </summary>
    Public Function StringFromTo(ByVal InText As String, _
                               ByVal FromText As String, ByVal ToText As String, _
                               Optional ByVal IncludeFromText As Boolean = True, _
                               Optional ByVal CaseSensitive As Boolean = False) _
                               As Object


        Dim lFromToID As Integer
        Dim lToID As Integer
        Dim sC As String
        sC = InText

        ' The search uses lowercased copies, but slicing uses InText, so the result keeps its
        ' original case.
        If CaseSensitive = False Then
            sC = LCase(sC)
            FromText = LCase(FromText)
            ToText = LCase(ToText)
        End If

        lFromToID = InStr(1, sC, FromText)
        If lFromToID = 0 Then Return ""

        lToID = InStr(lFromToID + Len(FromText), sC, ToText)
        If lToID = 0 Then Return ""

        ' Example: InText "aXbYc", FromText "x" and ToText "y" give positions 2 and 4, so the
        ' result is "Xb", or "b" without FromText.
        If IncludeFromText = True Then
            Return Mid(InText, lFromToID, lToID - lFromToID)
        Else
            Return Mid(InText, lFromToID + Len(FromText), (lToID - lFromToID - Len(FromText)))
        End If


    End Function

    Public Function StripHTMLTags(ByVal sText As String) As String

        ' Runs before the bare-tag replace so that a break already followed by a line end doesn't
        ' become two.
        sText = Replace(sText, "<br>" & vbCrLf, vbCrLf, , , vbTextCompare)
        sText = Replace(sText, "<br>", vbCrLf, , , vbTextCompare)
        sText = Replace(sText, "&nbsp;", " ", , , vbTextCompare)
        sText = Replace(sText, "&amp;", " and ", , , vbTextCompare)
        ' The VB Replace calls return Nothing for empty input, and Regex.Replace would reject
        ' that.
        If sText Is Nothing Then Return ""
        ' The lazy match removes each tag up to its first '>', so "<b>hi</b>" becomes "hi".
        sText = Regex.Replace(sText, "<.+?>", "")

        Return Trim(sText)

    End Function

    Public Function ReplaceExtendedChars(ByVal sText As String) As String

        ' Unlike StripHTMLTags, "&amp;" becomes "&" here.
        sText = Replace(sText, "&amp;", "&", , , vbTextCompare)
        ' Runs after &amp; decoding, so "&amp;#39;" also ends up as an apostrophe.
        sText = Replace(sText, "&#39;", "'", , , vbTextCompare)
        sText = Replace(sText, "&nbsp;", " ", , , vbTextCompare)
        sText = Replace(sText, "&quot;", Chr(34), , , vbTextCompare)

        ReplaceExtendedChars = Trim(sText)

    End Function

End Module
