Imports System.Drawing.Printing

''' <summary>
''' Drives the dialogs and printing box through their controls, without showing them modally.
''' </summary>
Public Class FormsTests

    <Fact>
    Public Sub NotesDialogKeepsNotesOnlyOnOk()
        ' The same steps run for OK and for Cancel.
        For Each ok In {True, False}
            Using dialog As New NotesDialog With {.Notes = "old"}
                ' Show, not ShowDialog, so the test can click buttons without blocking.
                dialog.Show()
                Assert.Equal("old", dialog.txtNotes.Text)
                dialog.txtNotes.Text = "new"
                If ok Then dialog.btnOk.PerformClick() Else dialog.btnCancel.PerformClick()
                Assert.Equal(If(ok, DialogResult.OK, DialogResult.Cancel), dialog.DialogResult)
                Assert.Equal(If(ok, "new", "old"), dialog.Notes)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub QueriesDialogRestoresDefaultsAndSaves()
        Dim folder = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "resources")
        Dim queriesFile = Path.Combine(folder, "queries.txt")
        Dim saved = File.ReadAllText(queriesFile)
        Try
            ' Custom content, so the test can tell whether the dialog loaded the file.
            File.WriteAllText(queriesFile, "%keyword%+mine")
            Using dialog As New QueriesDialog
                dialog.Show()
                Assert.Equal("%keyword%+mine", dialog.txtQueries.Text)
                dialog.RestoreDefaultsButton.PerformClick()
                ' Restoring defaults changes only the text box. The file is written when OK is
                ' clicked.
                Assert.Equal("%keyword%+mine", File.ReadAllText(queriesFile))
                dialog.btnOk.PerformClick()
            End Using
            Assert.Equal(File.ReadAllText(Path.Combine(folder, "defaultqueries.txt")), File.ReadAllText(queriesFile))
            Assert.Contains("%keyword%", File.ReadAllText(queriesFile))
        Finally
            File.WriteAllText(queriesFile, saved)
        End Try
    End Sub

    <Fact>
    Public Sub ReportShowsEntriesAndPrintsPageAfterPage()
        ' False keeps "Failed" on the same line, which gives "Outcome: Failed".
        Evsarex.Report.AddEntry("Outcome: ", FontStyle.Bold, False)
        Evsarex.Report.AddEntry("Failed", Color.Red)
        Using summary As New Report, about As New About
            about.Show()
            summary.Show()
            Assert.Equal("Outcome: Failed", summary.RichTextBox1.Text.TrimEnd)
            summary.btnView.PerformClick()
        End Using
        ' After the summary is viewed and closed, the shared report is empty for the next search.
        Assert.Empty(Evsarex.Report.Entries)

        ' 400 words in a 300 by 200 margin cannot fit on one page.
        Using box As New PrintableRichTextBox With {.Text = String.Join(" ", Enumerable.Repeat("backlink", 400))}, page As New Bitmap(400, 400), g = Graphics.FromImage(page)
            Dim args As New PrintPageEventArgs(g, New Rectangle(20, 20, 300, 200), New Rectangle(0, 0, 400, 400), New PageSettings)
            Dim starts As New List(Of Integer) From {0}
            Do While starts.Last < box.TextLength
                ' Each call starts where the last page ended. The assertion proves progress, so
                ' the loop cannot spin forever.
                starts.Add(box.Print(starts.Last, box.TextLength, args))
                Assert.True(starts.Last > starts(starts.Count - 2))
            Loop
            Assert.True(starts.Count > 3)
            ' The last page ends exactly at the end of the text.
            Assert.Equal(box.TextLength, starts.Last)
        End Using
    End Sub

End Class
