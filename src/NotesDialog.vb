''' <summary>
''' Modal dialog for editing a URL's notes: the caller sets Notes before showing it and reads Notes
''' back after an OK result.
''' </summary>
Public Class NotesDialog

    ''' <summary>
    ''' The user notes associated with the URL
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Notes As String

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' Notes changes only on OK, so Cancel leaves the caller's original text intact.
        Me.Notes = Me.txtNotes.Text
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub NotesDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.txtNotes.Text = Me.Notes
    End Sub
End Class
