<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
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
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewProjectMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenProjectMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveProjectMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportCsvMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportHtmlMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddKeywordsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CustomizeQueriesMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.LeftCommentButton = New System.Windows.Forms.ToolStripButton()
        Me.IgnoreButton = New System.Windows.Forms.ToolStripButton()
        Me.MarkNewButton = New System.Windows.Forms.ToolStripButton()
        Me.NotesButton = New System.Windows.Forms.ToolStripButton()
        Me.SitesGrid = New System.Windows.Forms.DataGridView()
        Me.StatusColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KeywordColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UrlColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NotesColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SitesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Processing1 = New BacklinksWarrior.Processing()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.SitesGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SitesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenuItem, Me.SearchMenuItem, Me.HelpMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(784, 24)
        Me.MenuStrip1.TabIndex = 0
        '
        'FileMenuItem
        '
        Me.FileMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewProjectMenuItem, Me.OpenProjectMenuItem, Me.SaveProjectMenuItem, Me.ExportCsvMenuItem, Me.ExportHtmlMenuItem, Me.ExitMenuItem})
        Me.FileMenuItem.Name = "FileMenuItem"
        Me.FileMenuItem.Text = "&File"
        '
        'NewProjectMenuItem
        '
        Me.NewProjectMenuItem.Image = Global.BacklinksWarrior.My.Resources.Resources.bll
        Me.NewProjectMenuItem.Name = "NewProjectMenuItem"
        Me.NewProjectMenuItem.Text = "&New Project..."
        '
        'OpenProjectMenuItem
        '
        Me.OpenProjectMenuItem.Image = Global.BacklinksWarrior.My.Resources.Resources.open
        Me.OpenProjectMenuItem.Name = "OpenProjectMenuItem"
        Me.OpenProjectMenuItem.Text = "&Open Project..."
        '
        'SaveProjectMenuItem
        '
        Me.SaveProjectMenuItem.Image = Global.BacklinksWarrior.My.Resources.Resources.save
        Me.SaveProjectMenuItem.Name = "SaveProjectMenuItem"
        Me.SaveProjectMenuItem.Text = "&Save Project"
        '
        'ExportCsvMenuItem
        '
        Me.ExportCsvMenuItem.Name = "ExportCsvMenuItem"
        Me.ExportCsvMenuItem.Text = "Export to &CSV..."
        '
        'ExportHtmlMenuItem
        '
        Me.ExportHtmlMenuItem.Name = "ExportHtmlMenuItem"
        Me.ExportHtmlMenuItem.Text = "Export to &HTML..."
        '
        'ExitMenuItem
        '
        Me.ExitMenuItem.Name = "ExitMenuItem"
        Me.ExitMenuItem.Text = "E&xit"
        '
        'SearchMenuItem
        '
        Me.SearchMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddKeywordsMenuItem, Me.CustomizeQueriesMenuItem})
        Me.SearchMenuItem.Name = "SearchMenuItem"
        Me.SearchMenuItem.Text = "&Search"
        '
        'AddKeywordsMenuItem
        '
        Me.AddKeywordsMenuItem.Image = Global.BacklinksWarrior.My.Resources.Resources.add
        Me.AddKeywordsMenuItem.Name = "AddKeywordsMenuItem"
        Me.AddKeywordsMenuItem.Text = "&Add Keywords and Search..."
        '
        'CustomizeQueriesMenuItem
        '
        Me.CustomizeQueriesMenuItem.Name = "CustomizeQueriesMenuItem"
        Me.CustomizeQueriesMenuItem.Text = "&Customize Queries..."
        '
        'HelpMenuItem
        '
        Me.HelpMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutMenuItem})
        Me.HelpMenuItem.Name = "HelpMenuItem"
        Me.HelpMenuItem.Text = "&Help"
        '
        'AboutMenuItem
        '
        Me.AboutMenuItem.Name = "AboutMenuItem"
        Me.AboutMenuItem.Text = "&About..."
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LeftCommentButton, Me.IgnoreButton, Me.MarkNewButton, Me.NotesButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(784, 25)
        Me.ToolStrip1.TabIndex = 1
        '
        'LeftCommentButton
        '
        Me.LeftCommentButton.Image = Global.BacklinksWarrior.My.Resources.Resources.add
        Me.LeftCommentButton.Name = "LeftCommentButton"
        Me.LeftCommentButton.Text = "Left Comment"
        '
        'IgnoreButton
        '
        Me.IgnoreButton.Image = Global.BacklinksWarrior.My.Resources.Resources.cancel
        Me.IgnoreButton.Name = "IgnoreButton"
        Me.IgnoreButton.Text = "Ignore"
        '
        'MarkNewButton
        '
        Me.MarkNewButton.Name = "MarkNewButton"
        Me.MarkNewButton.Text = "Mark as New"
        '
        'NotesButton
        '
        Me.NotesButton.Name = "NotesButton"
        Me.NotesButton.Text = "Notes..."
        '
        'SitesGrid
        '
        Me.SitesGrid.AllowUserToAddRows = False
        Me.SitesGrid.AllowUserToDeleteRows = False
        Me.SitesGrid.AutoGenerateColumns = False
        Me.SitesGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.StatusColumn, Me.KeywordColumn, Me.UrlColumn, Me.NotesColumn})
        Me.SitesGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SitesGrid.Location = New System.Drawing.Point(0, 49)
        Me.SitesGrid.MultiSelect = False
        Me.SitesGrid.Name = "SitesGrid"
        Me.SitesGrid.ReadOnly = True
        Me.SitesGrid.RowHeadersVisible = False
        Me.SitesGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.SitesGrid.Size = New System.Drawing.Size(784, 412)
        Me.SitesGrid.TabIndex = 2
        '
        'StatusColumn
        '
        Me.StatusColumn.DataPropertyName = "Status"
        Me.StatusColumn.HeaderText = "Status"
        Me.StatusColumn.Name = "StatusColumn"
        Me.StatusColumn.Width = 90
        '
        'KeywordColumn
        '
        Me.KeywordColumn.DataPropertyName = "Keyword"
        Me.KeywordColumn.HeaderText = "Keyword"
        Me.KeywordColumn.Name = "KeywordColumn"
        Me.KeywordColumn.Width = 130
        '
        'UrlColumn
        '
        Me.UrlColumn.DataPropertyName = "PageUrl"
        Me.UrlColumn.HeaderText = "URL"
        Me.UrlColumn.Name = "UrlColumn"
        Me.UrlColumn.Width = 380
        '
        'NotesColumn
        '
        Me.NotesColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.NotesColumn.DataPropertyName = "Notes"
        Me.NotesColumn.HeaderText = "Notes"
        Me.NotesColumn.Name = "NotesColumn"
        '
        'Processing1
        '
        Me.Processing1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Processing1.Location = New System.Drawing.Point(0, 49)
        Me.Processing1.Name = "Processing1"
        Me.Processing1.Size = New System.Drawing.Size(784, 412)
        Me.Processing1.TabIndex = 3
        Me.Processing1.Visible = False
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 461)
        Me.Controls.Add(Me.Processing1)
        Me.Controls.Add(Me.SitesGrid)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = Global.BacklinksWarrior.My.Resources.Resources.bllico
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Backlinks Warrior"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.SitesGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SitesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewProjectMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenProjectMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveProjectMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportCsvMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportHtmlMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddKeywordsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CustomizeQueriesMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents LeftCommentButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents IgnoreButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents MarkNewButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents NotesButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SitesGrid As System.Windows.Forms.DataGridView
    Friend WithEvents StatusColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KeywordColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UrlColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NotesColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SitesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Processing1 As BacklinksWarrior.Processing
End Class
