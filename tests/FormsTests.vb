Public Class FormsTests
    <Fact>
    Public Sub FormsOpen()
        For Each f As Form In {New Menu, New About, New Input("q", "c"), New NotesDialog, New QueriesDialog, New Report}
            f.Show()
            Application.DoEvents()
            f.Close()
        Next
    End Sub
End Class
