<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PropertyPages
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PropertyPages))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.WritingStylePage = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.IgnoreLongSentence = New System.Windows.Forms.CheckBox
        Me.IgnorePassiveVoice = New System.Windows.Forms.CheckBox
        Me.WritingStyleGroupBox = New System.Windows.Forms.GroupBox
        Me.Fiction = New System.Windows.Forms.RadioButton
        Me.Technical = New System.Windows.Forms.RadioButton
        Me.GeneralPublic = New System.Windows.Forms.RadioButton
        Me.ColorPage = New System.Windows.Forms.TabPage
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.SetParagraphBackColor = New System.Windows.Forms.Button
        Me.SetFlechKincaidColor = New System.Windows.Forms.Button
        Me.SetFogColor = New System.Windows.Forms.Button
        Me.SetRelativeStrengthColor = New System.Windows.Forms.Button
        Me.SetDescriptiveIndexColor = New System.Windows.Forms.Button
        Me.SetUsageColor = New System.Windows.Forms.Button
        Me.SetGrammarColor = New System.Windows.Forms.Button
        Me.SetJargonIndexColor = New System.Windows.Forms.Button
        Me.SetCapitalizationColor = New System.Windows.Forms.Button
        Me.SetStyleColor = New System.Windows.Forms.Button
        Me.SetPunctuationColor = New System.Windows.Forms.Button
        Me.OtherSettingsPage = New System.Windows.Forms.TabPage
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.SpellCheckLanguage = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GrammarLanguage = New System.Windows.Forms.ComboBox
        Me.DetectEmailAddresses = New System.Windows.Forms.CheckBox
        Me.DetectURLS = New System.Windows.Forms.CheckBox
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.WritingStylePage.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.WritingStyleGroupBox.SuspendLayout()
        Me.ColorPage.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.OtherSettingsPage.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 63.1068!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 36.8932!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(497, 282)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(162, 29)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.BackgroundImage = My.Resources.Resources.bg_summary
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(96, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Apply and Close"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.BackgroundImage = My.Resources.Resources.bg_summary
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(105, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(54, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.WritingStylePage)
        Me.TabControl1.Controls.Add(Me.ColorPage)
        Me.TabControl1.Controls.Add(Me.OtherSettingsPage)
        Me.TabControl1.Location = New System.Drawing.Point(3, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(656, 265)
        Me.TabControl1.TabIndex = 2
        '
        'WritingStylePage
        '
        Me.WritingStylePage.BackgroundImage = My.Resources.Resources.bg_summary
        Me.WritingStylePage.Controls.Add(Me.GroupBox1)
        Me.WritingStylePage.Controls.Add(Me.WritingStyleGroupBox)
        Me.WritingStylePage.Location = New System.Drawing.Point(4, 22)
        Me.WritingStylePage.Name = "WritingStylePage"
        Me.WritingStylePage.Padding = New System.Windows.Forms.Padding(3)
        Me.WritingStylePage.Size = New System.Drawing.Size(648, 239)
        Me.WritingStylePage.TabIndex = 2
        Me.WritingStylePage.Text = "Writing Style"
        Me.WritingStylePage.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackgroundImage = My.Resources.Resources.bg_summary
        Me.GroupBox1.Controls.Add(Me.IgnoreLongSentence)
        Me.GroupBox1.Controls.Add(Me.IgnorePassiveVoice)
        Me.GroupBox1.Location = New System.Drawing.Point(223, 26)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(144, 98)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Ignore Following Rules"
        '
        'IgnoreLongSentence
        '
        Me.IgnoreLongSentence.AutoSize = True
        Me.IgnoreLongSentence.Checked = My.MySettings.Default.IgnoreLongSentence
        Me.IgnoreLongSentence.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "IgnoreLongSentence", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.IgnoreLongSentence.Location = New System.Drawing.Point(6, 43)
        Me.IgnoreLongSentence.Name = "IgnoreLongSentence"
        Me.IgnoreLongSentence.Size = New System.Drawing.Size(99, 17)
        Me.IgnoreLongSentence.TabIndex = 1
        Me.IgnoreLongSentence.Text = "Long Sentence"
        Me.IgnoreLongSentence.UseVisualStyleBackColor = True
        '
        'IgnorePassiveVoice
        '
        Me.IgnorePassiveVoice.AutoSize = True
        Me.IgnorePassiveVoice.Checked = My.MySettings.Default.IgnorePassiveVoice
        Me.IgnorePassiveVoice.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "IgnorePassiveVoice", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.IgnorePassiveVoice.Location = New System.Drawing.Point(6, 20)
        Me.IgnorePassiveVoice.Name = "IgnorePassiveVoice"
        Me.IgnorePassiveVoice.Size = New System.Drawing.Size(93, 17)
        Me.IgnorePassiveVoice.TabIndex = 0
        Me.IgnorePassiveVoice.Text = "Passive Voice"
        Me.IgnorePassiveVoice.UseVisualStyleBackColor = True
        '
        'WritingStyleGroupBox
        '
        Me.WritingStyleGroupBox.BackgroundImage = My.Resources.Resources.bg_summary
        Me.WritingStyleGroupBox.Controls.Add(Me.Fiction)
        Me.WritingStyleGroupBox.Controls.Add(Me.Technical)
        Me.WritingStyleGroupBox.Controls.Add(Me.GeneralPublic)
        Me.WritingStyleGroupBox.Location = New System.Drawing.Point(24, 26)
        Me.WritingStyleGroupBox.Name = "WritingStyleGroupBox"
        Me.WritingStyleGroupBox.Size = New System.Drawing.Size(181, 98)
        Me.WritingStyleGroupBox.TabIndex = 0
        Me.WritingStyleGroupBox.TabStop = False
        Me.WritingStyleGroupBox.Text = "Select a default writing style"
        '
        'Fiction
        '
        Me.Fiction.AutoSize = True
        Me.Fiction.BackgroundImage = My.Resources.Resources.bg_summary
        Me.Fiction.Location = New System.Drawing.Point(6, 65)
        Me.Fiction.Name = "Fiction"
        Me.Fiction.Size = New System.Drawing.Size(56, 17)
        Me.Fiction.TabIndex = 2
        Me.Fiction.Text = "Fiction"
        Me.Fiction.UseVisualStyleBackColor = True
        '
        'Technical
        '
        Me.Technical.AutoSize = True
        Me.Technical.BackgroundImage = My.Resources.Resources.bg_summary
        Me.Technical.Location = New System.Drawing.Point(6, 42)
        Me.Technical.Name = "Technical"
        Me.Technical.Size = New System.Drawing.Size(72, 17)
        Me.Technical.TabIndex = 1
        Me.Technical.Text = "Technical"
        Me.Technical.UseVisualStyleBackColor = True
        '
        'GeneralPublic
        '
        Me.GeneralPublic.AutoSize = True
        Me.GeneralPublic.BackgroundImage = My.Resources.Resources.bg_summary
        Me.GeneralPublic.Checked = True
        Me.GeneralPublic.Location = New System.Drawing.Point(6, 19)
        Me.GeneralPublic.Name = "GeneralPublic"
        Me.GeneralPublic.Size = New System.Drawing.Size(94, 17)
        Me.GeneralPublic.TabIndex = 0
        Me.GeneralPublic.TabStop = True
        Me.GeneralPublic.Text = "General Public"
        Me.GeneralPublic.UseVisualStyleBackColor = True
        '
        'ColorPage
        '
        Me.ColorPage.Controls.Add(Me.TableLayoutPanel2)
        Me.ColorPage.Location = New System.Drawing.Point(4, 22)
        Me.ColorPage.Name = "ColorPage"
        Me.ColorPage.Padding = New System.Windows.Forms.Padding(3)
        Me.ColorPage.Size = New System.Drawing.Size(648, 239)
        Me.ColorPage.TabIndex = 0
        Me.ColorPage.Text = "Color Selections"
        Me.ColorPage.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackgroundImage = My.Resources.Resources.bg_summary
        Me.TableLayoutPanel2.ColumnCount = 6
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.Controls.Add(Me.SetParagraphBackColor, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.SetFlechKincaidColor, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.SetFogColor, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.SetRelativeStrengthColor, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.SetDescriptiveIndexColor, 4, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.SetUsageColor, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.SetGrammarColor, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.SetJargonIndexColor, 5, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.SetCapitalizationColor, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.SetStyleColor, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.SetPunctuationColor, 4, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(642, 233)
        Me.TableLayoutPanel2.TabIndex = 8
        '
        'SetParagraphBackColor
        '
        Me.SetParagraphBackColor.AutoSize = True
        Me.SetParagraphBackColor.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SetParagraphBackColor.BackColor = My.MySettings.Default.Paragraph_Background
        Me.SetParagraphBackColor.DataBindings.Add(New System.Windows.Forms.Binding("BackColor", My.MySettings.Default, "Paragraph_Background", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.SetParagraphBackColor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SetParagraphBackColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SetParagraphBackColor.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.SetParagraphBackColor.Location = New System.Drawing.Point(3, 119)
        Me.SetParagraphBackColor.Name = "SetParagraphBackColor"
        Me.SetParagraphBackColor.Size = New System.Drawing.Size(100, 111)
        Me.SetParagraphBackColor.TabIndex = 6
        Me.SetParagraphBackColor.Text = "Paragraph"
        Me.SetParagraphBackColor.UseVisualStyleBackColor = False
        '
        'SetFlechKincaidColor
        '
        Me.SetFlechKincaidColor.AutoSize = True
        Me.SetFlechKincaidColor.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SetFlechKincaidColor.BackColor = My.MySettings.Default.Flesh_Kincaid_BackColor
        Me.SetFlechKincaidColor.DataBindings.Add(New System.Windows.Forms.Binding("BackColor", My.MySettings.Default, "Flesh_Kincaid_BackColor", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.SetFlechKincaidColor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SetFlechKincaidColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SetFlechKincaidColor.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.SetFlechKincaidColor.Location = New System.Drawing.Point(109, 119)
        Me.SetFlechKincaidColor.Name = "SetFlechKincaidColor"
        Me.SetFlechKincaidColor.Size = New System.Drawing.Size(100, 111)
        Me.SetFlechKincaidColor.TabIndex = 7
        Me.SetFlechKincaidColor.Text = "Flesch-Kincaid"
        Me.SetFlechKincaidColor.UseVisualStyleBackColor = False
        '
        'SetFogColor
        '
        Me.SetFogColor.AutoSize = True
        Me.SetFogColor.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SetFogColor.BackColor = My.MySettings.Default.Fog_BackColor
        Me.SetFogColor.DataBindings.Add(New System.Windows.Forms.Binding("BackColor", My.MySettings.Default, "Fog_BackColor", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.SetFogColor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SetFogColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SetFogColor.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.SetFogColor.Location = New System.Drawing.Point(427, 119)
        Me.SetFogColor.Name = "SetFogColor"
        Me.SetFogColor.Size = New System.Drawing.Size(100, 111)
        Me.SetFogColor.TabIndex = 10
        Me.SetFogColor.Text = "Fog"
        Me.SetFogColor.UseVisualStyleBackColor = False
        '
        'SetRelativeStrengthColor
        '
        Me.SetRelativeStrengthColor.AutoSize = True
        Me.SetRelativeStrengthColor.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SetRelativeStrengthColor.BackColor = My.MySettings.Default.Relative_Strength_BackColor
        Me.SetRelativeStrengthColor.DataBindings.Add(New System.Windows.Forms.Binding("BackColor", My.MySettings.Default, "Relative_Strength_BackColor", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.SetRelativeStrengthColor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SetRelativeStrengthColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SetRelativeStrengthColor.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.SetRelativeStrengthColor.Location = New System.Drawing.Point(321, 119)
        Me.SetRelativeStrengthColor.Name = "SetRelativeStrengthColor"
        Me.SetRelativeStrengthColor.Size = New System.Drawing.Size(100, 111)
        Me.SetRelativeStrengthColor.TabIndex = 9
        Me.SetRelativeStrengthColor.Text = "Relative Strength"
        Me.SetRelativeStrengthColor.UseVisualStyleBackColor = False
        '
        'SetDescriptiveIndexColor
        '
        Me.SetDescriptiveIndexColor.AutoSize = True
        Me.SetDescriptiveIndexColor.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SetDescriptiveIndexColor.BackColor = My.MySettings.Default.Descriptive_Index_BackColor
        Me.SetDescriptiveIndexColor.DataBindings.Add(New System.Windows.Forms.Binding("BackColor", My.MySettings.Default, "Descriptive_Index_BackColor", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.SetDescriptiveIndexColor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SetDescriptiveIndexColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SetDescriptiveIndexColor.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.SetDescriptiveIndexColor.Location = New System.Drawing.Point(215, 119)
        Me.SetDescriptiveIndexColor.Name = "SetDescriptiveIndexColor"
        Me.SetDescriptiveIndexColor.Size = New System.Drawing.Size(100, 111)
        Me.SetDescriptiveIndexColor.TabIndex = 8
        Me.SetDescriptiveIndexColor.Text = "Descriptive Index"
        Me.SetDescriptiveIndexColor.UseVisualStyleBackColor = False
        '
        'SetUsageColor
        '
        Me.SetUsageColor.AutoSize = True
        Me.SetUsageColor.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SetUsageColor.BackColor = My.MySettings.Default.UsageColor
        Me.SetUsageColor.DataBindings.Add(New System.Windows.Forms.Binding("BackColor", My.MySettings.Default, "UsageColor", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.SetUsageColor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SetUsageColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SetUsageColor.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.SetUsageColor.Location = New System.Drawing.Point(3, 3)
        Me.SetUsageColor.Name = "SetUsageColor"
        Me.SetUsageColor.Size = New System.Drawing.Size(100, 110)
        Me.SetUsageColor.TabIndex = 0
        Me.SetUsageColor.Text = "Usage"
        Me.SetUsageColor.UseVisualStyleBackColor = False
        '
        'SetGrammarColor
        '
        Me.SetGrammarColor.AutoSize = True
        Me.SetGrammarColor.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SetGrammarColor.BackColor = My.MySettings.Default.GrammarColor
        Me.SetGrammarColor.DataBindings.Add(New System.Windows.Forms.Binding("BackColor", My.MySettings.Default, "GrammarColor", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.SetGrammarColor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SetGrammarColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SetGrammarColor.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.SetGrammarColor.Location = New System.Drawing.Point(109, 3)
        Me.SetGrammarColor.Name = "SetGrammarColor"
        Me.SetGrammarColor.Size = New System.Drawing.Size(100, 110)
        Me.SetGrammarColor.TabIndex = 1
        Me.SetGrammarColor.Text = "Grammar"
        Me.SetGrammarColor.UseVisualStyleBackColor = False
        '
        'SetJargonIndexColor
        '
        Me.SetJargonIndexColor.AutoSize = True
        Me.SetJargonIndexColor.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SetJargonIndexColor.BackColor = My.MySettings.Default.Jargon_Index_BackBolor
        Me.SetJargonIndexColor.DataBindings.Add(New System.Windows.Forms.Binding("BackColor", My.MySettings.Default, "Jargon_Index_BackBolor", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.SetJargonIndexColor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SetJargonIndexColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SetJargonIndexColor.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.SetJargonIndexColor.Location = New System.Drawing.Point(533, 3)
        Me.SetJargonIndexColor.Name = "SetJargonIndexColor"
        Me.SetJargonIndexColor.Size = New System.Drawing.Size(106, 110)
        Me.SetJargonIndexColor.TabIndex = 5
        Me.SetJargonIndexColor.Text = "Jargon Index"
        Me.SetJargonIndexColor.UseVisualStyleBackColor = False
        '
        'SetCapitalizationColor
        '
        Me.SetCapitalizationColor.AutoSize = True
        Me.SetCapitalizationColor.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SetCapitalizationColor.BackColor = My.MySettings.Default.CapitalizationColor
        Me.SetCapitalizationColor.DataBindings.Add(New System.Windows.Forms.Binding("BackColor", My.MySettings.Default, "CapitalizationColor", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.SetCapitalizationColor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SetCapitalizationColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SetCapitalizationColor.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.SetCapitalizationColor.Location = New System.Drawing.Point(215, 3)
        Me.SetCapitalizationColor.Name = "SetCapitalizationColor"
        Me.SetCapitalizationColor.Size = New System.Drawing.Size(100, 110)
        Me.SetCapitalizationColor.TabIndex = 2
        Me.SetCapitalizationColor.Text = "Capitalization"
        Me.SetCapitalizationColor.UseVisualStyleBackColor = False
        '
        'SetStyleColor
        '
        Me.SetStyleColor.AutoSize = True
        Me.SetStyleColor.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SetStyleColor.BackColor = My.MySettings.Default.StyleColor
        Me.SetStyleColor.DataBindings.Add(New System.Windows.Forms.Binding("BackColor", My.MySettings.Default, "StyleColor", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.SetStyleColor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SetStyleColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SetStyleColor.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.SetStyleColor.Location = New System.Drawing.Point(321, 3)
        Me.SetStyleColor.Name = "SetStyleColor"
        Me.SetStyleColor.Size = New System.Drawing.Size(100, 110)
        Me.SetStyleColor.TabIndex = 3
        Me.SetStyleColor.Text = "Style"
        Me.SetStyleColor.UseVisualStyleBackColor = False
        '
        'SetPunctuationColor
        '
        Me.SetPunctuationColor.AutoSize = True
        Me.SetPunctuationColor.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SetPunctuationColor.BackColor = My.MySettings.Default.PunctuationColor
        Me.SetPunctuationColor.DataBindings.Add(New System.Windows.Forms.Binding("BackColor", My.MySettings.Default, "PunctuationColor", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.SetPunctuationColor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SetPunctuationColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SetPunctuationColor.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.SetPunctuationColor.Location = New System.Drawing.Point(427, 3)
        Me.SetPunctuationColor.Name = "SetPunctuationColor"
        Me.SetPunctuationColor.Size = New System.Drawing.Size(100, 110)
        Me.SetPunctuationColor.TabIndex = 4
        Me.SetPunctuationColor.Text = "Punctuation"
        Me.SetPunctuationColor.UseVisualStyleBackColor = False
        '
        'OtherSettingsPage
        '
        Me.OtherSettingsPage.BackgroundImage = My.Resources.Resources.ltbg
        Me.OtherSettingsPage.Controls.Add(Me.PictureBox2)
        Me.OtherSettingsPage.Controls.Add(Me.PictureBox1)
        Me.OtherSettingsPage.Controls.Add(Me.SpellCheckLanguage)
        Me.OtherSettingsPage.Controls.Add(Me.Label3)
        Me.OtherSettingsPage.Controls.Add(Me.Label1)
        Me.OtherSettingsPage.Controls.Add(Me.GrammarLanguage)
        Me.OtherSettingsPage.Controls.Add(Me.DetectEmailAddresses)
        Me.OtherSettingsPage.Controls.Add(Me.DetectURLS)
        Me.OtherSettingsPage.Location = New System.Drawing.Point(4, 22)
        Me.OtherSettingsPage.Name = "OtherSettingsPage"
        Me.OtherSettingsPage.Padding = New System.Windows.Forms.Padding(3)
        Me.OtherSettingsPage.Size = New System.Drawing.Size(648, 239)
        Me.OtherSettingsPage.TabIndex = 3
        Me.OtherSettingsPage.Text = "Other Settings"
        Me.OtherSettingsPage.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.Grammar
        Me.PictureBox2.Location = New System.Drawing.Point(207, 212)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(19, 22)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 8
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Spelling
        Me.PictureBox1.Location = New System.Drawing.Point(207, 101)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(19, 22)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 8
        Me.PictureBox1.TabStop = False
        '
        'SpellCheckLanguage
        '
        Me.SpellCheckLanguage.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "SpellCheckLanguage", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.SpellCheckLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SpellCheckLanguage.FormattingEnabled = True
        Me.SpellCheckLanguage.Items.AddRange(New Object() {"Danish:DA", "German:DE", "English:EN", "English:AU", "English:CA", "English:GB", "Spanish:ES", "Spanish:MX", "French:FR", "Italian:IT"})
        Me.SpellCheckLanguage.Location = New System.Drawing.Point(9, 102)
        Me.SpellCheckLanguage.Name = "SpellCheckLanguage"
        Me.SpellCheckLanguage.Size = New System.Drawing.Size(192, 21)
        Me.SpellCheckLanguage.TabIndex = 7
        Me.SpellCheckLanguage.Text = My.MySettings.Default.SpellCheckLanguage
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 85)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(215, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "SpellCheck Options (Not used for MS Word)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 196)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(254, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Grammar Correction Options (Not used for MS Word)"
        '
        'GrammarLanguage
        '
        Me.GrammarLanguage.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "LanguageToolLanguage", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.GrammarLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GrammarLanguage.FormattingEnabled = True
        Me.GrammarLanguage.Items.AddRange(New Object() {"Czech:CS", "German:DE", "English:EN", "Spanish:ES", "French:FR", "Italian:IT", "Lithuanian:LT", "Dutch:NL", "Polish:PL", "Romanian:RO", "Russian:RU", "Slovenian:SL", "Swedish:SV", "Ukranian:UK"})
        Me.GrammarLanguage.Location = New System.Drawing.Point(6, 212)
        Me.GrammarLanguage.Name = "GrammarLanguage"
        Me.GrammarLanguage.Size = New System.Drawing.Size(192, 21)
        Me.GrammarLanguage.TabIndex = 2
        Me.GrammarLanguage.Text = My.MySettings.Default.LanguageToolLanguage
        '
        'DetectEmailAddresses
        '
        Me.DetectEmailAddresses.AutoSize = True
        Me.DetectEmailAddresses.Checked = My.MySettings.Default.DetectEmailAddresses
        Me.DetectEmailAddresses.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "DetectEmailAddresses", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.DetectEmailAddresses.Location = New System.Drawing.Point(6, 29)
        Me.DetectEmailAddresses.Name = "DetectEmailAddresses"
        Me.DetectEmailAddresses.Size = New System.Drawing.Size(322, 17)
        Me.DetectEmailAddresses.TabIndex = 1
        Me.DetectEmailAddresses.Text = "Detect Email Addresses in text (Shows in Analysis Report only!)"
        Me.DetectEmailAddresses.UseVisualStyleBackColor = True
        '
        'DetectURLS
        '
        Me.DetectURLS.AutoSize = True
        Me.DetectURLS.Checked = My.MySettings.Default.RecognizeURLS
        Me.DetectURLS.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "RecognizeURLS", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.DetectURLS.Location = New System.Drawing.Point(6, 6)
        Me.DetectURLS.Name = "DetectURLS"
        Me.DetectURLS.Size = New System.Drawing.Size(121, 17)
        Me.DetectURLS.TabIndex = 0
        Me.DetectURLS.Text = "Detect URL's in text"
        Me.DetectURLS.UseVisualStyleBackColor = True
        '
        'PropertyPages
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.bg
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(667, 323)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PropertyPages"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Properties"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.WritingStylePage.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.WritingStyleGroupBox.ResumeLayout(False)
        Me.WritingStyleGroupBox.PerformLayout()
        Me.ColorPage.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.OtherSettingsPage.ResumeLayout(False)
        Me.OtherSettingsPage.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents ColorPage As System.Windows.Forms.TabPage
    Friend WithEvents SetCapitalizationColor As System.Windows.Forms.Button
    Friend WithEvents SetGrammarColor As System.Windows.Forms.Button
    Friend WithEvents SetUsageColor As System.Windows.Forms.Button
    Friend WithEvents SetPunctuationColor As System.Windows.Forms.Button
    Friend WithEvents SetStyleColor As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SetJargonIndexColor As System.Windows.Forms.Button
    Friend WithEvents SetDescriptiveIndexColor As System.Windows.Forms.Button
    Friend WithEvents SetFlechKincaidColor As System.Windows.Forms.Button
    Friend WithEvents SetFogColor As System.Windows.Forms.Button
    Friend WithEvents SetRelativeStrengthColor As System.Windows.Forms.Button
    Friend WithEvents WritingStylePage As System.Windows.Forms.TabPage
    Friend WithEvents WritingStyleGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents GeneralPublic As System.Windows.Forms.RadioButton
    Friend WithEvents Fiction As System.Windows.Forms.RadioButton
    Friend WithEvents Technical As System.Windows.Forms.RadioButton
    Friend WithEvents SetParagraphBackColor As System.Windows.Forms.Button
    Friend WithEvents OtherSettingsPage As System.Windows.Forms.TabPage
    Friend WithEvents DetectURLS As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents IgnoreLongSentence As System.Windows.Forms.CheckBox
    Friend WithEvents IgnorePassiveVoice As System.Windows.Forms.CheckBox
    Friend WithEvents DetectEmailAddresses As System.Windows.Forms.CheckBox
    Friend WithEvents GrammarLanguage As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents SpellCheckLanguage As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox

End Class
