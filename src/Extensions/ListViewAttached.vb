' An attached Boolean property that, once set on a ListView, makes the flexible columns of its
' GridView share the list's spare width. Setting the property runs the coerce callback, which
' hooks Loaded and SizeChanged, and both handlers call SetColumnWidths. The first sizing pass
' decides which columns are flexible and records them in the ListView's Tag. Later passes reuse
' that list, because the first pass gives those columns numeric widths and they would otherwise
' look fixed. The sizing logic never reads the property's value itself.
Imports System.Windows
Imports System.Windows.Controls

Namespace Extensions
    Public Class ListViewAttached
        Inherits DependencyObject


        Public Shared Function GetStretch(ByVal obj As DependencyObject) As Boolean
            ' The stored value defaults to True, from the registration metadata.
            Return obj.GetValue(StretchProperty)
        End Function

        Public Shared Sub SetStretch(ByVal obj As DependencyObject, ByVal value As Boolean)
            obj.SetValue(StretchProperty, value)
        End Sub

        ''' <summary>
        ''' The registration has only a coerce callback and no change callback, so coercion is where
        ''' the handlers get attached.
        ''' </summary>
        Public Shared ReadOnly StretchProperty As DependencyProperty = DependencyProperty.RegisterAttached("Stretch", GetType(Boolean), GetType(ListViewAttached), New UIPropertyMetadata(True, Nothing, AddressOf OnCoerceStretch))

        ''' <summary>
        ''' This runs when the value is set. An owner that is not a ListView gets an
        ''' ArgumentException; otherwise the sizing handlers are attached and the value passes
        ''' through unchanged.
        ''' </summary>
        Private Shared Function OnCoerceStretch(ByVal d As DependencyObject, ByVal baseValue As Object) As Object
            Dim lv = TryCast(d, ListView)
            If lv Is Nothing Then
                Throw New ArgumentException("This property may only be used on ListViews")
            End If
            lv.AddHandler(FrameworkElement.LoadedEvent, New RoutedEventHandler(AddressOf lv_loaded))
            lv.AddHandler(FrameworkElement.SizeChangedEvent, New RoutedEventHandler(AddressOf lv_SizeChanged))
            Return baseValue
        End Function

        Private Shared Sub lv_SizeChanged(sender As Object, e As RoutedEventArgs)
            Dim lv As ListView = TryCast(sender, ListView)
            ' Size changes before loading are skipped; lv_loaded runs the first pass.
            If lv.IsLoaded Then
                SetColumnWidths(lv)
            End If
        End Sub

        Private Shared Sub lv_loaded(sender As Object, e As RoutedEventArgs)
            SetColumnWidths(TryCast(sender, ListView))
        End Sub

        Private Shared Sub SetColumnWidths(lv As ListView)
            ' Tag holds the flexible columns found on an earlier pass; Nothing means no pass has
            ' run yet.
            Dim flexcolumns As List(Of GridViewColumn) = TryCast(lv.Tag, List(Of GridViewColumn))

            Dim fixedWidth As Double = 0
            ' A View of Nothing skips sizing entirely and leaves Tag untouched.
            Dim grdview As GridView = CType(lv.View, GridView)
            If grdview IsNot Nothing Then
                If flexcolumns Is Nothing Then
                    flexcolumns = New List(Of GridViewColumn)()
                    For Each column As GridViewColumn In grdview.Columns
                        ' Writing the test as Not (>= 0) makes a NaN Width, which WPF uses for
                        ' Auto, count as flexible, along with negative widths.
                        If Not (column.Width >= 0) Then
                            flexcolumns.Add(column)
                        Else
                            fixedWidth += column.ActualWidth
                        End If
                    Next
                Else
                    For Each column As GridViewColumn In grdview.Columns
                        ' Columns are matched by reference against the recorded list, so a column
                        ' added after the first pass is counted as fixed.
                        If Not flexcolumns.Contains(column) Then
                            fixedWidth += column.ActualWidth
                        End If
                    Next
                End If


                For Each column As GridViewColumn In flexcolumns
                    ' Spare width is shared equally. With 500 wide, 160 fixed and two flexible
                    ' columns, each gets 170, then 140 after the 30 margin. Spare under the margin
                    ' leaves widths unchanged.
                    Dim widthShare = (lv.ActualWidth - fixedWidth) / flexcolumns.Count
                    If widthShare >= 30 Then
                        column.Width = widthShare - 30
                    End If
                Next
                ' Saving the list keeps the flexible set for later passes, after these columns
                ' have been given numeric widths.
                lv.Tag = flexcolumns
            End If
        End Sub
    End Class
End Namespace
