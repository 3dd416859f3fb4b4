<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BslScriptEditor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BslScriptEditor))
        Me.btLoad = New System.Windows.Forms.Button()
        Me.btSave = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.tcBslDocuments = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.LineToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PosToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.ctxtCodeSnippets = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.VarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BoolToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IntToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StringToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FloatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FuncToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadSavepointToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IfElseThenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IfAndToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IfToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.ctxtSelectionOptions = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CommentOutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UncommentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.cbAssociateBSL = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.tcBslDocuments.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.ctxtCodeSnippets.SuspendLayout()
        Me.ctxtSelectionOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'btLoad
        '
        Me.btLoad.Location = New System.Drawing.Point(12, 27)
        Me.btLoad.Name = "btLoad"
        Me.btLoad.Size = New System.Drawing.Size(75, 23)
        Me.btLoad.TabIndex = 0
        Me.btLoad.Text = "load"
        Me.btLoad.UseVisualStyleBackColor = True
        '
        'btSave
        '
        Me.btSave.Location = New System.Drawing.Point(12, 56)
        Me.btSave.Name = "btSave"
        Me.btSave.Size = New System.Drawing.Size(75, 23)
        Me.btSave.TabIndex = 1
        Me.btSave.Text = "save"
        Me.btSave.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(12, 85)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "check"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(12, 168)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(112, 23)
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "get TV funcs"
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Visible = False
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(12, 197)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(112, 23)
        Me.Button5.TabIndex = 4
        Me.Button5.Text = "get Char funcs"
        Me.Button5.UseVisualStyleBackColor = True
        Me.Button5.Visible = False
        '
        'tcBslDocuments
        '
        Me.tcBslDocuments.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tcBslDocuments.Controls.Add(Me.TabPage1)
        Me.tcBslDocuments.Controls.Add(Me.TabPage2)
        Me.tcBslDocuments.Location = New System.Drawing.Point(138, 27)
        Me.tcBslDocuments.Name = "tcBslDocuments"
        Me.tcBslDocuments.SelectedIndex = 0
        Me.tcBslDocuments.Size = New System.Drawing.Size(843, 357)
        Me.tcBslDocuments.TabIndex = 5
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.StatusStrip1)
        Me.TabPage1.Controls.Add(Me.RichTextBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(835, 331)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "NewDocument*"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel3, Me.LineToolStripStatusLabel, Me.ToolStripStatusLabel1, Me.PosToolStripStatusLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(3, 306)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(829, 22)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        Me.StatusStrip1.Visible = False
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(32, 17)
        Me.ToolStripStatusLabel3.Text = "Line:"
        '
        'LineToolStripStatusLabel
        '
        Me.LineToolStripStatusLabel.Name = "LineToolStripStatusLabel"
        Me.LineToolStripStatusLabel.Size = New System.Drawing.Size(0, 17)
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(29, 17)
        Me.ToolStripStatusLabel1.Text = "Pos:"
        '
        'PosToolStripStatusLabel
        '
        Me.PosToolStripStatusLabel.Name = "PosToolStripStatusLabel"
        Me.PosToolStripStatusLabel.Size = New System.Drawing.Size(0, 17)
        '
        'RichTextBox1
        '
        Me.RichTextBox1.AcceptsTab = True
        Me.RichTextBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox1.BackColor = System.Drawing.SystemColors.Window
        Me.RichTextBox1.ContextMenuStrip = Me.ctxtCodeSnippets
        Me.RichTextBox1.Font = New System.Drawing.Font("Lucida Console", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.RichTextBox1.Location = New System.Drawing.Point(6, 7)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(823, 293)
        Me.RichTextBox1.TabIndex = 0
        Me.RichTextBox1.Text = ""
        '
        'ctxtCodeSnippets
        '
        Me.ctxtCodeSnippets.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VarToolStripMenuItem, Me.FuncToolStripMenuItem, Me.LoadSavepointToolStripMenuItem, Me.IfElseThenToolStripMenuItem, Me.IfAndToolStripMenuItem, Me.IfToolStripMenuItem})
        Me.ctxtCodeSnippets.Name = "ctxtCodeSnippets"
        Me.ctxtCodeSnippets.Size = New System.Drawing.Size(152, 136)
        '
        'VarToolStripMenuItem
        '
        Me.VarToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BoolToolStripMenuItem, Me.IntToolStripMenuItem, Me.StringToolStripMenuItem, Me.FloatToolStripMenuItem})
        Me.VarToolStripMenuItem.Name = "VarToolStripMenuItem"
        Me.VarToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.VarToolStripMenuItem.Text = "var"
        '
        'BoolToolStripMenuItem
        '
        Me.BoolToolStripMenuItem.Name = "BoolToolStripMenuItem"
        Me.BoolToolStripMenuItem.Size = New System.Drawing.Size(104, 22)
        Me.BoolToolStripMenuItem.Text = "bool"
        '
        'IntToolStripMenuItem
        '
        Me.IntToolStripMenuItem.Name = "IntToolStripMenuItem"
        Me.IntToolStripMenuItem.Size = New System.Drawing.Size(104, 22)
        Me.IntToolStripMenuItem.Text = "int"
        '
        'StringToolStripMenuItem
        '
        Me.StringToolStripMenuItem.Name = "StringToolStripMenuItem"
        Me.StringToolStripMenuItem.Size = New System.Drawing.Size(104, 22)
        Me.StringToolStripMenuItem.Text = "string"
        '
        'FloatToolStripMenuItem
        '
        Me.FloatToolStripMenuItem.Name = "FloatToolStripMenuItem"
        Me.FloatToolStripMenuItem.Size = New System.Drawing.Size(104, 22)
        Me.FloatToolStripMenuItem.Text = "float"
        '
        'FuncToolStripMenuItem
        '
        Me.FuncToolStripMenuItem.Name = "FuncToolStripMenuItem"
        Me.FuncToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.FuncToolStripMenuItem.Text = "func"
        '
        'LoadSavepointToolStripMenuItem
        '
        Me.LoadSavepointToolStripMenuItem.Name = "LoadSavepointToolStripMenuItem"
        Me.LoadSavepointToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.LoadSavepointToolStripMenuItem.Text = "load savepoint"
        '
        'IfElseThenToolStripMenuItem
        '
        Me.IfElseThenToolStripMenuItem.Name = "IfElseThenToolStripMenuItem"
        Me.IfElseThenToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.IfElseThenToolStripMenuItem.Text = "if else then"
        '
        'IfAndToolStripMenuItem
        '
        Me.IfAndToolStripMenuItem.Name = "IfAndToolStripMenuItem"
        Me.IfAndToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.IfAndToolStripMenuItem.Text = "if (() and ())"
        '
        'IfToolStripMenuItem
        '
        Me.IfToolStripMenuItem.Name = "IfToolStripMenuItem"
        Me.IfToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.IfToolStripMenuItem.Text = "if () {}"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(835, 331)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "   +"
        '
        'ctxtSelectionOptions
        '
        Me.ctxtSelectionOptions.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CommentOutToolStripMenuItem, Me.UncommentToolStripMenuItem})
        Me.ctxtSelectionOptions.Name = "ctxtSelectionOptions"
        Me.ctxtSelectionOptions.Size = New System.Drawing.Size(156, 48)
        '
        'CommentOutToolStripMenuItem
        '
        Me.CommentOutToolStripMenuItem.Name = "CommentOutToolStripMenuItem"
        Me.CommentOutToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.CommentOutToolStripMenuItem.Text = "add multi #"
        '
        'UncommentToolStripMenuItem
        '
        Me.UncommentToolStripMenuItem.Name = "UncommentToolStripMenuItem"
        Me.UncommentToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.UncommentToolStripMenuItem.Text = "remove multi #"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(993, 24)
        Me.MenuStrip1.TabIndex = 7
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(12, 226)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(112, 23)
        Me.Button6.TabIndex = 8
        Me.Button6.Text = "get Cons funcs"
        Me.Button6.UseVisualStyleBackColor = True
        Me.Button6.Visible = False
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(12, 255)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(112, 23)
        Me.Button7.TabIndex = 9
        Me.Button7.Text = "get Door funcs"
        Me.Button7.UseVisualStyleBackColor = True
        Me.Button7.Visible = False
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(12, 284)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(112, 23)
        Me.Button8.TabIndex = 10
        Me.Button8.Text = "get Trig funcs"
        Me.Button8.UseVisualStyleBackColor = True
        Me.Button8.Visible = False
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(12, 313)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(112, 23)
        Me.Button9.TabIndex = 11
        Me.Button9.Text = "get Turr funcs"
        Me.Button9.UseVisualStyleBackColor = True
        Me.Button9.Visible = False
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(12, 354)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(112, 23)
        Me.Button10.TabIndex = 12
        Me.Button10.Text = "get all funcs"
        Me.Button10.UseVisualStyleBackColor = True
        Me.Button10.Visible = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(12, 114)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(115, 17)
        Me.CheckBox1.TabIndex = 13
        Me.CheckBox1.Text = "remember progress"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'cbAssociateBSL
        '
        Me.cbAssociateBSL.AutoSize = True
        Me.cbAssociateBSL.Location = New System.Drawing.Point(12, 137)
        Me.cbAssociateBSL.Name = "cbAssociateBSL"
        Me.cbAssociateBSL.Size = New System.Drawing.Size(115, 17)
        Me.cbAssociateBSL.TabIndex = 14
        Me.cbAssociateBSL.Text = "associate BSL files"
        Me.cbAssociateBSL.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Label1"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(61, 4)
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'BslScriptEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(993, 395)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cbAssociateBSL)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.tcBslDocuments)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.btSave)
        Me.Controls.Add(Me.btLoad)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "BslScriptEditor"
        Me.Text = "BSL editor"
        Me.tcBslDocuments.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ctxtCodeSnippets.ResumeLayout(False)
        Me.ctxtSelectionOptions.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btLoad As System.Windows.Forms.Button
    Friend WithEvents btSave As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents tcBslDocuments As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents ctxtCodeSnippets As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents IfElseThenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoadSavepointToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents PosToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents VarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BoolToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IntToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StringToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FloatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FuncToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxtSelectionOptions As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CommentOutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UncommentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents LineToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents IfAndToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IfToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents cbAssociateBSL As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
End Class
