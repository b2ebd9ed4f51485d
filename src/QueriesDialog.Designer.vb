<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QueriesDialog
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.txtQueries = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RestoreDefaultsButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(691, 303)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(119, 50)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(566, 303)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(119, 50)
        Me.btnOk.TabIndex = 6
        Me.btnOk.Text = "&Save"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'txtQueries
        '
        Me.txtQueries.Location = New System.Drawing.Point(19, 40)
        Me.txtQueries.Multiline = True
        Me.txtQueries.Name = "txtQueries"
        Me.txtQueries.Size = New System.Drawing.Size(791, 257)
        Me.txtQueries.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(413, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Enter your custom queries below - Use %keyword% as a placeholder for each keyword"
        '
        'RestoreDefaultsButton
        '
        Me.RestoreDefaultsButton.Location = New System.Drawing.Point(19, 303)
        Me.RestoreDefaultsButton.Name = "RestoreDefaultsButton"
        Me.RestoreDefaultsButton.Size = New System.Drawing.Size(119, 50)
        Me.RestoreDefaultsButton.TabIndex = 8
        Me.RestoreDefaultsButton.Text = "Restore &Defaults"
        Me.RestoreDefaultsButton.UseVisualStyleBackColor = True
        '
        'QueriesDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(822, 363)
        Me.Controls.Add(Me.RestoreDefaultsButton)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.txtQueries)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "QueriesDialog"
        Me.Text = "Customize Search Queries"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents txtQueries As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RestoreDefaultsButton As System.Windows.Forms.Button
End Class
