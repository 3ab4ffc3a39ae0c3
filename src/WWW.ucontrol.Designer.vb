<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WWW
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
        Me.components = New System.ComponentModel.Container
        Me.PanelHeader = New System.Windows.Forms.Panel
        Me.PanelUrl = New System.Windows.Forms.Panel
        Me.URL = New System.Windows.Forms.TextBox
        Me.PanelUrlSep = New System.Windows.Forms.Panel
        Me.PanelRefreshClose = New System.Windows.Forms.Panel
        Me.PanelBackForward = New System.Windows.Forms.Panel
        Me.PanelProgress = New System.Windows.Forms.Panel
        Me.Progress = New System.Windows.Forms.ProgressBar
        Me.HomeContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.HomeMenuGoHome1 = New System.Windows.Forms.ToolStripMenuItem
        Me.HomeMenuGoHome2 = New System.Windows.Forms.ToolStripMenuItem
        Me.HomeMenuGoHome3 = New System.Windows.Forms.ToolStripMenuItem
        Me.HomeMenuGoHome4 = New System.Windows.Forms.ToolStripMenuItem
        Me.HomeMenuGoHome5 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.HomeMenuSetHome1 = New System.Windows.Forms.ToolStripMenuItem
        Me.HomeMenuSetHome2 = New System.Windows.Forms.ToolStripMenuItem
        Me.HomeMenuSetHome3 = New System.Windows.Forms.ToolStripMenuItem
        Me.HomeMenuSetHome4 = New System.Windows.Forms.ToolStripMenuItem
        Me.HomeMenuSetHome5 = New System.Windows.Forms.ToolStripMenuItem
        Me.PanelWWW = New System.Windows.Forms.Panel
        Me.TabControl = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtnRefresh = New System.Windows.Forms.Button
        Me.BtnStop = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnBack = New System.Windows.Forms.Button
        Me.btnForward = New System.Windows.Forms.Button
        Me.btnHome = New System.Windows.Forms.Button
        Me.PanelHeader.SuspendLayout()
        Me.PanelUrl.SuspendLayout()
        Me.PanelRefreshClose.SuspendLayout()
        Me.PanelBackForward.SuspendLayout()
        Me.PanelProgress.SuspendLayout()
        Me.HomeContextMenuStrip.SuspendLayout()
        Me.PanelWWW.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelHeader
        '
        Me.PanelHeader.Controls.Add(Me.PanelUrl)
        Me.PanelHeader.Controls.Add(Me.PanelRefreshClose)
        Me.PanelHeader.Controls.Add(Me.PanelBackForward)
        Me.PanelHeader.Controls.Add(Me.PanelProgress)
        Me.PanelHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelHeader.Location = New System.Drawing.Point(0, 0)
        Me.PanelHeader.Name = "PanelHeader"
        Me.PanelHeader.Size = New System.Drawing.Size(848, 30)
        Me.PanelHeader.TabIndex = 1
        '
        'PanelUrl
        '
        Me.PanelUrl.Controls.Add(Me.URL)
        Me.PanelUrl.Controls.Add(Me.PanelUrlSep)
        Me.PanelUrl.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelUrl.Location = New System.Drawing.Point(77, 0)
        Me.PanelUrl.Name = "PanelUrl"
        Me.PanelUrl.Size = New System.Drawing.Size(525, 29)
        Me.PanelUrl.TabIndex = 11
        '
        'URL
        '
        Me.URL.Dock = System.Windows.Forms.DockStyle.Top
        Me.URL.Location = New System.Drawing.Point(0, 4)
        Me.URL.Name = "URL"
        Me.URL.Size = New System.Drawing.Size(525, 20)
        Me.URL.TabIndex = 10
        Me.ToolTip.SetToolTip(Me.URL, "URL")
        '
        'PanelUrlSep
        '
        Me.PanelUrlSep.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelUrlSep.Location = New System.Drawing.Point(0, 0)
        Me.PanelUrlSep.Name = "PanelUrlSep"
        Me.PanelUrlSep.Size = New System.Drawing.Size(525, 4)
        Me.PanelUrlSep.TabIndex = 9
        '
        'PanelRefreshClose
        '
        Me.PanelRefreshClose.Controls.Add(Me.BtnRefresh)
        Me.PanelRefreshClose.Controls.Add(Me.BtnStop)
        Me.PanelRefreshClose.Controls.Add(Me.btnClose)
        Me.PanelRefreshClose.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelRefreshClose.Location = New System.Drawing.Point(602, 0)
        Me.PanelRefreshClose.Name = "PanelRefreshClose"
        Me.PanelRefreshClose.Size = New System.Drawing.Size(85, 30)
        Me.PanelRefreshClose.TabIndex = 7
        '
        'PanelBackForward
        '
        Me.PanelBackForward.Controls.Add(Me.btnBack)
        Me.PanelBackForward.Controls.Add(Me.btnForward)
        Me.PanelBackForward.Controls.Add(Me.btnHome)
        Me.PanelBackForward.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelBackForward.Location = New System.Drawing.Point(0, 0)
        Me.PanelBackForward.Name = "PanelBackForward"
        Me.PanelBackForward.Size = New System.Drawing.Size(77, 30)
        Me.PanelBackForward.TabIndex = 6
        '
        'PanelProgress
        '
        Me.PanelProgress.Controls.Add(Me.Progress)
        Me.PanelProgress.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelProgress.Location = New System.Drawing.Point(687, 0)
        Me.PanelProgress.Name = "PanelProgress"
        Me.PanelProgress.Size = New System.Drawing.Size(161, 30)
        Me.PanelProgress.TabIndex = 5
        Me.PanelProgress.Visible = False
        '
        'Progress
        '
        Me.Progress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Progress.Location = New System.Drawing.Point(0, 0)
        Me.Progress.Name = "Progress"
        Me.Progress.Size = New System.Drawing.Size(161, 30)
        Me.Progress.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.Progress.TabIndex = 2
        Me.ToolTip.SetToolTip(Me.Progress, "Download progress")
        '
        'HomeContextMenuStrip
        '
        Me.HomeContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HomeMenuGoHome1, Me.HomeMenuGoHome2, Me.HomeMenuGoHome3, Me.HomeMenuGoHome4, Me.HomeMenuGoHome5, Me.ToolStripSeparator1, Me.HomeMenuSetHome1, Me.HomeMenuSetHome2, Me.HomeMenuSetHome3, Me.HomeMenuSetHome4, Me.HomeMenuSetHome5})
        Me.HomeContextMenuStrip.Name = "HomeContextMenuStrip"
        Me.HomeContextMenuStrip.Size = New System.Drawing.Size(223, 230)
        '
        'HomeMenuGoHome1
        '
        Me.HomeMenuGoHome1.Name = "HomeMenuGoHome1"
        Me.HomeMenuGoHome1.Size = New System.Drawing.Size(222, 22)
        Me.HomeMenuGoHome1.Tag = "HOME1"
        Me.HomeMenuGoHome1.Text = "Go Home1"
        '
        'HomeMenuGoHome2
        '
        Me.HomeMenuGoHome2.Name = "HomeMenuGoHome2"
        Me.HomeMenuGoHome2.Size = New System.Drawing.Size(222, 22)
        Me.HomeMenuGoHome2.Tag = "HOME2"
        Me.HomeMenuGoHome2.Text = "Go Home2"
        '
        'HomeMenuGoHome3
        '
        Me.HomeMenuGoHome3.Name = "HomeMenuGoHome3"
        Me.HomeMenuGoHome3.Size = New System.Drawing.Size(222, 22)
        Me.HomeMenuGoHome3.Tag = "HOME3"
        Me.HomeMenuGoHome3.Text = "Go Home3"
        '
        'HomeMenuGoHome4
        '
        Me.HomeMenuGoHome4.Name = "HomeMenuGoHome4"
        Me.HomeMenuGoHome4.Size = New System.Drawing.Size(222, 22)
        Me.HomeMenuGoHome4.Tag = "HOME4"
        Me.HomeMenuGoHome4.Text = "Go Home4"
        '
        'HomeMenuGoHome5
        '
        Me.HomeMenuGoHome5.Name = "HomeMenuGoHome5"
        Me.HomeMenuGoHome5.Size = New System.Drawing.Size(222, 22)
        Me.HomeMenuGoHome5.Tag = "HOME5"
        Me.HomeMenuGoHome5.Text = "Go Home5"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(219, 6)
        '
        'HomeMenuSetHome1
        '
        Me.HomeMenuSetHome1.Name = "HomeMenuSetHome1"
        Me.HomeMenuSetHome1.Size = New System.Drawing.Size(222, 22)
        Me.HomeMenuSetHome1.Text = "Define current page as link 1"
        '
        'HomeMenuSetHome2
        '
        Me.HomeMenuSetHome2.Name = "HomeMenuSetHome2"
        Me.HomeMenuSetHome2.Size = New System.Drawing.Size(222, 22)
        Me.HomeMenuSetHome2.Text = "Define current page as link 2"
        '
        'HomeMenuSetHome3
        '
        Me.HomeMenuSetHome3.Name = "HomeMenuSetHome3"
        Me.HomeMenuSetHome3.Size = New System.Drawing.Size(222, 22)
        Me.HomeMenuSetHome3.Text = "Define current page as link 3"
        '
        'HomeMenuSetHome4
        '
        Me.HomeMenuSetHome4.Name = "HomeMenuSetHome4"
        Me.HomeMenuSetHome4.Size = New System.Drawing.Size(222, 22)
        Me.HomeMenuSetHome4.Text = "Define current page as link 4"
        '
        'HomeMenuSetHome5
        '
        Me.HomeMenuSetHome5.Name = "HomeMenuSetHome5"
        Me.HomeMenuSetHome5.Size = New System.Drawing.Size(222, 22)
        Me.HomeMenuSetHome5.Text = "Define current page as link 5"
        '
        'PanelWWW
        '
        Me.PanelWWW.BackColor = System.Drawing.SystemColors.Control
        Me.PanelWWW.Controls.Add(Me.TabControl)
        Me.PanelWWW.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelWWW.Location = New System.Drawing.Point(0, 30)
        Me.PanelWWW.Name = "PanelWWW"
        Me.PanelWWW.Size = New System.Drawing.Size(848, 621)
        Me.PanelWWW.TabIndex = 2
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabPage1)
        Me.TabControl.Controls.Add(Me.TabPage2)
        Me.TabControl.Location = New System.Drawing.Point(44, 48)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(663, 231)
        Me.TabControl.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(655, 205)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(655, 205)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'BtnRefresh
        '
        Me.BtnRefresh.FlatAppearance.BorderSize = 0
        Me.BtnRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnRefresh.Image = My.Resources.Resource1.ico_refresh
        Me.BtnRefresh.Location = New System.Drawing.Point(7, -1)
        Me.BtnRefresh.Name = "BtnRefresh"
        Me.BtnRefresh.Size = New System.Drawing.Size(26, 26)
        Me.BtnRefresh.TabIndex = 12
        Me.BtnRefresh.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip.SetToolTip(Me.BtnRefresh, "Refresh")
        Me.BtnRefresh.UseVisualStyleBackColor = True
        '
        'BtnStop
        '
        Me.BtnStop.FlatAppearance.BorderSize = 0
        Me.BtnStop.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnStop.Image = My.Resources.Resource1.ico_stop
        Me.BtnStop.Location = New System.Drawing.Point(31, -1)
        Me.BtnStop.Name = "BtnStop"
        Me.BtnStop.Size = New System.Drawing.Size(26, 26)
        Me.BtnStop.TabIndex = 11
        Me.ToolTip.SetToolTip(Me.BtnStop, "Stop")
        Me.BtnStop.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.FlatAppearance.BorderSize = 0
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = My.Resources.Resource1.ico_close_big
        Me.btnClose.Location = New System.Drawing.Point(55, -1)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(26, 26)
        Me.btnClose.TabIndex = 13
        Me.ToolTip.SetToolTip(Me.btnClose, "Close Browser page")
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnBack
        '
        Me.btnBack.Enabled = False
        Me.btnBack.FlatAppearance.BorderSize = 0
        Me.btnBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBack.Image = My.Resources.Resource1.ico_back
        Me.btnBack.Location = New System.Drawing.Point(1, -1)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(26, 26)
        Me.btnBack.TabIndex = 9
        Me.ToolTip.SetToolTip(Me.btnBack, "Previous")
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'btnForward
        '
        Me.btnForward.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnForward.Enabled = False
        Me.btnForward.FlatAppearance.BorderSize = 0
        Me.btnForward.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnForward.Image = My.Resources.Resource1.ico_forward
        Me.btnForward.Location = New System.Drawing.Point(25, -1)
        Me.btnForward.Name = "btnForward"
        Me.btnForward.Size = New System.Drawing.Size(26, 26)
        Me.btnForward.TabIndex = 10
        Me.btnForward.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip.SetToolTip(Me.btnForward, "Next")
        Me.btnForward.UseVisualStyleBackColor = False
        '
        'btnHome
        '
        Me.btnHome.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnHome.FlatAppearance.BorderSize = 0
        Me.btnHome.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHome.Image = My.Resources.Resource1.ico_home
        Me.btnHome.Location = New System.Drawing.Point(49, -2)
        Me.btnHome.Name = "btnHome"
        Me.btnHome.Size = New System.Drawing.Size(28, 28)
        Me.btnHome.TabIndex = 11
        Me.btnHome.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip.SetToolTip(Me.btnHome, "Links")
        Me.btnHome.UseVisualStyleBackColor = False
        '
        'WWW
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PanelWWW)
        Me.Controls.Add(Me.PanelHeader)
        Me.Name = "WWW"
        Me.Size = New System.Drawing.Size(848, 651)
        Me.PanelHeader.ResumeLayout(False)
        Me.PanelUrl.ResumeLayout(False)
        Me.PanelUrl.PerformLayout()
        Me.PanelRefreshClose.ResumeLayout(False)
        Me.PanelBackForward.ResumeLayout(False)
        Me.PanelProgress.ResumeLayout(False)
        Me.HomeContextMenuStrip.ResumeLayout(False)
        Me.PanelWWW.ResumeLayout(False)
        Me.TabControl.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelHeader As System.Windows.Forms.Panel
    Friend WithEvents PanelWWW As System.Windows.Forms.Panel
    Friend WithEvents PanelProgress As System.Windows.Forms.Panel
    Friend WithEvents Progress As System.Windows.Forms.ProgressBar
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents PanelRefreshClose As System.Windows.Forms.Panel
    Friend WithEvents BtnRefresh As System.Windows.Forms.Button
    Friend WithEvents BtnStop As System.Windows.Forms.Button
    Friend WithEvents PanelBackForward As System.Windows.Forms.Panel
    Friend WithEvents btnForward As System.Windows.Forms.Button
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents PanelUrl As System.Windows.Forms.Panel
    Friend WithEvents PanelUrlSep As System.Windows.Forms.Panel
    Friend WithEvents btnHome As System.Windows.Forms.Button
    Friend WithEvents HomeContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents HomeMenuGoHome1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HomeMenuGoHome2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HomeMenuGoHome3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HomeMenuGoHome4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HomeMenuGoHome5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HomeMenuSetHome1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HomeMenuSetHome2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HomeMenuSetHome3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HomeMenuSetHome4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HomeMenuSetHome5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents URL As System.Windows.Forms.TextBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip

End Class
