' Builds a 60-wide "PR" grid column whose cells each show a centred TextBlock bound to the
' PageRank property of that row's item.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Data

Namespace Extensions
    Public Class GridViewColumnBuilder

        Shared column As GridViewColumn

        Public Shared Function CreatePageRankColumn() As GridViewColumn
            Dim column = New GridViewColumn With {.Width = 60, .Header = "PR"}
            Dim cellTemplate = New DataTemplate()
            ' WPF creates a fresh TextBlock from this factory for every row, so each cell binds to
            ' its own row's data.
            Dim factory = New FrameworkElementFactory(GetType(TextBlock))
            factory.SetBinding(TextBlock.TextProperty, New Binding("PageRank"))
            factory.SetValue(TextBlock.HorizontalAlignmentProperty, HorizontalAlignment.Center)
            cellTemplate.VisualTree = factory
            column.CellTemplate = cellTemplate
            Return column
        End Function


    End Class
End Namespace
