''' <summary>
''' Start-up menu dialog whose three buttons report the user's choice through DialogResult, which
''' the caller reads after showing the form modally. Two checkboxes mirror saved user settings: Load
''' copies the settings into them, and each change writes the new value back and saves it at once.
''' The link labels only pop up explanatory text.
''' </summary>
Public Class Menu

    ''' <summary>
    ''' Yes stands for starting something new; assigning DialogResult on a modally shown form closes
    ''' it and returns this value to the caller.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        Me.DialogResult = DialogResult.Yes
    End Sub

    ''' <summary>
    ''' No is reused to mean open, so the caller must treat No as open rather than as a refusal.
    ''' </summary>
    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        Me.DialogResult = DialogResult.No
    End Sub

    ''' <summary>
    ''' Cancel means quit, and it is also what closing the window from its title bar returns.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' When a stored value differs from the designer state, setting Checked here raises the
    ''' CheckedChanged handlers below, which just save that same value back.
    ''' </summary>
    Private Sub Menu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Put the product name and version into a nice label
        Me.lblAppInfo.Text = String.Format("{0} v {1}", Application.ProductName, Application.ProductVersion)

        'Restore the force USA checkbox state
        Me.chkForceUSA.Checked = My.Settings.ForceUS

        'Restore the courtesy delay option
        Me.chkCourtesy.Checked = My.Settings.CourtesyDelay
    End Sub


    Private Sub chkEnablePR_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnablePR.CheckedChanged

    End Sub

    Private Sub chkForceUSA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkForceUSA.CheckedChanged
        'Save the state of the Force USA checkbox to settings
        Dim temp As CheckBox = TryCast(sender, CheckBox)
        ' TryCast gives Nothing instead of throwing when the sender is not a CheckBox, so such a
        ' call changes no setting.
        If (temp IsNot Nothing) Then
            My.Settings.ForceUS = temp.Checked
            ' Saving on every toggle keeps the choice even if the application never reaches a
            ' normal shutdown.
            My.Settings.Save()
        End If
    End Sub

    Private Sub chkCourtesy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCourtesy.CheckedChanged
        Dim temp As CheckBox = TryCast(sender, CheckBox)
        If (temp IsNot Nothing) Then
            My.Settings.CourtesyDelay = temp.Checked
            My.Settings.Save()
        End If
    End Sub

    ''' <summary>
    ''' Each help link only shows fixed text and leaves settings untouched.
    ''' </summary>
    Private Sub lnkHelpPR_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelpPR.LinkClicked
        Dim msg As String = "If checked the software will look up the Google PageRank of each URL result. " _
        & "This makes the searches take extra time and may cause your IP address to be temporarily " _
        & "blocked by Google if you run the software with too many keywords at once."
        MessageBox.Show(msg, "PageRank Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub lnkHelpUSA_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelpUSA.LinkClicked
        Dim msg As String = "If checked the software will request results as if you were located in the USA. " _
        & "If you're not in the USA and are having trouble getting EDU or GOV links, enabling this can help."
        MessageBox.Show(msg, "Force USA Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub lnkCourtesy_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCourtesy.LinkClicked
        Dim msg As String = "If checked the software will wait between search requests. This will make a search take longer to run, but may prevent getting your IP temporarily banned. Enable this option if you are planning to run a lot of searches, or a large list of keywords"
        MessageBox.Show(msg, "Courtesy Delay Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
End Class
