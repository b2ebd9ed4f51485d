' Shows the entries collected in Evsarex.Report in a rich text box, colouring and styling each
' one, and lets the user save the result as RTF or print it across several pages. Reporter builds
' those entries, adding line breaks and expanding a lone dash into a separator. Printing relies on
' BeginPrint resetting checkPrint before PrintPage advances it page by page.
Imports System.Drawing.Printing

Public Class Report
    Private WithEvents m_printDoc As New System.Drawing.Printing.PrintDocument
    ''' <summary>
    ''' Index of the next character to print, kept between PrintPage calls so each page resumes
    ''' where the previous one stopped.
    ''' </summary>
    Dim checkPrint As Integer

    Private Sub Report_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        For Each entry In Evsarex.Report.Entries
            ' For example, with 10 characters already shown and a 5-character entry, the range
            ' selected is start 10 with length 5.
            Dim start = RichTextBox1.TextLength
            RichTextBox1.AppendText(entry.Text)
            Dim [end] = RichTextBox1.TextLength
            RichTextBox1.Select(start, [end] - start)
            RichTextBox1.SelectionColor = entry.Color
            ' Keeps the current family and size and changes only the style, applied to the
            ' selected range alone.
            Dim entryFont As New Font(RichTextBox1.SelectionFont.FontFamily, RichTextBox1.SelectionFont.Size, entry.FontStyle)
            RichTextBox1.SelectionFont = entryFont
        Next
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim sfd As New SaveFileDialog
        sfd.Filter = "Rich Text Format (RTF) | *.rtf"
        If sfd.ShowDialog = DialogResult.OK Then
            RichTextBox1.SaveFile(sfd.FileName)
        End If
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        Dim pd As New PrintDialog
        pd.Document = m_printDoc
        If pd.ShowDialog = DialogResult.OK Then
            m_printDoc.Print()
        End If
    End Sub

    Private Sub m_printDoc_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles m_printDoc.BeginPrint
        ' Without this reset, a second print job would start at the end of the previous one and
        ' print nothing.
        checkPrint = 0
    End Sub

    Private Sub m_printDoc_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles m_printDoc.PrintPage
        ' Print the content of the RichTextBox. Store the last character printed.
        checkPrint = RichTextBox1.Print(checkPrint, RichTextBox1.TextLength, e)

        ' Check for more pages
        If checkPrint < RichTextBox1.TextLength Then
            ' For example, with 5000 characters and 2000 fitting on the first page, checkPrint
            ' becomes 2000, so another page is requested.
            e.HasMorePages = True
            Return
        End If
        e.HasMorePages = False
    End Sub

    Private Sub btnView_Click(sender As Object, e As EventArgs) Handles btnView.Click
        ' Empties the shared entries so the next report does not repeat this one.
        Evsarex.Report.Clear()
        Me.Close()
    End Sub
End Class

Public Class Reporter
    Public Property Entries As IList(Of ReportEntry) = New List(Of ReportEntry)

    Public Sub AddEntry(text As String, color As Color, Optional style As FontStyle = FontStyle.Regular, Optional lineFeed As Boolean = True)
        Dim entry As New ReportEntry With {.Color = color, _
                                           .FontStyle = style, _
                                           .Text = text}
        ' A lone "-" is widened into a 150-dash separator line.
        If entry.Text = "-" Then
            entry.Text = New String("-"c, 150)
        End If
        If lineFeed Then
            entry.Text &= Environment.NewLine
        End If
        Entries.Add(entry)
    End Sub

    ''' <summary>
    ''' Same as the overload above, with black as the colour.
    ''' </summary>
    Public Sub AddEntry(text As String, Optional style As FontStyle = FontStyle.Regular, Optional lineFeed As Boolean = True)
        Call AddEntry(text, Color.Black, style, lineFeed)
    End Sub

    Public Sub Clear()
        Entries.Clear()
    End Sub
End Class
Public Class ReportEntry
    Public Property Color As Color
    Public Property FontStyle As FontStyle
    Public Property Text As String
End Class
