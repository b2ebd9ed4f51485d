<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Processing
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Me.lblTask = New System.Windows.Forms.Label()
        Me.lblProgress = New System.Windows.Forms.Label()
        Me.lblKeywords = New System.Windows.Forms.Label()
        Me.lblUrls = New System.Windows.Forms.Label()
        Me.tmrProgressUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.btnStop = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblTask
        '
        Me.lblTask.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblTask.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTask.Location = New System.Drawing.Point(0, 11)
        Me.lblTask.Name = "lblTask"
        Me.lblTask.Size = New System.Drawing.Size(511, 78)
        Me.lblTask.TabIndex = 0
        Me.lblTask.Text = "Inspection In Progress..."
        Me.lblTask.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblProgress
        '
        Me.lblProgress.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblProgress.AutoSize = True
        Me.lblProgress.Font = New System.Drawing.Font("Microsoft Sans Serif", 34.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgress.Location = New System.Drawing.Point(164, 63)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(186, 53)
        Me.lblProgress.TabIndex = 1
        Me.lblProgress.Text = ". . . . . . ."
        '
        'lblKeywords
        '
        Me.lblKeywords.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblKeywords.AutoSize = True
        Me.lblKeywords.Location = New System.Drawing.Point(183, 149)
        Me.lblKeywords.Name = "lblKeywords"
        Me.lblKeywords.Size = New System.Drawing.Size(148, 13)
        Me.lblKeywords.TabIndex = 2
        Me.lblKeywords.Text = "Keywords Left to Inspect: 000"
        '
        'lblUrls
        '
        Me.lblUrls.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblUrls.AutoSize = True
        Me.lblUrls.Location = New System.Drawing.Point(186, 126)
        Me.lblUrls.Name = "lblUrls"
        Me.lblUrls.Size = New System.Drawing.Size(142, 13)
        Me.lblUrls.TabIndex = 3
        Me.lblUrls.Text = "URLs Inspected So Far: 000"
        '
        'tmrProgressUpdate
        '
        Me.tmrProgressUpdate.Interval = 1000
        '
        'btnStop
        '
        Me.btnStop.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnStop.BackColor = System.Drawing.SystemColors.ControlLight
        Me.btnStop.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnStop.Image = Global.BacklinksWarrior.My.Resources.Resources._stop
        Me.btnStop.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnStop.Location = New System.Drawing.Point(151, 183)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(212, 48)
        Me.btnStop.TabIndex = 4
        Me.btnStop.Text = "&Stop Collection"
        Me.btnStop.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnStop.UseVisualStyleBackColor = False
        '
        'Processing
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Controls.Add(Me.btnStop)
        Me.Controls.Add(Me.lblUrls)
        Me.Controls.Add(Me.lblKeywords)
        Me.Controls.Add(Me.lblTask)
        Me.Controls.Add(Me.lblProgress)
        Me.Name = "Processing"
        Me.Size = New System.Drawing.Size(514, 280)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTask As System.Windows.Forms.Label
    Friend WithEvents lblProgress As System.Windows.Forms.Label
    Friend WithEvents lblKeywords As System.Windows.Forms.Label
    Friend WithEvents lblUrls As System.Windows.Forms.Label
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents tmrProgressUpdate As System.Windows.Forms.Timer

End Class
