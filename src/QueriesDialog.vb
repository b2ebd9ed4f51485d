' Lets the user edit a list of queries stored in a text file in a resources folder beside the
' running executable. Loading the form fills the text box from queries.txt. Restoring defaults
' only replaces the text on screen. The OK button is the only path that writes the file, and it
' refuses blank text.
Imports System.IO

Public Class QueriesDialog
    Private Sub QueriesDialog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtQueries.Text = File.ReadAllText(Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly.Location) & "\resources\queries.txt")
        ' Places the caret after the last character so typing continues at the end of the list.
        txtQueries.SelectionStart = Len(txtQueries.Text)
    End Sub

    Private Sub RestoreDefaultsButton_Click(sender As Object, e As EventArgs) Handles RestoreDefaultsButton.Click
        ' Nothing is saved here, so Cancel after restoring leaves queries.txt unchanged.
        txtQueries.Text = File.ReadAllText(Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly.Location) & "\resources\defaultqueries.txt")
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        If String.IsNullOrWhiteSpace(txtQueries.Text) Then
            MessageBox.Show("Please enter at least one query to continue!", "Invalid Entry", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            File.WriteAllText(Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly.Location) & "\resources\queries.txt", txtQueries.Text)
            Me.Close()
        End If
    End Sub
End Class
