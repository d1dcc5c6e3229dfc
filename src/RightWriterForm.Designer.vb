Partial Class RightWriterForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RightWriterForm))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.StopButton = New System.Windows.Forms.Button
        Me.PasteButton = New System.Windows.Forms.Button
        Me.AnalyzeButton = New System.Windows.Forms.Button
        Me.ReportTabControl = New System.Windows.Forms.TabControl
        Me.InputPage = New System.Windows.Forms.TabPage
        Me.TextToAnalyzeRTB = New System.Windows.Forms.RichTextBox
        Me.CopyPasteContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyContextMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PasteContextMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SelectAllContextItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HTMLPage = New System.Windows.Forms.TabPage
        Me.RightWriteBrowser = New System.Windows.Forms.WebBrowser
        Me.AnalysisReportContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ShowHtmlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LTReportPage = New System.Windows.Forms.TabPage
        Me.LTBrowser = New System.Windows.Forms.WebBrowser
        Me.SummaryPage = New System.Windows.Forms.TabPage
        Me.ResultsBrowser = New System.Windows.Forms.WebBrowser
        Me.SummaryContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ShowSummaryCode = New System.Windows.Forms.ToolStripMenuItem
        Me.ClearButton = New System.Windows.Forms.Button
        Me.RightWriterMainToolStrip = New System.Windows.Forms.ToolStrip
        Me.OpenToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.PasteToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.AnalyzeToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ClearToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.SpellCheckButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.RunMSWordButton = New System.Windows.Forms.Button
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReadMeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MainStatusStrip = New System.Windows.Forms.StatusStrip
        Me.RightWriterSP = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel
        Me.SpellingLanguageText = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.GrammarLanguageText = New System.Windows.Forms.ToolStripStatusLabel
        Me.StyleLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.AnalysisStyle = New System.Windows.Forms.ToolStripStatusLabel
        Me.StatusProgressBar = New System.Windows.Forms.ToolStripProgressBar
        Me.WordVersionInstalled = New System.Windows.Forms.ToolStripStatusLabel
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenTextFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.OpenAnalysisFileMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintSummaryReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintGrammarCorrectionReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExecuteShell = New System.Diagnostics.Process
        Me.RightWriterMainMenuStrip = New System.Windows.Forms.MenuStrip
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FindOnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ActionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AnalyzeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ClearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SetReportFontToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenFileContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenTextFile = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenAnalysisReport = New System.Windows.Forms.ToolStripMenuItem
        Me.DataFolderFilesMonitor = New System.IO.FileSystemWatcher
        Me.DataFolderMonitor = New System.IO.FileSystemWatcher
        Me.Speller = New NetSpell.SpellChecker.Spelling(Me.components)
        Me.WordDictionary = New NetSpell.SpellChecker.Dictionary.WordDictionary(Me.components)
        Me.LTFolderMonitor = New System.IO.FileSystemWatcher
        Me.InstallFileWatcher = New System.IO.FileSystemWatcher
        Me.TableLayoutPanel1.SuspendLayout()
        Me.ReportTabControl.SuspendLayout()
        Me.InputPage.SuspendLayout()
        Me.CopyPasteContextMenu.SuspendLayout()
        Me.HTMLPage.SuspendLayout()
        Me.AnalysisReportContextMenu.SuspendLayout()
        Me.LTReportPage.SuspendLayout()
        Me.SummaryPage.SuspendLayout()
        Me.SummaryContextMenu.SuspendLayout()
        Me.RightWriterMainToolStrip.SuspendLayout()
        Me.MainStatusStrip.SuspendLayout()
        Me.RightWriterMainMenuStrip.SuspendLayout()
        Me.OpenFileContextMenu.SuspendLayout()
        CType(Me.DataFolderFilesMonitor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataFolderMonitor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LTFolderMonitor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InstallFileWatcher, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackgroundImage = My.Resources.Resources.bg
        Me.TableLayoutPanel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.51481!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 41.48393!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.48646!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.65751!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 4.857296!))
        Me.TableLayoutPanel1.Controls.Add(Me.StopButton, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PasteButton, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.AnalyzeButton, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ReportTabControl, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.ClearButton, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.RightWriterMainToolStrip, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.RunMSWordButton, 2, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.GrowStyle = System.Windows.Forms.TableLayoutPanelGrowStyle.FixedSize
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 24)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(700, 354)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'StopButton
        '
        Me.StopButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.StopButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.StopButton.Enabled = False
        Me.StopButton.Image = My.Resources.Resources._Stop
        Me.StopButton.Location = New System.Drawing.Point(667, 3)
        Me.StopButton.Name = "StopButton"
        Me.StopButton.Size = New System.Drawing.Size(30, 23)
        Me.StopButton.TabIndex = 4
        Me.StopButton.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.StopButton.UseVisualStyleBackColor = True
        '
        'PasteButton
        '
        Me.PasteButton.BackColor = System.Drawing.Color.LightYellow
        Me.PasteButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PasteButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PasteButton.ForeColor = System.Drawing.Color.Maroon
        Me.PasteButton.Image = My.Resources.Resources.Paste
        Me.PasteButton.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.PasteButton.Location = New System.Drawing.Point(3, 32)
        Me.PasteButton.MaximumSize = New System.Drawing.Size(0, 25)
        Me.PasteButton.Name = "PasteButton"
        Me.PasteButton.Size = New System.Drawing.Size(109, 24)
        Me.PasteButton.TabIndex = 4
        Me.PasteButton.Text = "Paste"
        Me.PasteButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.PasteButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PasteButton.UseVisualStyleBackColor = False
        '
        'AnalyzeButton
        '
        Me.AnalyzeButton.BackColor = System.Drawing.Color.LightYellow
        Me.AnalyzeButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AnalyzeButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnalyzeButton.ForeColor = System.Drawing.Color.Maroon
        Me.AnalyzeButton.Image = My.Resources.Resources.Analyze
        Me.AnalyzeButton.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.AnalyzeButton.Location = New System.Drawing.Point(118, 32)
        Me.AnalyzeButton.MaximumSize = New System.Drawing.Size(0, 25)
        Me.AnalyzeButton.Name = "AnalyzeButton"
        Me.AnalyzeButton.Size = New System.Drawing.Size(284, 24)
        Me.AnalyzeButton.TabIndex = 0
        Me.AnalyzeButton.Text = "Analyze..."
        Me.AnalyzeButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.AnalyzeButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.AnalyzeButton.UseVisualStyleBackColor = False
        '
        'ReportTabControl
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.ReportTabControl, 5)
        Me.ReportTabControl.Controls.Add(Me.InputPage)
        Me.ReportTabControl.Controls.Add(Me.HTMLPage)
        Me.ReportTabControl.Controls.Add(Me.LTReportPage)
        Me.ReportTabControl.Controls.Add(Me.SummaryPage)
        Me.ReportTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ReportTabControl.Enabled = False
        Me.ReportTabControl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReportTabControl.Location = New System.Drawing.Point(3, 62)
        Me.ReportTabControl.Name = "ReportTabControl"
        Me.ReportTabControl.SelectedIndex = 0
        Me.ReportTabControl.Size = New System.Drawing.Size(694, 289)
        Me.ReportTabControl.TabIndex = 2
        '
        'InputPage
        '
        Me.InputPage.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.InputPage.Controls.Add(Me.TextToAnalyzeRTB)
        Me.InputPage.Location = New System.Drawing.Point(4, 22)
        Me.InputPage.Name = "InputPage"
        Me.InputPage.Padding = New System.Windows.Forms.Padding(3)
        Me.InputPage.Size = New System.Drawing.Size(686, 263)
        Me.InputPage.TabIndex = 0
        Me.InputPage.Text = "Text to Analyze"
        Me.InputPage.UseVisualStyleBackColor = True
        '
        'TextToAnalyzeRTB
        '
        Me.TextToAnalyzeRTB.AutoWordSelection = True
        Me.TextToAnalyzeRTB.BackColor = System.Drawing.Color.White
        Me.TextToAnalyzeRTB.ContextMenuStrip = Me.CopyPasteContextMenu
        Me.TextToAnalyzeRTB.DataBindings.Add(New System.Windows.Forms.Binding("DetectUrls", My.MySettings.Default, "RecognizeURLS", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TextToAnalyzeRTB.DetectUrls = My.MySettings.Default.RecognizeURLS
        Me.TextToAnalyzeRTB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextToAnalyzeRTB.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextToAnalyzeRTB.HideSelection = False
        Me.TextToAnalyzeRTB.Location = New System.Drawing.Point(3, 3)
        Me.TextToAnalyzeRTB.MaxLength = 2000
        Me.TextToAnalyzeRTB.Name = "TextToAnalyzeRTB"
        Me.TextToAnalyzeRTB.ShowSelectionMargin = True
        Me.TextToAnalyzeRTB.Size = New System.Drawing.Size(680, 257)
        Me.TextToAnalyzeRTB.TabIndex = 0
        Me.TextToAnalyzeRTB.Text = ""
        '
        'CopyPasteContextMenu
        '
        Me.CopyPasteContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyContextMenuItem, Me.PasteContextMenuItem, Me.SelectAllContextItem})
        Me.CopyPasteContextMenu.Name = "CopyPasteContextMenu"
        Me.CopyPasteContextMenu.ShowImageMargin = False
        Me.CopyPasteContextMenu.Size = New System.Drawing.Size(140, 70)
        '
        'CopyContextMenuItem
        '
        Me.CopyContextMenuItem.Name = "CopyContextMenuItem"
        Me.CopyContextMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyContextMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.CopyContextMenuItem.Text = "Copy"
        '
        'PasteContextMenuItem
        '
        Me.PasteContextMenuItem.Name = "PasteContextMenuItem"
        Me.PasteContextMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.PasteContextMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.PasteContextMenuItem.Text = "Paste"
        '
        'SelectAllContextItem
        '
        Me.SelectAllContextItem.Name = "SelectAllContextItem"
        Me.SelectAllContextItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.SelectAllContextItem.Size = New System.Drawing.Size(139, 22)
        Me.SelectAllContextItem.Text = "Select All"
        '
        'HTMLPage
        '
        Me.HTMLPage.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.HTMLPage.Controls.Add(Me.RightWriteBrowser)
        Me.HTMLPage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HTMLPage.Location = New System.Drawing.Point(4, 22)
        Me.HTMLPage.Name = "HTMLPage"
        Me.HTMLPage.Padding = New System.Windows.Forms.Padding(3)
        Me.HTMLPage.Size = New System.Drawing.Size(686, 263)
        Me.HTMLPage.TabIndex = 2
        Me.HTMLPage.Text = "Analysis Results"
        Me.HTMLPage.UseVisualStyleBackColor = True
        '
        'RightWriteBrowser
        '
        Me.RightWriteBrowser.AllowNavigation = False
        Me.RightWriteBrowser.AllowWebBrowserDrop = False
        Me.RightWriteBrowser.ContextMenuStrip = Me.AnalysisReportContextMenu
        Me.RightWriteBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RightWriteBrowser.IsWebBrowserContextMenuEnabled = False
        Me.RightWriteBrowser.Location = New System.Drawing.Point(3, 3)
        Me.RightWriteBrowser.MinimumSize = New System.Drawing.Size(20, 20)
        Me.RightWriteBrowser.Name = "RightWriteBrowser"
        Me.RightWriteBrowser.ScriptErrorsSuppressed = True
        Me.RightWriteBrowser.Size = New System.Drawing.Size(680, 257)
        Me.RightWriteBrowser.TabIndex = 0
        Me.RightWriteBrowser.Url = New System.Uri("", System.UriKind.Relative)
        '
        'AnalysisReportContextMenu
        '
        Me.AnalysisReportContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowHtmlToolStripMenuItem})
        Me.AnalysisReportContextMenu.Name = "AnalysisReportContextMenu"
        Me.AnalysisReportContextMenu.Size = New System.Drawing.Size(143, 26)
        '
        'ShowHtmlToolStripMenuItem
        '
        Me.ShowHtmlToolStripMenuItem.Name = "ShowHtmlToolStripMenuItem"
        Me.ShowHtmlToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.ShowHtmlToolStripMenuItem.Text = "Show Html..."
        '
        'LTReportPage
        '
        Me.LTReportPage.BackgroundImage = My.Resources.Resources.Grammar
        Me.LTReportPage.Controls.Add(Me.LTBrowser)
        Me.LTReportPage.Location = New System.Drawing.Point(4, 22)
        Me.LTReportPage.Name = "LTReportPage"
        Me.LTReportPage.Size = New System.Drawing.Size(686, 263)
        Me.LTReportPage.TabIndex = 4
        Me.LTReportPage.Text = "Correction"
        Me.LTReportPage.UseVisualStyleBackColor = True
        '
        'LTBrowser
        '
        Me.LTBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LTBrowser.Location = New System.Drawing.Point(0, 0)
        Me.LTBrowser.MinimumSize = New System.Drawing.Size(20, 20)
        Me.LTBrowser.Name = "LTBrowser"
        Me.LTBrowser.Size = New System.Drawing.Size(686, 263)
        Me.LTBrowser.TabIndex = 0
        '
        'SummaryPage
        '
        Me.SummaryPage.BackgroundImage = My.Resources.Resources.bg_summary
        Me.SummaryPage.Controls.Add(Me.ResultsBrowser)
        Me.SummaryPage.Location = New System.Drawing.Point(4, 22)
        Me.SummaryPage.Name = "SummaryPage"
        Me.SummaryPage.Padding = New System.Windows.Forms.Padding(3)
        Me.SummaryPage.Size = New System.Drawing.Size(686, 263)
        Me.SummaryPage.TabIndex = 3
        Me.SummaryPage.Text = "Summary Page"
        Me.SummaryPage.UseVisualStyleBackColor = True
        '
        'ResultsBrowser
        '
        Me.ResultsBrowser.AllowWebBrowserDrop = False
        Me.ResultsBrowser.ContextMenuStrip = Me.SummaryContextMenu
        Me.ResultsBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ResultsBrowser.IsWebBrowserContextMenuEnabled = False
        Me.ResultsBrowser.Location = New System.Drawing.Point(3, 3)
        Me.ResultsBrowser.MinimumSize = New System.Drawing.Size(20, 20)
        Me.ResultsBrowser.Name = "ResultsBrowser"
        Me.ResultsBrowser.ScriptErrorsSuppressed = True
        Me.ResultsBrowser.Size = New System.Drawing.Size(680, 257)
        Me.ResultsBrowser.TabIndex = 0
        Me.ResultsBrowser.Url = New System.Uri("about:blank", System.UriKind.Absolute)
        '
        'SummaryContextMenu
        '
        Me.SummaryContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowSummaryCode})
        Me.SummaryContextMenu.Name = "SummaryContextMenu"
        Me.SummaryContextMenu.Size = New System.Drawing.Size(143, 26)
        '
        'ShowSummaryCode
        '
        Me.ShowSummaryCode.Name = "ShowSummaryCode"
        Me.ShowSummaryCode.Size = New System.Drawing.Size(142, 22)
        Me.ShowSummaryCode.Text = "Show Html..."
        '
        'ClearButton
        '
        Me.ClearButton.BackColor = System.Drawing.Color.LightYellow
        Me.TableLayoutPanel1.SetColumnSpan(Me.ClearButton, 2)
        Me.ClearButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ClearButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClearButton.ForeColor = System.Drawing.Color.Maroon
        Me.ClearButton.Image = My.Resources.Resources.Clear
        Me.ClearButton.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.ClearButton.Location = New System.Drawing.Point(586, 32)
        Me.ClearButton.Name = "ClearButton"
        Me.ClearButton.Size = New System.Drawing.Size(111, 24)
        Me.ClearButton.TabIndex = 3
        Me.ClearButton.Text = "Clear"
        Me.ClearButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ClearButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ClearButton.UseVisualStyleBackColor = False
        '
        'RightWriterMainToolStrip
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.RightWriterMainToolStrip, 4)
        Me.RightWriterMainToolStrip.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RightWriterMainToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripButton, Me.PasteToolStripButton, Me.toolStripSeparator3, Me.AnalyzeToolStripButton, Me.ToolStripSeparator4, Me.ClearToolStripButton, Me.ToolStripSeparator6, Me.SpellCheckButton, Me.ToolStripSeparator1, Me.HelpToolStripButton})
        Me.RightWriterMainToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.RightWriterMainToolStrip.Name = "RightWriterMainToolStrip"
        Me.RightWriterMainToolStrip.Size = New System.Drawing.Size(664, 29)
        Me.RightWriterMainToolStrip.TabIndex = 3
        Me.RightWriterMainToolStrip.Text = "ToolStrip1"
        '
        'OpenToolStripButton
        '
        Me.OpenToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.OpenToolStripButton.Image = CType(resources.GetObject("OpenToolStripButton.Image"), System.Drawing.Image)
        Me.OpenToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OpenToolStripButton.Name = "OpenToolStripButton"
        Me.OpenToolStripButton.Size = New System.Drawing.Size(23, 26)
        Me.OpenToolStripButton.Text = "&Open File"
        '
        'PasteToolStripButton
        '
        Me.PasteToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PasteToolStripButton.Image = My.Resources.Resources.Paste
        Me.PasteToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PasteToolStripButton.Name = "PasteToolStripButton"
        Me.PasteToolStripButton.Size = New System.Drawing.Size(23, 26)
        Me.PasteToolStripButton.Text = "&Paste"
        '
        'toolStripSeparator3
        '
        Me.toolStripSeparator3.Name = "toolStripSeparator3"
        Me.toolStripSeparator3.Size = New System.Drawing.Size(6, 29)
        '
        'AnalyzeToolStripButton
        '
        Me.AnalyzeToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.AnalyzeToolStripButton.Image = My.Resources.Resources.Analyze
        Me.AnalyzeToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AnalyzeToolStripButton.Name = "AnalyzeToolStripButton"
        Me.AnalyzeToolStripButton.Size = New System.Drawing.Size(23, 26)
        Me.AnalyzeToolStripButton.Text = "Analyze"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 29)
        '
        'ClearToolStripButton
        '
        Me.ClearToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ClearToolStripButton.Image = My.Resources.Resources.Clear
        Me.ClearToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ClearToolStripButton.Name = "ClearToolStripButton"
        Me.ClearToolStripButton.Size = New System.Drawing.Size(23, 26)
        Me.ClearToolStripButton.Text = "Clear"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 29)
        '
        'SpellCheckButton
        '
        Me.SpellCheckButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SpellCheckButton.Image = My.Resources.Resources.Spelling
        Me.SpellCheckButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SpellCheckButton.Name = "SpellCheckButton"
        Me.SpellCheckButton.Size = New System.Drawing.Size(23, 26)
        Me.SpellCheckButton.Text = "Spell Check"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 29)
        '
        'HelpToolStripButton
        '
        Me.HelpToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HelpToolStripButton.Image = CType(resources.GetObject("HelpToolStripButton.Image"), System.Drawing.Image)
        Me.HelpToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HelpToolStripButton.Name = "HelpToolStripButton"
        Me.HelpToolStripButton.Size = New System.Drawing.Size(23, 26)
        Me.HelpToolStripButton.Text = "Show ReadMe"
        '
        'RunMSWordButton
        '
        Me.RunMSWordButton.BackColor = System.Drawing.Color.LightYellow
        Me.RunMSWordButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RunMSWordButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RunMSWordButton.ForeColor = System.Drawing.Color.Maroon
        Me.RunMSWordButton.Location = New System.Drawing.Point(408, 32)
        Me.RunMSWordButton.Name = "RunMSWordButton"
        Me.RunMSWordButton.Size = New System.Drawing.Size(172, 24)
        Me.RunMSWordButton.TabIndex = 5
        Me.RunMSWordButton.Text = "MS Word Grammar/Spellcheck"
        Me.RunMSWordButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RunMSWordButton.UseVisualStyleBackColor = False
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReadMeToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Image = My.Resources.Resources.Help
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'ReadMeToolStripMenuItem
        '
        Me.ReadMeToolStripMenuItem.Name = "ReadMeToolStripMenuItem"
        Me.ReadMeToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.ReadMeToolStripMenuItem.Text = "RightWriter User Manual"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'MainStatusStrip
        '
        Me.MainStatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RightWriterSP, Me.ToolStripStatusLabel3, Me.SpellingLanguageText, Me.ToolStripStatusLabel2, Me.GrammarLanguageText, Me.StyleLabel, Me.AnalysisStyle, Me.StatusProgressBar, Me.WordVersionInstalled})
        Me.MainStatusStrip.Location = New System.Drawing.Point(0, 378)
        Me.MainStatusStrip.Name = "MainStatusStrip"
        Me.MainStatusStrip.Size = New System.Drawing.Size(700, 22)
        Me.MainStatusStrip.TabIndex = 1
        Me.MainStatusStrip.Text = "StatusStrip1"
        '
        'RightWriterSP
        '
        Me.RightWriterSP.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RightWriterSP.Name = "RightWriterSP"
        Me.RightWriterSP.Size = New System.Drawing.Size(613, 17)
        Me.RightWriterSP.Spring = True
        Me.RightWriterSP.Text = "Ready"
        Me.RightWriterSP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Image = My.Resources.Resources.Spelling
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(16, 17)
        '
        'SpellingLanguageText
        '
        Me.SpellingLanguageText.Name = "SpellingLanguageText"
        Me.SpellingLanguageText.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.SpellingLanguageText.Size = New System.Drawing.Size(5, 17)
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Image = My.Resources.Resources.Grammar
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(16, 17)
        '
        'GrammarLanguageText
        '
        Me.GrammarLanguageText.Name = "GrammarLanguageText"
        Me.GrammarLanguageText.Size = New System.Drawing.Size(0, 17)
        '
        'StyleLabel
        '
        Me.StyleLabel.Name = "StyleLabel"
        Me.StyleLabel.Size = New System.Drawing.Size(35, 17)
        Me.StyleLabel.Text = "Style:"
        '
        'AnalysisStyle
        '
        Me.AnalysisStyle.Name = "AnalysisStyle"
        Me.AnalysisStyle.Size = New System.Drawing.Size(0, 17)
        '
        'StatusProgressBar
        '
        Me.StatusProgressBar.MarqueeAnimationSpeed = 10
        Me.StatusProgressBar.Name = "StatusProgressBar"
        Me.StatusProgressBar.Size = New System.Drawing.Size(100, 16)
        Me.StatusProgressBar.Step = 5
        Me.StatusProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.StatusProgressBar.Visible = False
        '
        'WordVersionInstalled
        '
        Me.WordVersionInstalled.Name = "WordVersionInstalled"
        Me.WordVersionInstalled.Size = New System.Drawing.Size(0, 17)
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenTextFileToolStripMenuItem, Me.ToolStripSeparator5, Me.OpenAnalysisFileMenuItem, Me.SaveToolStripMenuItem, Me.PrintToolStripMenuItem, Me.PrintSummaryReportToolStripMenuItem, Me.PrintGrammarCorrectionReportToolStripMenuItem, Me.ToolStripSeparator2, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(43, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'OpenTextFileToolStripMenuItem
        '
        Me.OpenTextFileToolStripMenuItem.Name = "OpenTextFileToolStripMenuItem"
        Me.OpenTextFileToolStripMenuItem.Size = New System.Drawing.Size(297, 22)
        Me.OpenTextFileToolStripMenuItem.Text = "Open Text File..."
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(294, 6)
        '
        'OpenAnalysisFileMenuItem
        '
        Me.OpenAnalysisFileMenuItem.Name = "OpenAnalysisFileMenuItem"
        Me.OpenAnalysisFileMenuItem.Size = New System.Drawing.Size(297, 22)
        Me.OpenAnalysisFileMenuItem.Text = "Open Analysis Report..."
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(297, 22)
        Me.SaveToolStripMenuItem.Text = "Save Analysis Report..."
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(297, 22)
        Me.PrintToolStripMenuItem.Text = "Print Analysis Report..."
        '
        'PrintSummaryReportToolStripMenuItem
        '
        Me.PrintSummaryReportToolStripMenuItem.Name = "PrintSummaryReportToolStripMenuItem"
        Me.PrintSummaryReportToolStripMenuItem.Size = New System.Drawing.Size(297, 22)
        Me.PrintSummaryReportToolStripMenuItem.Text = "Print Summary Report..."
        '
        'PrintGrammarCorrectionReportToolStripMenuItem
        '
        Me.PrintGrammarCorrectionReportToolStripMenuItem.Name = "PrintGrammarCorrectionReportToolStripMenuItem"
        Me.PrintGrammarCorrectionReportToolStripMenuItem.Size = New System.Drawing.Size(297, 22)
        Me.PrintGrammarCorrectionReportToolStripMenuItem.Text = "Print Grammar Correction Report..."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(294, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(297, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'ExecuteShell
        '
        Me.ExecuteShell.EnableRaisingEvents = True
        Me.ExecuteShell.StartInfo.Arguments = "/B test.txt test.out"
        Me.ExecuteShell.StartInfo.CreateNoWindow = True
        Me.ExecuteShell.StartInfo.Domain = ""
        Me.ExecuteShell.StartInfo.ErrorDialog = True
        Me.ExecuteShell.StartInfo.FileName = "right.exe"
        Me.ExecuteShell.StartInfo.LoadUserProfile = True
        Me.ExecuteShell.StartInfo.Password = Nothing
        Me.ExecuteShell.StartInfo.StandardErrorEncoding = Nothing
        Me.ExecuteShell.StartInfo.StandardOutputEncoding = Nothing
        Me.ExecuteShell.StartInfo.UserName = ""
        Me.ExecuteShell.StartInfo.Verb = "open"
        Me.ExecuteShell.StartInfo.WindowStyle = System.Diagnostics.ProcessWindowStyle.Hidden
        Me.ExecuteShell.StartInfo.WorkingDirectory = "C:\RW5\"
        Me.ExecuteShell.SynchronizingObject = Me
        '
        'RightWriterMainMenuStrip
        '
        Me.RightWriterMainMenuStrip.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RightWriterMainMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.ActionToolStripMenuItem, Me.HelpToolStripMenuItem, Me.ToolsToolStripMenuItem})
        Me.RightWriterMainMenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.RightWriterMainMenuStrip.Name = "RightWriterMainMenuStrip"
        Me.RightWriterMainMenuStrip.Size = New System.Drawing.Size(700, 24)
        Me.RightWriterMainMenuStrip.TabIndex = 2
        Me.RightWriterMainMenuStrip.Text = "MenuStrip1"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.SelectAllToolStripMenuItem, Me.FindOnToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.CopyToolStripMenuItem.Text = "Copy"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Image = My.Resources.Resources.Paste
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.PasteToolStripMenuItem.Text = "Paste"
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.SelectAllToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.SelectAllToolStripMenuItem.Text = "Select All..."
        '
        'FindOnToolStripMenuItem
        '
        Me.FindOnToolStripMenuItem.Name = "FindOnToolStripMenuItem"
        Me.FindOnToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.FindOnToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.FindOnToolStripMenuItem.Text = "Find"
        '
        'ActionToolStripMenuItem
        '
        Me.ActionToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AnalyzeToolStripMenuItem, Me.ClearToolStripMenuItem})
        Me.ActionToolStripMenuItem.Name = "ActionToolStripMenuItem"
        Me.ActionToolStripMenuItem.Size = New System.Drawing.Size(58, 20)
        Me.ActionToolStripMenuItem.Text = "Action"
        '
        'AnalyzeToolStripMenuItem
        '
        Me.AnalyzeToolStripMenuItem.Image = My.Resources.Resources.Analyze
        Me.AnalyzeToolStripMenuItem.Name = "AnalyzeToolStripMenuItem"
        Me.AnalyzeToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.AnalyzeToolStripMenuItem.Text = "Analyze"
        '
        'ClearToolStripMenuItem
        '
        Me.ClearToolStripMenuItem.Image = My.Resources.Resources.Clear
        Me.ClearToolStripMenuItem.Name = "ClearToolStripMenuItem"
        Me.ClearToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.ClearToolStripMenuItem.Text = "Clear"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OptionsToolStripMenuItem, Me.SetReportFontToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(54, 20)
        Me.ToolsToolStripMenuItem.Text = "Tools"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.OptionsToolStripMenuItem.Text = "Options..."
        '
        'SetReportFontToolStripMenuItem
        '
        Me.SetReportFontToolStripMenuItem.Name = "SetReportFontToolStripMenuItem"
        Me.SetReportFontToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.SetReportFontToolStripMenuItem.Text = "Set Report font..."
        '
        'OpenFileContextMenu
        '
        Me.OpenFileContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenTextFile, Me.OpenAnalysisReport})
        Me.OpenFileContextMenu.Name = "OpenFileContextMenu"
        Me.OpenFileContextMenu.Size = New System.Drawing.Size(188, 48)
        '
        'OpenTextFile
        '
        Me.OpenTextFile.Name = "OpenTextFile"
        Me.OpenTextFile.Size = New System.Drawing.Size(187, 22)
        Me.OpenTextFile.Text = "Open Text File"
        '
        'OpenAnalysisReport
        '
        Me.OpenAnalysisReport.Name = "OpenAnalysisReport"
        Me.OpenAnalysisReport.Size = New System.Drawing.Size(187, 22)
        Me.OpenAnalysisReport.Text = "Open Analysis Report"
        '
        'DataFolderFilesMonitor
        '
        Me.DataFolderFilesMonitor.EnableRaisingEvents = True
        Me.DataFolderFilesMonitor.SynchronizingObject = Me
        '
        'DataFolderMonitor
        '
        Me.DataFolderMonitor.EnableRaisingEvents = True
        Me.DataFolderMonitor.Filter = "Data"
        Me.DataFolderMonitor.NotifyFilter = System.IO.NotifyFilters.DirectoryName
        Me.DataFolderMonitor.SynchronizingObject = Me
        '
        'Speller
        '
        Me.Speller.Dictionary = Me.WordDictionary
        '
        'WordDictionary
        '
        Me.WordDictionary.DictionaryFolder = "C:\Projects\RightWriter\RightWriter\bin"
        Me.WordDictionary.UserFile = "rightwriter.dic"
        '
        'LTFolderMonitor
        '
        Me.LTFolderMonitor.EnableRaisingEvents = True
        Me.LTFolderMonitor.IncludeSubdirectories = True
        Me.LTFolderMonitor.SynchronizingObject = Me
        '
        'InstallFileWatcher
        '
        Me.InstallFileWatcher.EnableRaisingEvents = True
        Me.InstallFileWatcher.SynchronizingObject = Me
        '
        'RightWriterForm
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImage = My.Resources.Resources.bg
        Me.CancelButton = Me.StopButton
        Me.ClientSize = New System.Drawing.Size(700, 400)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.MainStatusStrip)
        Me.Controls.Add(Me.RightWriterMainMenuStrip)
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Location", My.MySettings.Default, "MyLocation", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = My.MySettings.Default.MyLocation
        Me.Name = "RightWriterForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RightWriter® - Grammar Analysis Tool www.grammar-tool.example (Shareware Version)"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ReportTabControl.ResumeLayout(False)
        Me.InputPage.ResumeLayout(False)
        Me.CopyPasteContextMenu.ResumeLayout(False)
        Me.HTMLPage.ResumeLayout(False)
        Me.AnalysisReportContextMenu.ResumeLayout(False)
        Me.LTReportPage.ResumeLayout(False)
        Me.SummaryPage.ResumeLayout(False)
        Me.SummaryContextMenu.ResumeLayout(False)
        Me.RightWriterMainToolStrip.ResumeLayout(False)
        Me.RightWriterMainToolStrip.PerformLayout()
        Me.MainStatusStrip.ResumeLayout(False)
        Me.MainStatusStrip.PerformLayout()
        Me.RightWriterMainMenuStrip.ResumeLayout(False)
        Me.RightWriterMainMenuStrip.PerformLayout()
        Me.OpenFileContextMenu.ResumeLayout(False)
        CType(Me.DataFolderFilesMonitor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataFolderMonitor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LTFolderMonitor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InstallFileWatcher, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
