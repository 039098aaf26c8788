<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Me.cmdCheck = New System.Windows.Forms.Button
        Me.wbInCodeVisible = New Skybound.Gecko.GeckoWebBrowser
        Me.lbKeywordHits = New System.Windows.Forms.ListBox
        Me.lbKeywords = New System.Windows.Forms.ListBox
        Me.txtURL = New System.Windows.Forms.TextBox
        Me.wbSearchEngine = New Skybound.Gecko.GeckoWebBrowser
        Me.txtHtml = New System.Windows.Forms.TextBox
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SearchEngineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GoogleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.YahooToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GooglecoinToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BrowserWindowsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HubsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LoadHubsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FromFileToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.FromInternetToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.KeywordsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveAllToFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CheckAllKeywordsOnAllHubsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCheckIndexingOfAllHubsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DonateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OnlineDocumentationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.lbAllHubs = New System.Windows.Forms.ListBox
        Me.wbAllHubs = New Skybound.Gecko.GeckoWebBrowser
        Me.cmdProcessKeywords = New System.Windows.Forms.Button
        Me.cmdCheckHtml = New System.Windows.Forms.Button
        Me.cmdDownloadAllHubs = New System.Windows.Forms.Button
        Me.ofdHubList = New System.Windows.Forms.OpenFileDialog
        Me.sfdHubList = New System.Windows.Forms.SaveFileDialog
        Me.cmdCheckFromFile = New System.Windows.Forms.Button
        Me.cbBrowser = New System.Windows.Forms.ComboBox
        Me.lblBrowser = New System.Windows.Forms.Label
        Me.lblStatus = New System.Windows.Forms.Label
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.txtURLPrompt = New System.Windows.Forms.TextBox
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCheck
        '
        Me.cmdCheck.Location = New System.Drawing.Point(1, 175)
        Me.cmdCheck.Name = "cmdCheck"
        Me.cmdCheck.Size = New System.Drawing.Size(63, 61)
        Me.cmdCheck.TabIndex = 1
        Me.cmdCheck.Text = "Read Keywords from Hub"
        Me.cmdCheck.UseVisualStyleBackColor = True
        '
        'wbInCodeVisible
        '
        Me.wbInCodeVisible.Location = New System.Drawing.Point(416, 53)
        Me.wbInCodeVisible.Name = "wbInCodeVisible"
        Me.wbInCodeVisible.Padding = New System.Windows.Forms.Padding(1)
        Me.wbInCodeVisible.Size = New System.Drawing.Size(521, 378)
        Me.wbInCodeVisible.TabIndex = 0
        Me.wbInCodeVisible.Visible = False
        '
        'lbKeywordHits
        '
        Me.lbKeywordHits.FormattingEnabled = True
        Me.lbKeywordHits.Location = New System.Drawing.Point(70, 302)
        Me.lbKeywordHits.Name = "lbKeywordHits"
        Me.lbKeywordHits.Size = New System.Drawing.Size(340, 121)
        Me.lbKeywordHits.TabIndex = 2
        Me.lbKeywordHits.Visible = False
        '
        'lbKeywords
        '
        Me.lbKeywords.FormattingEnabled = True
        Me.lbKeywords.Location = New System.Drawing.Point(70, 175)
        Me.lbKeywords.Name = "lbKeywords"
        Me.lbKeywords.Size = New System.Drawing.Size(340, 121)
        Me.lbKeywords.TabIndex = 3
        Me.lbKeywords.Visible = False
        '
        'txtURL
        '
        Me.txtURL.Location = New System.Drawing.Point(70, 128)
        Me.txtURL.Multiline = True
        Me.txtURL.Name = "txtURL"
        Me.txtURL.Size = New System.Drawing.Size(340, 38)
        Me.txtURL.TabIndex = 4
        Me.txtURL.Text = "http://hubpages.com/hub/Java-Tutorial---A-Simple-Introduction-to-Inheritance"
        '
        'wbSearchEngine
        '
        Me.wbSearchEngine.Location = New System.Drawing.Point(416, 54)
        Me.wbSearchEngine.Name = "wbSearchEngine"
        Me.wbSearchEngine.Padding = New System.Windows.Forms.Padding(1)
        Me.wbSearchEngine.Size = New System.Drawing.Size(521, 377)
        Me.wbSearchEngine.TabIndex = 5
        '
        'txtHtml
        '
        Me.txtHtml.Location = New System.Drawing.Point(541, 74)
        Me.txtHtml.Multiline = True
        Me.txtHtml.Name = "txtHtml"
        Me.txtHtml.Size = New System.Drawing.Size(390, 20)
        Me.txtHtml.TabIndex = 7
        Me.txtHtml.Visible = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(939, 24)
        Me.MenuStrip1.TabIndex = 8
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(103, 22)
        Me.ExitToolStripMenuItem.Text = "&Exit"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SearchEngineToolStripMenuItem, Me.BrowserWindowsToolStripMenuItem, Me.HubsToolStripMenuItem, Me.KeywordsToolStripMenuItem, Me.ConfigurationToolStripMenuItem, Me.mnuCheckIndexingOfAllHubsToolStripMenuItem, Me.DonateToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.ToolsToolStripMenuItem.Text = "Tools"
        '
        'SearchEngineToolStripMenuItem
        '
        Me.SearchEngineToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GoogleToolStripMenuItem, Me.YahooToolStripMenuItem, Me.GooglecoinToolStripMenuItem})
        Me.SearchEngineToolStripMenuItem.Name = "SearchEngineToolStripMenuItem"
        Me.SearchEngineToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.SearchEngineToolStripMenuItem.Text = "&Search Engine"
        '
        'GoogleToolStripMenuItem
        '
        Me.GoogleToolStripMenuItem.Checked = True
        Me.GoogleToolStripMenuItem.CheckOnClick = True
        Me.GoogleToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.GoogleToolStripMenuItem.Name = "GoogleToolStripMenuItem"
        Me.GoogleToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.GoogleToolStripMenuItem.Text = "Google"
        '
        'YahooToolStripMenuItem
        '
        Me.YahooToolStripMenuItem.CheckOnClick = True
        Me.YahooToolStripMenuItem.Name = "YahooToolStripMenuItem"
        Me.YahooToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.YahooToolStripMenuItem.Text = "Yahoo"
        '
        'GooglecoinToolStripMenuItem
        '
        Me.GooglecoinToolStripMenuItem.Name = "GooglecoinToolStripMenuItem"
        Me.GooglecoinToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.GooglecoinToolStripMenuItem.Text = "Google.co.in"
        '
        'BrowserWindowsToolStripMenuItem
        '
        Me.BrowserWindowsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowToolStripMenuItem})
        Me.BrowserWindowsToolStripMenuItem.Name = "BrowserWindowsToolStripMenuItem"
        Me.BrowserWindowsToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.BrowserWindowsToolStripMenuItem.Text = "&Browser Windows"
        '
        'ShowToolStripMenuItem
        '
        Me.ShowToolStripMenuItem.Enabled = False
        Me.ShowToolStripMenuItem.Name = "ShowToolStripMenuItem"
        Me.ShowToolStripMenuItem.Size = New System.Drawing.Size(111, 22)
        Me.ShowToolStripMenuItem.Text = "Show"
        '
        'HubsToolStripMenuItem
        '
        Me.HubsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LoadHubsToolStripMenuItem, Me.SaveToolStripMenuItem})
        Me.HubsToolStripMenuItem.Name = "HubsToolStripMenuItem"
        Me.HubsToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.HubsToolStripMenuItem.Text = "&Hubs"
        '
        'LoadHubsToolStripMenuItem
        '
        Me.LoadHubsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FromFileToolStripMenuItem1, Me.FromInternetToolStripMenuItem1})
        Me.LoadHubsToolStripMenuItem.Name = "LoadHubsToolStripMenuItem"
        Me.LoadHubsToolStripMenuItem.Size = New System.Drawing.Size(111, 22)
        Me.LoadHubsToolStripMenuItem.Text = "&Load "
        '
        'FromFileToolStripMenuItem1
        '
        Me.FromFileToolStripMenuItem1.Name = "FromFileToolStripMenuItem1"
        Me.FromFileToolStripMenuItem1.Size = New System.Drawing.Size(152, 22)
        Me.FromFileToolStripMenuItem1.Text = "&From File"
        '
        'FromInternetToolStripMenuItem1
        '
        Me.FromInternetToolStripMenuItem1.Name = "FromInternetToolStripMenuItem1"
        Me.FromInternetToolStripMenuItem1.Size = New System.Drawing.Size(152, 22)
        Me.FromInternetToolStripMenuItem1.Text = "From &Internet"
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(111, 22)
        Me.SaveToolStripMenuItem.Text = "&Save"
        '
        'KeywordsToolStripMenuItem
        '
        Me.KeywordsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveAllToFilesToolStripMenuItem, Me.CheckAllKeywordsOnAllHubsToolStripMenuItem})
        Me.KeywordsToolStripMenuItem.Name = "KeywordsToolStripMenuItem"
        Me.KeywordsToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.KeywordsToolStripMenuItem.Text = "&Keywords"
        '
        'SaveAllToFilesToolStripMenuItem
        '
        Me.SaveAllToFilesToolStripMenuItem.Name = "SaveAllToFilesToolStripMenuItem"
        Me.SaveAllToFilesToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.SaveAllToFilesToolStripMenuItem.Text = "&Download and Save all to Files"
        '
        'CheckAllKeywordsOnAllHubsToolStripMenuItem
        '
        Me.CheckAllKeywordsOnAllHubsToolStripMenuItem.Name = "CheckAllKeywordsOnAllHubsToolStripMenuItem"
        Me.CheckAllKeywordsOnAllHubsToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.CheckAllKeywordsOnAllHubsToolStripMenuItem.Text = "&Check all Keywords on All Hubs"
        '
        'ConfigurationToolStripMenuItem
        '
        Me.ConfigurationToolStripMenuItem.Name = "ConfigurationToolStripMenuItem"
        Me.ConfigurationToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.ConfigurationToolStripMenuItem.Text = "&Configuration"
        '
        'mnuCheckIndexingOfAllHubsToolStripMenuItem
        '
        Me.mnuCheckIndexingOfAllHubsToolStripMenuItem.Name = "mnuCheckIndexingOfAllHubsToolStripMenuItem"
        Me.mnuCheckIndexingOfAllHubsToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.mnuCheckIndexingOfAllHubsToolStripMenuItem.Text = "Check &Indexing of All Hubs"
        '
        'DonateToolStripMenuItem
        '
        Me.DonateToolStripMenuItem.Name = "DonateToolStripMenuItem"
        Me.DonateToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.DonateToolStripMenuItem.Text = "&Donate"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem, Me.OnlineDocumentationToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.AboutToolStripMenuItem.Text = "&About"
        '
        'OnlineDocumentationToolStripMenuItem
        '
        Me.OnlineDocumentationToolStripMenuItem.Name = "OnlineDocumentationToolStripMenuItem"
        Me.OnlineDocumentationToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.OnlineDocumentationToolStripMenuItem.Text = "&Online Documentation"
        '
        'lbAllHubs
        '
        Me.lbAllHubs.FormattingEnabled = True
        Me.lbAllHubs.Location = New System.Drawing.Point(70, 27)
        Me.lbAllHubs.Name = "lbAllHubs"
        Me.lbAllHubs.Size = New System.Drawing.Size(340, 95)
        Me.lbAllHubs.TabIndex = 9
        Me.lbAllHubs.Visible = False
        '
        'wbAllHubs
        '
        Me.wbAllHubs.Location = New System.Drawing.Point(416, 53)
        Me.wbAllHubs.Name = "wbAllHubs"
        Me.wbAllHubs.Padding = New System.Windows.Forms.Padding(1)
        Me.wbAllHubs.Size = New System.Drawing.Size(521, 378)
        Me.wbAllHubs.TabIndex = 10
        '
        'cmdProcessKeywords
        '
        Me.cmdProcessKeywords.Location = New System.Drawing.Point(0, 302)
        Me.cmdProcessKeywords.Name = "cmdProcessKeywords"
        Me.cmdProcessKeywords.Size = New System.Drawing.Size(63, 69)
        Me.cmdProcessKeywords.TabIndex = 11
        Me.cmdProcessKeywords.Text = "Scan Search Engine for Keywords"
        Me.cmdProcessKeywords.UseVisualStyleBackColor = True
        '
        'cmdCheckHtml
        '
        Me.cmdCheckHtml.Location = New System.Drawing.Point(1, 383)
        Me.cmdCheckHtml.Name = "cmdCheckHtml"
        Me.cmdCheckHtml.Size = New System.Drawing.Size(63, 42)
        Me.cmdCheckHtml.TabIndex = 12
        Me.cmdCheckHtml.Text = "Check HTML"
        Me.cmdCheckHtml.UseVisualStyleBackColor = True
        Me.cmdCheckHtml.Visible = False
        '
        'cmdDownloadAllHubs
        '
        Me.cmdDownloadAllHubs.Location = New System.Drawing.Point(1, 27)
        Me.cmdDownloadAllHubs.Name = "cmdDownloadAllHubs"
        Me.cmdDownloadAllHubs.Size = New System.Drawing.Size(63, 51)
        Me.cmdDownloadAllHubs.TabIndex = 13
        Me.cmdDownloadAllHubs.Text = "Download All Hub Titles"
        Me.cmdDownloadAllHubs.UseVisualStyleBackColor = True
        '
        'ofdHubList
        '
        Me.ofdHubList.FileName = "HubList.txt"
        '
        'cmdCheckFromFile
        '
        Me.cmdCheckFromFile.Location = New System.Drawing.Point(1, 235)
        Me.cmdCheckFromFile.Name = "cmdCheckFromFile"
        Me.cmdCheckFromFile.Size = New System.Drawing.Size(63, 61)
        Me.cmdCheckFromFile.TabIndex = 14
        Me.cmdCheckFromFile.Text = "Read Keywords from File"
        Me.cmdCheckFromFile.UseVisualStyleBackColor = True
        Me.cmdCheckFromFile.Visible = False
        '
        'cbBrowser
        '
        Me.cbBrowser.FormattingEnabled = True
        Me.cbBrowser.Location = New System.Drawing.Point(467, 27)
        Me.cbBrowser.Name = "cbBrowser"
        Me.cbBrowser.Size = New System.Drawing.Size(268, 21)
        Me.cbBrowser.TabIndex = 15
        '
        'lblBrowser
        '
        Me.lblBrowser.AutoSize = True
        Me.lblBrowser.Location = New System.Drawing.Point(416, 27)
        Me.lblBrowser.Name = "lblBrowser"
        Me.lblBrowser.Size = New System.Drawing.Size(45, 13)
        Me.lblBrowser.TabIndex = 16
        Me.lblBrowser.Text = "Browser"
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.Color.Cyan
        Me.lblStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStatus.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblStatus.Font = New System.Drawing.Font("Comic Sans MS", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(70, 81)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(369, 153)
        Me.lblStatus.TabIndex = 17
        Me.lblStatus.Text = "Please Wait..."
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblStatus.Visible = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(12, 81)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(42, 13)
        Me.LinkLabel1.TabIndex = 18
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Donate"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtURLPrompt
        '
        Me.txtURLPrompt.BackColor = System.Drawing.SystemColors.Control
        Me.txtURLPrompt.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtURLPrompt.Location = New System.Drawing.Point(0, 128)
        Me.txtURLPrompt.Multiline = True
        Me.txtURLPrompt.Name = "txtURLPrompt"
        Me.txtURLPrompt.Size = New System.Drawing.Size(63, 35)
        Me.txtURLPrompt.TabIndex = 19
        Me.txtURLPrompt.Text = "URL to Process"
        Me.txtURLPrompt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(939, 437)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.lblBrowser)
        Me.Controls.Add(Me.cbBrowser)
        Me.Controls.Add(Me.lbKeywordHits)
        Me.Controls.Add(Me.cmdCheckFromFile)
        Me.Controls.Add(Me.cmdDownloadAllHubs)
        Me.Controls.Add(Me.cmdCheckHtml)
        Me.Controls.Add(Me.cmdProcessKeywords)
        Me.Controls.Add(Me.wbAllHubs)
        Me.Controls.Add(Me.lbAllHubs)
        Me.Controls.Add(Me.txtHtml)
        Me.Controls.Add(Me.wbSearchEngine)
        Me.Controls.Add(Me.txtURL)
        Me.Controls.Add(Me.lbKeywords)
        Me.Controls.Add(Me.cmdCheck)
        Me.Controls.Add(Me.wbInCodeVisible)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.txtURLPrompt)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMain"
        Me.Text = "Keyword Processor"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdCheck As System.Windows.Forms.Button
    Friend WithEvents wbInCodeVisible As Skybound.Gecko.GeckoWebBrowser
    Friend WithEvents lbKeywordHits As System.Windows.Forms.ListBox
    Friend WithEvents lbKeywords As System.Windows.Forms.ListBox
    Friend WithEvents txtURL As System.Windows.Forms.TextBox
    Friend WithEvents wbSearchEngine As Skybound.Gecko.GeckoWebBrowser
    Friend WithEvents txtHtml As System.Windows.Forms.TextBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchEngineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GoogleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents YahooToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbAllHubs As System.Windows.Forms.ListBox
    Friend WithEvents wbAllHubs As Skybound.Gecko.GeckoWebBrowser
    Friend WithEvents cmdProcessKeywords As System.Windows.Forms.Button
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdCheckHtml As System.Windows.Forms.Button
    Friend WithEvents cmdDownloadAllHubs As System.Windows.Forms.Button
    Friend WithEvents BrowserWindowsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ofdHubList As System.Windows.Forms.OpenFileDialog
    Friend WithEvents HubsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoadHubsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FromFileToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FromInternetToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sfdHubList As System.Windows.Forms.SaveFileDialog
    Friend WithEvents KeywordsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAllToFilesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckAllKeywordsOnAllHubsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GooglecoinToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConfigurationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdCheckFromFile As System.Windows.Forms.Button
    Friend WithEvents mnuCheckIndexingOfAllHubsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cbBrowser As System.Windows.Forms.ComboBox
    Friend WithEvents lblBrowser As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents DonateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents OnlineDocumentationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtURLPrompt As System.Windows.Forms.TextBox

End Class
