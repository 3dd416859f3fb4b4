Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.tbFiles = New System.Windows.Forms.TextBox()
        Me.btnConvert = New System.Windows.Forms.Button()
        Me.cbOpenModtool = New System.Windows.Forms.CheckBox()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.LabelActiveMode = New System.Windows.Forms.Label()
        Me.showOutputFolder = New System.Windows.Forms.Button()
        Me.cbFoundAE = New System.Windows.Forms.CheckBox()
        Me.cbFoundOniSplit = New System.Windows.Forms.CheckBox()
        Me.cbFoundModTool = New System.Windows.Forms.CheckBox()
        Me.ComboBoxTypes = New System.Windows.Forms.ComboBox()
        Me.LabelOniSplitVersion = New System.Windows.Forms.Label()
        Me.radioTexBGR32 = New System.Windows.Forms.RadioButton()
        Me.radioTexARGB32 = New System.Windows.Forms.RadioButton()
        Me.radioTexBGR555 = New System.Windows.Forms.RadioButton()
        Me.radioTexBGRA5551 = New System.Windows.Forms.RadioButton()
        Me.radioTexBGRA4444 = New System.Windows.Forms.RadioButton()
        Me.radioDXT1 = New System.Windows.Forms.RadioButton()
        Me.cbTexMipMaps = New System.Windows.Forms.CheckBox()
        Me.cbTexNoUWarp = New System.Windows.Forms.CheckBox()
        Me.cbTexNoVWarp = New System.Windows.Forms.CheckBox()
        Me.cbTexLarge = New System.Windows.Forms.CheckBox()
        Me.TextBoxEnvMap = New System.Windows.Forms.TextBox()
        Me.LabelTexEnvMap = New System.Windows.Forms.Label()
        Me.gbTex = New System.Windows.Forms.GroupBox()
        Me.CheckBoxCleanUp = New System.Windows.Forms.CheckBox()
        Me.tbHelp = New System.Windows.Forms.TextBox()
        Me.CheckBoxXsiAddon = New System.Windows.Forms.CheckBox()
        Me.CheckBoxTestPlugin = New System.Windows.Forms.CheckBox()
        Me.tbLevel0 = New System.Windows.Forms.TextBox()
        Me.ctxTbLevel0plugin = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctxtItemRestoreLevel0plugin = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenDirectoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckBoxCopyToPlugin = New System.Windows.Forms.CheckBox()
        Me.tbLevelX = New System.Windows.Forms.TextBox()
        Me.ctxTbLevelXplugin = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctxtItemRestoreLevelXplugin = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenDirectory2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.CheckBoxRepairCharacterTextures = New System.Windows.Forms.CheckBox()
        Me.cbAutoShowFile = New System.Windows.Forms.CheckBox()
        Me.tbStandardOutput = New System.Windows.Forms.TextBox()
        Me.ctxtTbStandardOutput = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RestoreDefaultFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxtOpenStandardOutput = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenAEGDFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TemporaryDataFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowLogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteLogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreditsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cbRecursiveXmlExport = New System.Windows.Forms.CheckBox()
        Me.cbCopyToLevel0 = New System.Windows.Forms.CheckBox()
        Me.cbCopyToLevelX = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.cbSmartOutput = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.btTxmbCreator = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.btXmlEditor = New System.Windows.Forms.Button()
        Me.btBslScriptEditor = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.btGeneralStatistics = New System.Windows.Forms.Button()
        Me.btOnccEditor = New System.Windows.Forms.Button()
        Me.btTracEditor = New System.Windows.Forms.Button()
        Me.BuildAndRunOniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TXMBToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.gbTex.SuspendLayout()
        Me.ctxTbLevel0plugin.SuspendLayout()
        Me.ctxTbLevelXplugin.SuspendLayout()
        Me.ctxtTbStandardOutput.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbFiles
        '
        Me.tbFiles.AllowDrop = True
        Me.tbFiles.Location = New System.Drawing.Point(12, 30)
        Me.tbFiles.Multiline = True
        Me.tbFiles.Name = "tbFiles"
        Me.tbFiles.ReadOnly = True
        Me.tbFiles.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbFiles.Size = New System.Drawing.Size(609, 122)
        Me.tbFiles.TabIndex = 0
        '
        'btnConvert
        '
        Me.btnConvert.Location = New System.Drawing.Point(393, 265)
        Me.btnConvert.Name = "btnConvert"
        Me.btnConvert.Size = New System.Drawing.Size(111, 42)
        Me.btnConvert.TabIndex = 2
        Me.btnConvert.Text = "Convert"
        Me.btnConvert.UseVisualStyleBackColor = True
        '
        'cbOpenModtool
        '
        Me.cbOpenModtool.AutoSize = True
        Me.cbOpenModtool.Enabled = False
        Me.cbOpenModtool.Location = New System.Drawing.Point(627, 273)
        Me.cbOpenModtool.Name = "cbOpenModtool"
        Me.cbOpenModtool.Size = New System.Drawing.Size(136, 17)
        Me.cbOpenModtool.TabIndex = 3
        Me.cbOpenModtool.Text = "Open DAE in Mod Tool"
        Me.cbOpenModtool.UseVisualStyleBackColor = True
        Me.cbOpenModtool.Visible = False
        '
        'btnReset
        '
        Me.btnReset.Location = New System.Drawing.Point(12, 265)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(111, 42)
        Me.btnReset.TabIndex = 4
        Me.btnReset.Text = "Reset"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'LabelActiveMode
        '
        Me.LabelActiveMode.AutoSize = True
        Me.LabelActiveMode.Location = New System.Drawing.Point(156, 280)
        Me.LabelActiveMode.Name = "LabelActiveMode"
        Me.LabelActiveMode.Size = New System.Drawing.Size(59, 13)
        Me.LabelActiveMode.TabIndex = 5
        Me.LabelActiveMode.Text = "Convert to:"
        '
        'showOutputFolder
        '
        Me.showOutputFolder.Location = New System.Drawing.Point(510, 265)
        Me.showOutputFolder.Name = "showOutputFolder"
        Me.showOutputFolder.Size = New System.Drawing.Size(111, 42)
        Me.showOutputFolder.TabIndex = 7
        Me.showOutputFolder.Text = "Output Folder"
        Me.showOutputFolder.UseVisualStyleBackColor = True
        '
        'cbFoundAE
        '
        Me.cbFoundAE.AutoSize = True
        Me.cbFoundAE.Enabled = False
        Me.cbFoundAE.Location = New System.Drawing.Point(627, 30)
        Me.cbFoundAE.Name = "cbFoundAE"
        Me.cbFoundAE.Size = New System.Drawing.Size(73, 17)
        Me.cbFoundAE.TabIndex = 8
        Me.cbFoundAE.Text = "Found AE"
        Me.cbFoundAE.UseVisualStyleBackColor = True
        '
        'cbFoundOniSplit
        '
        Me.cbFoundOniSplit.AutoSize = True
        Me.cbFoundOniSplit.Enabled = False
        Me.cbFoundOniSplit.Location = New System.Drawing.Point(627, 53)
        Me.cbFoundOniSplit.Name = "cbFoundOniSplit"
        Me.cbFoundOniSplit.Size = New System.Drawing.Size(95, 17)
        Me.cbFoundOniSplit.TabIndex = 9
        Me.cbFoundOniSplit.Text = "Found OniSplit"
        Me.cbFoundOniSplit.UseVisualStyleBackColor = True
        '
        'cbFoundModTool
        '
        Me.cbFoundModTool.AutoSize = True
        Me.cbFoundModTool.Enabled = False
        Me.cbFoundModTool.Location = New System.Drawing.Point(627, 227)
        Me.cbFoundModTool.Name = "cbFoundModTool"
        Me.cbFoundModTool.Size = New System.Drawing.Size(101, 17)
        Me.cbFoundModTool.TabIndex = 10
        Me.cbFoundModTool.Text = "Found ModTool"
        Me.cbFoundModTool.UseVisualStyleBackColor = True
        Me.cbFoundModTool.Visible = False
        '
        'ComboBoxTypes
        '
        Me.ComboBoxTypes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxTypes.FormattingEnabled = True
        Me.ComboBoxTypes.Location = New System.Drawing.Point(221, 277)
        Me.ComboBoxTypes.Name = "ComboBoxTypes"
        Me.ComboBoxTypes.Size = New System.Drawing.Size(142, 21)
        Me.ComboBoxTypes.TabIndex = 12
        '
        'LabelOniSplitVersion
        '
        Me.LabelOniSplitVersion.AutoSize = True
        Me.LabelOniSplitVersion.ForeColor = System.Drawing.SystemColors.ActiveBorder
        Me.LabelOniSplitVersion.Location = New System.Drawing.Point(645, 73)
        Me.LabelOniSplitVersion.Name = "LabelOniSplitVersion"
        Me.LabelOniSplitVersion.Size = New System.Drawing.Size(0, 13)
        Me.LabelOniSplitVersion.TabIndex = 13
        '
        'radioTexBGR32
        '
        Me.radioTexBGR32.AutoSize = True
        Me.radioTexBGR32.Checked = True
        Me.radioTexBGR32.Location = New System.Drawing.Point(18, 19)
        Me.radioTexBGR32.Name = "radioTexBGR32"
        Me.radioTexBGR32.Size = New System.Drawing.Size(60, 17)
        Me.radioTexBGR32.TabIndex = 0
        Me.radioTexBGR32.TabStop = True
        Me.radioTexBGR32.Text = "BGR32"
        Me.radioTexBGR32.UseVisualStyleBackColor = True
        '
        'radioTexARGB32
        '
        Me.radioTexARGB32.AutoSize = True
        Me.radioTexARGB32.Location = New System.Drawing.Point(105, 19)
        Me.radioTexARGB32.Name = "radioTexARGB32"
        Me.radioTexARGB32.Size = New System.Drawing.Size(67, 17)
        Me.radioTexARGB32.TabIndex = 1
        Me.radioTexARGB32.Text = "ARGB32"
        Me.radioTexARGB32.UseVisualStyleBackColor = True
        '
        'radioTexBGR555
        '
        Me.radioTexBGR555.AutoSize = True
        Me.radioTexBGR555.Location = New System.Drawing.Point(202, 19)
        Me.radioTexBGR555.Name = "radioTexBGR555"
        Me.radioTexBGR555.Size = New System.Drawing.Size(66, 17)
        Me.radioTexBGR555.TabIndex = 2
        Me.radioTexBGR555.Text = "BGR555"
        Me.radioTexBGR555.UseVisualStyleBackColor = True
        '
        'radioTexBGRA5551
        '
        Me.radioTexBGRA5551.AutoSize = True
        Me.radioTexBGRA5551.Location = New System.Drawing.Point(304, 19)
        Me.radioTexBGRA5551.Name = "radioTexBGRA5551"
        Me.radioTexBGRA5551.Size = New System.Drawing.Size(79, 17)
        Me.radioTexBGRA5551.TabIndex = 3
        Me.radioTexBGRA5551.Text = "BGRA5551"
        Me.radioTexBGRA5551.UseVisualStyleBackColor = True
        '
        'radioTexBGRA4444
        '
        Me.radioTexBGRA4444.AutoSize = True
        Me.radioTexBGRA4444.Location = New System.Drawing.Point(414, 19)
        Me.radioTexBGRA4444.Name = "radioTexBGRA4444"
        Me.radioTexBGRA4444.Size = New System.Drawing.Size(79, 17)
        Me.radioTexBGRA4444.TabIndex = 4
        Me.radioTexBGRA4444.Text = "BGRA4444"
        Me.radioTexBGRA4444.UseVisualStyleBackColor = True
        '
        'radioDXT1
        '
        Me.radioDXT1.AutoSize = True
        Me.radioDXT1.Location = New System.Drawing.Point(528, 19)
        Me.radioDXT1.Name = "radioDXT1"
        Me.radioDXT1.Size = New System.Drawing.Size(45, 17)
        Me.radioDXT1.TabIndex = 5
        Me.radioDXT1.Text = "dxt1"
        Me.radioDXT1.UseVisualStyleBackColor = True
        '
        'cbTexMipMaps
        '
        Me.cbTexMipMaps.AutoSize = True
        Me.cbTexMipMaps.Checked = True
        Me.cbTexMipMaps.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbTexMipMaps.Location = New System.Drawing.Point(18, 42)
        Me.cbTexMipMaps.Name = "cbTexMipMaps"
        Me.cbTexMipMaps.Size = New System.Drawing.Size(69, 17)
        Me.cbTexMipMaps.TabIndex = 15
        Me.cbTexMipMaps.Text = "MipMaps"
        Me.cbTexMipMaps.UseVisualStyleBackColor = True
        '
        'cbTexNoUWarp
        '
        Me.cbTexNoUWarp.AutoSize = True
        Me.cbTexNoUWarp.Location = New System.Drawing.Point(105, 42)
        Me.cbTexNoUWarp.Name = "cbTexNoUWarp"
        Me.cbTexNoUWarp.Size = New System.Drawing.Size(74, 17)
        Me.cbTexNoUWarp.TabIndex = 16
        Me.cbTexNoUWarp.Text = "NoUWarp"
        Me.cbTexNoUWarp.UseVisualStyleBackColor = True
        '
        'cbTexNoVWarp
        '
        Me.cbTexNoVWarp.AutoSize = True
        Me.cbTexNoVWarp.Location = New System.Drawing.Point(202, 42)
        Me.cbTexNoVWarp.Name = "cbTexNoVWarp"
        Me.cbTexNoVWarp.Size = New System.Drawing.Size(73, 17)
        Me.cbTexNoVWarp.TabIndex = 17
        Me.cbTexNoVWarp.Text = "NoVWarp"
        Me.cbTexNoVWarp.UseVisualStyleBackColor = True
        '
        'cbTexLarge
        '
        Me.cbTexLarge.AutoSize = True
        Me.cbTexLarge.Checked = True
        Me.cbTexLarge.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbTexLarge.Location = New System.Drawing.Point(304, 42)
        Me.cbTexLarge.Name = "cbTexLarge"
        Me.cbTexLarge.Size = New System.Drawing.Size(53, 17)
        Me.cbTexLarge.TabIndex = 18
        Me.cbTexLarge.Text = "Large"
        Me.cbTexLarge.UseVisualStyleBackColor = True
        '
        'TextBoxEnvMap
        '
        Me.TextBoxEnvMap.AllowDrop = True
        Me.TextBoxEnvMap.Location = New System.Drawing.Point(464, 40)
        Me.TextBoxEnvMap.Name = "TextBoxEnvMap"
        Me.TextBoxEnvMap.Size = New System.Drawing.Size(134, 20)
        Me.TextBoxEnvMap.TabIndex = 20
        '
        'LabelTexEnvMap
        '
        Me.LabelTexEnvMap.AutoSize = True
        Me.LabelTexEnvMap.Location = New System.Drawing.Point(411, 43)
        Me.LabelTexEnvMap.Name = "LabelTexEnvMap"
        Me.LabelTexEnvMap.Size = New System.Drawing.Size(47, 13)
        Me.LabelTexEnvMap.TabIndex = 16
        Me.LabelTexEnvMap.Text = "EnvMap"
        '
        'gbTex
        '
        Me.gbTex.Controls.Add(Me.LabelTexEnvMap)
        Me.gbTex.Controls.Add(Me.TextBoxEnvMap)
        Me.gbTex.Controls.Add(Me.cbTexLarge)
        Me.gbTex.Controls.Add(Me.cbTexNoVWarp)
        Me.gbTex.Controls.Add(Me.cbTexNoUWarp)
        Me.gbTex.Controls.Add(Me.cbTexMipMaps)
        Me.gbTex.Controls.Add(Me.radioDXT1)
        Me.gbTex.Controls.Add(Me.radioTexBGRA4444)
        Me.gbTex.Controls.Add(Me.radioTexBGRA5551)
        Me.gbTex.Controls.Add(Me.radioTexBGR555)
        Me.gbTex.Controls.Add(Me.radioTexARGB32)
        Me.gbTex.Controls.Add(Me.radioTexBGR32)
        Me.gbTex.Enabled = False
        Me.gbTex.Location = New System.Drawing.Point(12, 190)
        Me.gbTex.Name = "gbTex"
        Me.gbTex.Size = New System.Drawing.Size(609, 69)
        Me.gbTex.TabIndex = 14
        Me.gbTex.TabStop = False
        Me.gbTex.Text = "Texture options (src to oni)"
        '
        'CheckBoxCleanUp
        '
        Me.CheckBoxCleanUp.AutoSize = True
        Me.CheckBoxCleanUp.Checked = True
        Me.CheckBoxCleanUp.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxCleanUp.Location = New System.Drawing.Point(627, 89)
        Me.CheckBoxCleanUp.Name = "CheckBoxCleanUp"
        Me.CheckBoxCleanUp.Size = New System.Drawing.Size(136, 17)
        Me.CheckBoxCleanUp.TabIndex = 15
        Me.CheckBoxCleanUp.Text = "Automatic list cleansing"
        Me.CheckBoxCleanUp.UseVisualStyleBackColor = True
        '
        'tbHelp
        '
        Me.tbHelp.Enabled = False
        Me.tbHelp.Location = New System.Drawing.Point(96, 159)
        Me.tbHelp.Name = "tbHelp"
        Me.tbHelp.Size = New System.Drawing.Size(525, 20)
        Me.tbHelp.TabIndex = 16
        '
        'CheckBoxXsiAddon
        '
        Me.CheckBoxXsiAddon.AutoSize = True
        Me.CheckBoxXsiAddon.Enabled = False
        Me.CheckBoxXsiAddon.Location = New System.Drawing.Point(627, 250)
        Me.CheckBoxXsiAddon.Name = "CheckBoxXsiAddon"
        Me.CheckBoxXsiAddon.Size = New System.Drawing.Size(129, 17)
        Me.CheckBoxXsiAddon.TabIndex = 17
        Me.CheckBoxXsiAddon.Text = "Found Sledgehammer"
        Me.CheckBoxXsiAddon.UseVisualStyleBackColor = True
        Me.CheckBoxXsiAddon.Visible = False
        '
        'CheckBoxTestPlugin
        '
        Me.CheckBoxTestPlugin.AutoSize = True
        Me.CheckBoxTestPlugin.Checked = True
        Me.CheckBoxTestPlugin.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxTestPlugin.Location = New System.Drawing.Point(627, 158)
        Me.CheckBoxTestPlugin.Name = "CheckBoxTestPlugin"
        Me.CheckBoxTestPlugin.Size = New System.Drawing.Size(118, 17)
        Me.CheckBoxTestPlugin.TabIndex = 18
        Me.CheckBoxTestPlugin.Text = "Run Oni with plugin"
        Me.CheckBoxTestPlugin.UseVisualStyleBackColor = True
        '
        'tbLevel0
        '
        Me.tbLevel0.AllowDrop = True
        Me.tbLevel0.ContextMenuStrip = Me.ctxTbLevel0plugin
        Me.tbLevel0.Location = New System.Drawing.Point(96, 341)
        Me.tbLevel0.Name = "tbLevel0"
        Me.tbLevel0.ReadOnly = True
        Me.tbLevel0.Size = New System.Drawing.Size(525, 20)
        Me.tbLevel0.TabIndex = 19
        '
        'ctxTbLevel0plugin
        '
        Me.ctxTbLevel0plugin.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxtItemRestoreLevel0plugin, Me.OpenDirectoryToolStripMenuItem, Me.BuildAndRunOniToolStripMenuItem})
        Me.ctxTbLevel0plugin.Name = "ctxTbLevel0plugin"
        Me.ctxTbLevel0plugin.Size = New System.Drawing.Size(205, 70)
        '
        'ctxtItemRestoreLevel0plugin
        '
        Me.ctxtItemRestoreLevel0plugin.Name = "ctxtItemRestoreLevel0plugin"
        Me.ctxtItemRestoreLevel0plugin.Size = New System.Drawing.Size(204, 22)
        Me.ctxtItemRestoreLevel0plugin.Text = "Restore default folder"
        '
        'OpenDirectoryToolStripMenuItem
        '
        Me.OpenDirectoryToolStripMenuItem.Name = "OpenDirectoryToolStripMenuItem"
        Me.OpenDirectoryToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.OpenDirectoryToolStripMenuItem.Text = "Open directory"
        '
        'CheckBoxCopyToPlugin
        '
        Me.CheckBoxCopyToPlugin.AutoSize = True
        Me.CheckBoxCopyToPlugin.Checked = True
        Me.CheckBoxCopyToPlugin.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxCopyToPlugin.Location = New System.Drawing.Point(627, 135)
        Me.CheckBoxCopyToPlugin.Name = "CheckBoxCopyToPlugin"
        Me.CheckBoxCopyToPlugin.Size = New System.Drawing.Size(136, 17)
        Me.CheckBoxCopyToPlugin.TabIndex = 20
        Me.CheckBoxCopyToPlugin.Text = "DnD level dir. => plugin"
        Me.CheckBoxCopyToPlugin.UseVisualStyleBackColor = True
        '
        'tbLevelX
        '
        Me.tbLevelX.AllowDrop = True
        Me.tbLevelX.ContextMenuStrip = Me.ctxTbLevelXplugin
        Me.tbLevelX.Location = New System.Drawing.Point(96, 367)
        Me.tbLevelX.Name = "tbLevelX"
        Me.tbLevelX.ReadOnly = True
        Me.tbLevelX.Size = New System.Drawing.Size(525, 20)
        Me.tbLevelX.TabIndex = 21
        '
        'ctxTbLevelXplugin
        '
        Me.ctxTbLevelXplugin.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxtItemRestoreLevelXplugin, Me.OpenDirectory2ToolStripMenuItem})
        Me.ctxTbLevelXplugin.Name = "ctxTbLevelXplugin"
        Me.ctxTbLevelXplugin.Size = New System.Drawing.Size(188, 48)
        '
        'ctxtItemRestoreLevelXplugin
        '
        Me.ctxtItemRestoreLevelXplugin.Name = "ctxtItemRestoreLevelXplugin"
        Me.ctxtItemRestoreLevelXplugin.Size = New System.Drawing.Size(187, 22)
        Me.ctxtItemRestoreLevelXplugin.Text = "Restore default folder"
        '
        'OpenDirectory2ToolStripMenuItem
        '
        Me.OpenDirectory2ToolStripMenuItem.Name = "OpenDirectory2ToolStripMenuItem"
        Me.OpenDirectory2ToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.OpenDirectory2ToolStripMenuItem.Text = "Open directory"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 162)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "Hints:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 344)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 13)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "Level 0 plugin:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 370)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 13)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Level X plugin:"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(627, 393)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(62, 20)
        Me.Button2.TabIndex = 25
        Me.Button2.Text = "foobar"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 396)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 13)
        Me.Label5.TabIndex = 28
        Me.Label5.Text = "Package:"
        Me.Label5.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Enabled = False
        Me.TextBox1.Location = New System.Drawing.Point(96, 393)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(525, 20)
        Me.TextBox1.TabIndex = 27
        Me.TextBox1.Visible = False
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Enabled = False
        Me.CheckBox2.Location = New System.Drawing.Point(627, 204)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(134, 17)
        Me.CheckBox2.TabIndex = 29
        Me.CheckBox2.Text = "Open AEI to install pkg"
        Me.CheckBox2.UseVisualStyleBackColor = True
        Me.CheckBox2.Visible = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(695, 393)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(66, 20)
        Me.Button3.TabIndex = 30
        Me.Button3.Text = "errors"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'CheckBoxRepairCharacterTextures
        '
        Me.CheckBoxRepairCharacterTextures.AutoSize = True
        Me.CheckBoxRepairCharacterTextures.Checked = True
        Me.CheckBoxRepairCharacterTextures.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxRepairCharacterTextures.Location = New System.Drawing.Point(627, 112)
        Me.CheckBoxRepairCharacterTextures.Name = "CheckBoxRepairCharacterTextures"
        Me.CheckBoxRepairCharacterTextures.Size = New System.Drawing.Size(145, 17)
        Me.CheckBoxRepairCharacterTextures.TabIndex = 31
        Me.CheckBoxRepairCharacterTextures.Text = "Repair character textures"
        Me.CheckBoxRepairCharacterTextures.UseVisualStyleBackColor = True
        '
        'cbAutoShowFile
        '
        Me.cbAutoShowFile.AutoSize = True
        Me.cbAutoShowFile.Enabled = False
        Me.cbAutoShowFile.Location = New System.Drawing.Point(627, 296)
        Me.cbAutoShowFile.Name = "cbAutoShowFile"
        Me.cbAutoShowFile.Size = New System.Drawing.Size(136, 17)
        Me.cbAutoShowFile.TabIndex = 33
        Me.cbAutoShowFile.Text = "Auto open export folder"
        Me.cbAutoShowFile.UseVisualStyleBackColor = True
        Me.cbAutoShowFile.Visible = False
        '
        'tbStandardOutput
        '
        Me.tbStandardOutput.AllowDrop = True
        Me.tbStandardOutput.ContextMenuStrip = Me.ctxtTbStandardOutput
        Me.tbStandardOutput.Location = New System.Drawing.Point(96, 315)
        Me.tbStandardOutput.Name = "tbStandardOutput"
        Me.tbStandardOutput.ReadOnly = True
        Me.tbStandardOutput.Size = New System.Drawing.Size(525, 20)
        Me.tbStandardOutput.TabIndex = 35
        '
        'ctxtTbStandardOutput
        '
        Me.ctxtTbStandardOutput.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RestoreDefaultFolderToolStripMenuItem, Me.ctxtOpenStandardOutput})
        Me.ctxtTbStandardOutput.Name = "ctxtTbStandardOutput"
        Me.ctxtTbStandardOutput.Size = New System.Drawing.Size(188, 48)
        '
        'RestoreDefaultFolderToolStripMenuItem
        '
        Me.RestoreDefaultFolderToolStripMenuItem.Name = "RestoreDefaultFolderToolStripMenuItem"
        Me.RestoreDefaultFolderToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.RestoreDefaultFolderToolStripMenuItem.Text = "Restore default folder"
        '
        'ctxtOpenStandardOutput
        '
        Me.ctxtOpenStandardOutput.Name = "ctxtOpenStandardOutput"
        Me.ctxtOpenStandardOutput.Size = New System.Drawing.Size(187, 22)
        Me.ctxtOpenStandardOutput.Text = "Open directory"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 318)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(86, 13)
        Me.Label6.TabIndex = 36
        Me.Label6.Text = "Standard output:"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolsToolStripMenuItem, Me.OpenAEGDFToolStripMenuItem, Me.SettingsToolStripMenuItem, Me.LogToolStripMenuItem, Me.TemporaryDataFolderToolStripMenuItem, Me.HelpToolStripMenuItem, Me.CreditsToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(792, 24)
        Me.MenuStrip1.TabIndex = 38
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.SettingsToolStripMenuItem.Text = "Settings"
        '
        'OpenAEGDFToolStripMenuItem
        '
        Me.OpenAEGDFToolStripMenuItem.Name = "OpenAEGDFToolStripMenuItem"
        Me.OpenAEGDFToolStripMenuItem.Size = New System.Drawing.Size(92, 20)
        Me.OpenAEGDFToolStripMenuItem.Text = "Open AE/GDF"
        '
        'TemporaryDataFolderToolStripMenuItem
        '
        Me.TemporaryDataFolderToolStripMenuItem.Name = "TemporaryDataFolderToolStripMenuItem"
        Me.TemporaryDataFolderToolStripMenuItem.Size = New System.Drawing.Size(136, 20)
        Me.TemporaryDataFolderToolStripMenuItem.Text = "Temporary data folder"
        '
        'LogToolStripMenuItem
        '
        Me.LogToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowLogToolStripMenuItem, Me.DeleteLogToolStripMenuItem})
        Me.LogToolStripMenuItem.Name = "LogToolStripMenuItem"
        Me.LogToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.LogToolStripMenuItem.Text = "Log"
        '
        'ShowLogToolStripMenuItem
        '
        Me.ShowLogToolStripMenuItem.Name = "ShowLogToolStripMenuItem"
        Me.ShowLogToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ShowLogToolStripMenuItem.Text = "Show log"
        '
        'DeleteLogToolStripMenuItem
        '
        Me.DeleteLogToolStripMenuItem.Name = "DeleteLogToolStripMenuItem"
        Me.DeleteLogToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.DeleteLogToolStripMenuItem.Text = "Delete log"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'CreditsToolStripMenuItem
        '
        Me.CreditsToolStripMenuItem.Name = "CreditsToolStripMenuItem"
        Me.CreditsToolStripMenuItem.Size = New System.Drawing.Size(56, 20)
        Me.CreditsToolStripMenuItem.Text = "Credits"
        '
        'cbRecursiveXmlExport
        '
        Me.cbRecursiveXmlExport.AutoSize = True
        Me.cbRecursiveXmlExport.Location = New System.Drawing.Point(627, 319)
        Me.cbRecursiveXmlExport.Name = "cbRecursiveXmlExport"
        Me.cbRecursiveXmlExport.Size = New System.Drawing.Size(131, 17)
        Me.cbRecursiveXmlExport.TabIndex = 39
        Me.cbRecursiveXmlExport.Text = "Recursive XML export"
        Me.cbRecursiveXmlExport.UseVisualStyleBackColor = True
        '
        'cbCopyToLevel0
        '
        Me.cbCopyToLevel0.AutoSize = True
        Me.cbCopyToLevel0.Location = New System.Drawing.Point(627, 343)
        Me.cbCopyToLevel0.Name = "cbCopyToLevel0"
        Me.cbCopyToLevel0.Size = New System.Drawing.Size(128, 17)
        Me.cbCopyToLevel0.TabIndex = 40
        Me.cbCopyToLevel0.Text = "output to plugin folder"
        Me.cbCopyToLevel0.UseVisualStyleBackColor = True
        '
        'cbCopyToLevelX
        '
        Me.cbCopyToLevelX.AutoSize = True
        Me.cbCopyToLevelX.Location = New System.Drawing.Point(627, 369)
        Me.cbCopyToLevelX.Name = "cbCopyToLevelX"
        Me.cbCopyToLevelX.Size = New System.Drawing.Size(128, 17)
        Me.cbCopyToLevelX.TabIndex = 41
        Me.cbCopyToLevelX.Text = "output to plugin folder"
        Me.cbCopyToLevelX.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Enabled = False
        Me.CheckBox1.Location = New System.Drawing.Point(627, 181)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(140, 17)
        Me.CheckBox1.TabIndex = 26
        Me.CheckBox1.Text = "Copy output to package"
        Me.CheckBox1.UseVisualStyleBackColor = True
        Me.CheckBox1.Visible = False
        '
        'cbSmartOutput
        '
        Me.cbSmartOutput.AutoSize = True
        Me.cbSmartOutput.Location = New System.Drawing.Point(702, 30)
        Me.cbSmartOutput.Name = "cbSmartOutput"
        Me.cbSmartOutput.Size = New System.Drawing.Size(53, 17)
        Me.cbSmartOutput.TabIndex = 42
        Me.cbSmartOutput.Text = "Smart"
        Me.cbSmartOutput.UseVisualStyleBackColor = True
        Me.cbSmartOutput.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button12)
        Me.GroupBox1.Controls.Add(Me.Button11)
        Me.GroupBox1.Controls.Add(Me.Button10)
        Me.GroupBox1.Controls.Add(Me.btTxmbCreator)
        Me.GroupBox1.Controls.Add(Me.Button8)
        Me.GroupBox1.Controls.Add(Me.btXmlEditor)
        Me.GroupBox1.Controls.Add(Me.btBslScriptEditor)
        Me.GroupBox1.Controls.Add(Me.Button5)
        Me.GroupBox1.Controls.Add(Me.Button4)
        Me.GroupBox1.Controls.Add(Me.btGeneralStatistics)
        Me.GroupBox1.Controls.Add(Me.btOnccEditor)
        Me.GroupBox1.Controls.Add(Me.btTracEditor)
        Me.GroupBox1.Location = New System.Drawing.Point(778, 30)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(189, 383)
        Me.GroupBox1.TabIndex = 43
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Tools"
        Me.GroupBox1.Visible = False
        '
        'Button12
        '
        Me.Button12.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button12.Location = New System.Drawing.Point(6, 342)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(177, 23)
        Me.Button12.TabIndex = 11
        Me.Button12.Text = "uninstall shell extensions (xml, oni)"
        Me.Button12.UseVisualStyleBackColor = True
        Me.Button12.Visible = False
        '
        'Button11
        '
        Me.Button11.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button11.Location = New System.Drawing.Point(6, 313)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(177, 23)
        Me.Button11.TabIndex = 10
        Me.Button11.Text = "install shell extensions (xml, oni)"
        Me.Button11.UseVisualStyleBackColor = True
        Me.Button11.Visible = False
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(6, 284)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(177, 23)
        Me.Button10.TabIndex = 9
        Me.Button10.Text = "transform plugin to package"
        Me.Button10.UseVisualStyleBackColor = True
        Me.Button10.Visible = False
        '
        'btTxmbCreator
        '
        Me.btTxmbCreator.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btTxmbCreator.Location = New System.Drawing.Point(6, 255)
        Me.btTxmbCreator.Name = "btTxmbCreator"
        Me.btTxmbCreator.Size = New System.Drawing.Size(177, 23)
        Me.btTxmbCreator.TabIndex = 8
        Me.btTxmbCreator.Text = "TXMB creator"
        Me.btTxmbCreator.UseVisualStyleBackColor = True
        Me.btTxmbCreator.Visible = False
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(6, 226)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(177, 23)
        Me.Button8.TabIndex = 7
        Me.Button8.Text = "sound creator"
        Me.Button8.UseVisualStyleBackColor = True
        Me.Button8.Visible = False
        '
        'btXmlEditor
        '
        Me.btXmlEditor.Location = New System.Drawing.Point(6, 197)
        Me.btXmlEditor.Name = "btXmlEditor"
        Me.btXmlEditor.Size = New System.Drawing.Size(177, 23)
        Me.btXmlEditor.TabIndex = 6
        Me.btXmlEditor.Text = "XML editor"
        Me.btXmlEditor.UseVisualStyleBackColor = True
        Me.btXmlEditor.Visible = False
        '
        'btBslScriptEditor
        '
        Me.btBslScriptEditor.Location = New System.Drawing.Point(6, 23)
        Me.btBslScriptEditor.Name = "btBslScriptEditor"
        Me.btBslScriptEditor.Size = New System.Drawing.Size(177, 23)
        Me.btBslScriptEditor.TabIndex = 5
        Me.btBslScriptEditor.Text = "BSL editor"
        Me.btBslScriptEditor.UseVisualStyleBackColor = True
        Me.btBslScriptEditor.Visible = False
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(6, 168)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(177, 23)
        Me.Button5.TabIndex = 4
        Me.Button5.Text = "ONIE editor"
        Me.Button5.UseVisualStyleBackColor = True
        Me.Button5.Visible = False
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(6, 139)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(177, 23)
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "GUI for toolsmith's XML tools"
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Visible = False
        '
        'btGeneralStatistics
        '
        Me.btGeneralStatistics.Location = New System.Drawing.Point(6, 110)
        Me.btGeneralStatistics.Name = "btGeneralStatistics"
        Me.btGeneralStatistics.Size = New System.Drawing.Size(177, 23)
        Me.btGeneralStatistics.TabIndex = 2
        Me.btGeneralStatistics.Text = "general statistics"
        Me.btGeneralStatistics.UseVisualStyleBackColor = True
        Me.btGeneralStatistics.Visible = False
        '
        'btOnccEditor
        '
        Me.btOnccEditor.Location = New System.Drawing.Point(6, 81)
        Me.btOnccEditor.Name = "btOnccEditor"
        Me.btOnccEditor.Size = New System.Drawing.Size(177, 23)
        Me.btOnccEditor.TabIndex = 1
        Me.btOnccEditor.Text = "ONCC comparer"
        Me.btOnccEditor.UseVisualStyleBackColor = True
        Me.btOnccEditor.Visible = False
        '
        'btTracEditor
        '
        Me.btTracEditor.Location = New System.Drawing.Point(6, 52)
        Me.btTracEditor.Name = "btTracEditor"
        Me.btTracEditor.Size = New System.Drawing.Size(177, 23)
        Me.btTracEditor.TabIndex = 0
        Me.btTracEditor.Text = "TRAC editor"
        Me.btTracEditor.UseVisualStyleBackColor = True
        Me.btTracEditor.Visible = False
        '
        'BuildAndRunOniToolStripMenuItem
        '
        Me.BuildAndRunOniToolStripMenuItem.Name = "BuildAndRunOniToolStripMenuItem"
        Me.BuildAndRunOniToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.BuildAndRunOniToolStripMenuItem.Text = "Build plugin and run Oni"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TXMBToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(47, 20)
        Me.ToolsToolStripMenuItem.Text = "Tools"
        '
        'TXMBToolStripMenuItem
        '
        Me.TXMBToolStripMenuItem.Name = "TXMBToolStripMenuItem"
        Me.TXMBToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.TXMBToolStripMenuItem.Text = "TXMB"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 419)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cbSmartOutput)
        Me.Controls.Add(Me.cbCopyToLevelX)
        Me.Controls.Add(Me.cbCopyToLevel0)
        Me.Controls.Add(Me.cbRecursiveXmlExport)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.tbStandardOutput)
        Me.Controls.Add(Me.cbAutoShowFile)
        Me.Controls.Add(Me.CheckBoxRepairCharacterTextures)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tbLevelX)
        Me.Controls.Add(Me.CheckBoxCopyToPlugin)
        Me.Controls.Add(Me.tbLevel0)
        Me.Controls.Add(Me.CheckBoxTestPlugin)
        Me.Controls.Add(Me.CheckBoxXsiAddon)
        Me.Controls.Add(Me.tbHelp)
        Me.Controls.Add(Me.CheckBoxCleanUp)
        Me.Controls.Add(Me.gbTex)
        Me.Controls.Add(Me.LabelOniSplitVersion)
        Me.Controls.Add(Me.ComboBoxTypes)
        Me.Controls.Add(Me.cbFoundModTool)
        Me.Controls.Add(Me.cbFoundOniSplit)
        Me.Controls.Add(Me.cbFoundAE)
        Me.Controls.Add(Me.showOutputFolder)
        Me.Controls.Add(Me.LabelActiveMode)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.cbOpenModtool)
        Me.Controls.Add(Me.btnConvert)
        Me.Controls.Add(Me.tbFiles)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(808, 432)
        Me.Name = "Form1"
        Me.Text = "Simple OniSplit GUI v0.4.6"
        Me.gbTex.ResumeLayout(False)
        Me.gbTex.PerformLayout()
        Me.ctxTbLevel0plugin.ResumeLayout(False)
        Me.ctxTbLevelXplugin.ResumeLayout(False)
        Me.ctxtTbStandardOutput.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


End Class
