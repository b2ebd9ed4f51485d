<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Menu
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
        Me.lblAppInfo = New System.Windows.Forms.Label()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnOpen = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lnkCourtesy = New System.Windows.Forms.LinkLabel()
        Me.lnkHelpUSA = New System.Windows.Forms.LinkLabel()
        Me.lnkHelpPR = New System.Windows.Forms.LinkLabel()
        Me.chkCourtesy = New System.Windows.Forms.CheckBox()
        Me.chkForceUSA = New System.Windows.Forms.CheckBox()
        Me.chkEnablePR = New System.Windows.Forms.CheckBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblAppInfo
        '
        Me.lblAppInfo.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblAppInfo.AutoSize = True
        Me.lblAppInfo.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAppInfo.Location = New System.Drawing.Point(73, 35)
        Me.lblAppInfo.Name = "lblAppInfo"
        Me.lblAppInfo.Size = New System.Drawing.Size(283, 23)
        Me.lblAppInfo.TabIndex = 0
        Me.lblAppInfo.Text = "Backlinks Warrior v 2.1.0"
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(55, 325)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(301, 66)
        Me.btnExit.TabIndex = 4
        Me.btnExit.Text = "E&xit Backlinks Warrior"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.ErrorImage = Nothing
        Me.PictureBox1.Image = Global.BacklinksWarrior.My.Resources.Resources.bll
        Me.PictureBox1.Location = New System.Drawing.Point(34, 30)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.TabIndex = 5
        Me.PictureBox1.TabStop = False
        '
        'btnOpen
        '
        Me.btnOpen.Image = Global.BacklinksWarrior.My.Resources.Resources.open
        Me.btnOpen.Location = New System.Drawing.Point(55, 177)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(301, 66)
        Me.btnOpen.TabIndex = 3
        Me.btnOpen.Text = "      &Open a Previously Saved Project"
        Me.btnOpen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnOpen.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.Image = Global.BacklinksWarrior.My.Resources.Resources.bll
        Me.btnNew.Location = New System.Drawing.Point(55, 96)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.btnNew.Size = New System.Drawing.Size(301, 66)
        Me.btnNew.TabIndex = 2
        Me.btnNew.Text = "          Create a New Project"
        Me.btnNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lnkCourtesy)
        Me.GroupBox1.Controls.Add(Me.lnkHelpUSA)
        Me.GroupBox1.Controls.Add(Me.chkCourtesy)
        Me.GroupBox1.Controls.Add(Me.chkForceUSA)
        Me.GroupBox1.Location = New System.Drawing.Point(55, 249)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(301, 70)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Program Options"
        '
        'lnkCourtesy
        '
        Me.lnkCourtesy.AutoSize = True
        Me.lnkCourtesy.Location = New System.Drawing.Point(183, 42)
        Me.lnkCourtesy.Name = "lnkCourtesy"
        Me.lnkCourtesy.Size = New System.Drawing.Size(41, 13)
        Me.lnkCourtesy.TabIndex = 5
        Me.lnkCourtesy.TabStop = True
        Me.lnkCourtesy.Text = "(Help?)"
        '
        'lnkHelpUSA
        '
        Me.lnkHelpUSA.AutoSize = True
        Me.lnkHelpUSA.Location = New System.Drawing.Point(183, 19)
        Me.lnkHelpUSA.Name = "lnkHelpUSA"
        Me.lnkHelpUSA.Size = New System.Drawing.Size(41, 13)
        Me.lnkHelpUSA.TabIndex = 4
        Me.lnkHelpUSA.TabStop = True
        Me.lnkHelpUSA.Text = "(Help?)"
        '
        'lnkHelpPR
        '
        Me.lnkHelpPR.AutoSize = True
        Me.lnkHelpPR.Location = New System.Drawing.Point(238, 397)
        Me.lnkHelpPR.Name = "lnkHelpPR"
        Me.lnkHelpPR.Size = New System.Drawing.Size(41, 13)
        Me.lnkHelpPR.TabIndex = 3
        Me.lnkHelpPR.TabStop = True
        Me.lnkHelpPR.Text = "(Help?)"
        Me.lnkHelpPR.Visible = False
        '
        'chkCourtesy
        '
        Me.chkCourtesy.AutoSize = True
        Me.chkCourtesy.Location = New System.Drawing.Point(18, 42)
        Me.chkCourtesy.Name = "chkCourtesy"
        Me.chkCourtesy.Size = New System.Drawing.Size(133, 17)
        Me.chkCourtesy.TabIndex = 2
        Me.chkCourtesy.Text = "Enable Courtesy Delay"
        Me.chkCourtesy.UseVisualStyleBackColor = True
        '
        'chkForceUSA
        '
        Me.chkForceUSA.AutoSize = True
        Me.chkForceUSA.Location = New System.Drawing.Point(18, 19)
        Me.chkForceUSA.Name = "chkForceUSA"
        Me.chkForceUSA.Size = New System.Drawing.Size(116, 17)
        Me.chkForceUSA.TabIndex = 1
        Me.chkForceUSA.Text = "Force USA Results"
        Me.chkForceUSA.UseVisualStyleBackColor = True
        '
        'chkEnablePR
        '
        Me.chkEnablePR.AutoSize = True
        Me.chkEnablePR.Location = New System.Drawing.Point(73, 397)
        Me.chkEnablePR.Name = "chkEnablePR"
        Me.chkEnablePR.Size = New System.Drawing.Size(119, 17)
        Me.chkEnablePR.TabIndex = 0
        Me.chkEnablePR.Text = "Google PR - hidden"
        Me.chkEnablePR.UseVisualStyleBackColor = True
        Me.chkEnablePR.Visible = False
        '
        'Menu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(419, 449)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lnkHelpPR)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnOpen)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.chkEnablePR)
        Me.Controls.Add(Me.lblAppInfo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = Global.BacklinksWarrior.My.Resources.Resources.bllico
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Menu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Menu"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblAppInfo As System.Windows.Forms.Label
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkEnablePR As System.Windows.Forms.CheckBox
    Friend WithEvents chkForceUSA As System.Windows.Forms.CheckBox
    Friend WithEvents chkCourtesy As System.Windows.Forms.CheckBox
    Friend WithEvents lnkHelpPR As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkHelpUSA As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCourtesy As System.Windows.Forms.LinkLabel
End Class
