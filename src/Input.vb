''' <summary>
''' Modal prompt dialog: the constructor puts the question in the title bar and the caption on a
''' label, and Value mirrors the text box on every change. Enter in the text box or on the form, or
''' the OK button, sets DialogResult to OK, which closes a dialog shown with ShowDialog. Cancel
''' closes it with a Cancel result, and callers read Value once it has closed.
''' </summary>
Public Class Input

    Private _Value As String

    Public Property Value() As String
        Get
            Return _Value
        End Get
        Set(ByVal value As String)
            _Value = value
        End Set
    End Property

    Public Sub New(ByVal question As String, ByVal caption As String)
         ' Required by the Windows Form Designer.
        InitializeComponent()

        Me.Text = question
        lblCaption.Text = caption

    End Sub

    Private Sub Input_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.Enter Then OK()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub txtInput_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtInput.KeyDown
        If e.KeyCode = Keys.Enter Then OK()
    End Sub

    Private Sub txtInput_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInput.TextChanged
        Value = txtInput.Text
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        OK()
    End Sub

    Private Sub OK()
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
