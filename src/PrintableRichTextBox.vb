Imports System.Drawing.Printing

''' <summary>
''' RichTextBox that can draw its text onto printed pages, one page per call to Print.
''' </summary>
Public Class PrintableRichTextBox
    Inherits RichTextBox

    ''' <summary>
    ''' Draws the text from charFrom up to charTo within the page's margin bounds and returns the
    ''' index after the last character that fit, where the next page starts.
    ''' </summary>
    Public Function Print(ByVal charFrom As Integer, ByVal charTo As Integer, ByVal e As PrintPageEventArgs) As Integer
        Dim pageText As String = Me.Text.Substring(charFrom, charTo - charFrom)
        Dim charsFitted, linesFilled As Integer
        e.Graphics.MeasureString(pageText, Me.Font, e.MarginBounds.Size, StringFormat.GenericDefault, charsFitted, linesFilled)
        e.Graphics.DrawString(pageText.Substring(0, charsFitted), Me.Font, Brushes.Black, e.MarginBounds, StringFormat.GenericDefault)
        Return charFrom + charsFitted
    End Function

End Class
