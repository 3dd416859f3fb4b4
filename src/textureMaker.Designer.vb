<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class textureMaker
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(textureMaker))
        Me.GroupBoxTex = New System.Windows.Forms.GroupBox()
        Me.cbTexAdditiveBlend = New System.Windows.Forms.CheckBox()
        Me.tbTexFileName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbTexSpeed = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbTexIgnoreGlobalTime = New System.Windows.Forms.CheckBox()
        Me.cbTexUseLocalTime = New System.Windows.Forms.CheckBox()
        Me.radioTexRandomOrder = New System.Windows.Forms.RadioButton()
        Me.radioTexLoopNormally = New System.Windows.Forms.RadioButton()
        Me.radioTexAnimBackToBack = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dgvTex = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btTexUp = New System.Windows.Forms.Button()
        Me.btTexDown = New System.Windows.Forms.Button()
        Me.btTexReady = New System.Windows.Forms.Button()
        Me.GroupBoxTex.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvTex, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBoxTex
        '
        Me.GroupBoxTex.Controls.Add(Me.cbTexAdditiveBlend)
        Me.GroupBoxTex.Controls.Add(Me.tbTexFileName)
        Me.GroupBoxTex.Controls.Add(Me.Label2)
        Me.GroupBoxTex.Controls.Add(Me.tbTexSpeed)
        Me.GroupBoxTex.Controls.Add(Me.Label1)
        Me.GroupBoxTex.Controls.Add(Me.cbTexIgnoreGlobalTime)
        Me.GroupBoxTex.Controls.Add(Me.cbTexUseLocalTime)
        Me.GroupBoxTex.Controls.Add(Me.radioTexRandomOrder)
        Me.GroupBoxTex.Controls.Add(Me.radioTexLoopNormally)
        Me.GroupBoxTex.Controls.Add(Me.radioTexAnimBackToBack)
        Me.GroupBoxTex.Location = New System.Drawing.Point(12, 12)
        Me.GroupBoxTex.Name = "GroupBoxTex"
        Me.GroupBoxTex.Size = New System.Drawing.Size(550, 77)
        Me.GroupBoxTex.TabIndex = 15
        Me.GroupBoxTex.TabStop = False
        Me.GroupBoxTex.Text = "Texture options"
        '
        'cbTexAdditiveBlend
        '
        Me.cbTexAdditiveBlend.AutoSize = True
        Me.cbTexAdditiveBlend.Checked = True
        Me.cbTexAdditiveBlend.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbTexAdditiveBlend.Location = New System.Drawing.Point(18, 50)
        Me.cbTexAdditiveBlend.Name = "cbTexAdditiveBlend"
        Me.cbTexAdditiveBlend.Size = New System.Drawing.Size(91, 17)
        Me.cbTexAdditiveBlend.TabIndex = 22
        Me.cbTexAdditiveBlend.Text = "AdditiveBlend"
        Me.cbTexAdditiveBlend.UseVisualStyleBackColor = True
        '
        'tbTexFileName
        '
        Me.tbTexFileName.Location = New System.Drawing.Point(276, 48)
        Me.tbTexFileName.Name = "tbTexFileName"
        Me.tbTexFileName.Size = New System.Drawing.Size(268, 20)
        Me.tbTexFileName.TabIndex = 21
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(218, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "File name"
        '
        'tbTexSpeed
        '
        Me.tbTexSpeed.Location = New System.Drawing.Point(157, 48)
        Me.tbTexSpeed.Name = "tbTexSpeed"
        Me.tbTexSpeed.Size = New System.Drawing.Size(45, 20)
        Me.tbTexSpeed.TabIndex = 19
        Me.tbTexSpeed.Text = "4"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(119, 51)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Speed"
        '
        'cbTexIgnoreGlobalTime
        '
        Me.cbTexIgnoreGlobalTime.AutoSize = True
        Me.cbTexIgnoreGlobalTime.Location = New System.Drawing.Point(435, 20)
        Me.cbTexIgnoreGlobalTime.Name = "cbTexIgnoreGlobalTime"
        Me.cbTexIgnoreGlobalTime.Size = New System.Drawing.Size(109, 17)
        Me.cbTexIgnoreGlobalTime.TabIndex = 17
        Me.cbTexIgnoreGlobalTime.Text = "IgnoreGlobalTime"
        Me.cbTexIgnoreGlobalTime.UseVisualStyleBackColor = True
        '
        'cbTexUseLocalTime
        '
        Me.cbTexUseLocalTime.AutoSize = True
        Me.cbTexUseLocalTime.Location = New System.Drawing.Point(323, 20)
        Me.cbTexUseLocalTime.Name = "cbTexUseLocalTime"
        Me.cbTexUseLocalTime.Size = New System.Drawing.Size(97, 17)
        Me.cbTexUseLocalTime.TabIndex = 16
        Me.cbTexUseLocalTime.Text = "UseLocalTime "
        Me.cbTexUseLocalTime.UseVisualStyleBackColor = True
        '
        'radioTexRandomOrder
        '
        Me.radioTexRandomOrder.AutoSize = True
        Me.radioTexRandomOrder.Location = New System.Drawing.Point(221, 19)
        Me.radioTexRandomOrder.Name = "radioTexRandomOrder"
        Me.radioTexRandomOrder.Size = New System.Drawing.Size(87, 17)
        Me.radioTexRandomOrder.TabIndex = 2
        Me.radioTexRandomOrder.Text = "random order"
        Me.radioTexRandomOrder.UseVisualStyleBackColor = True
        '
        'radioTexLoopNormally
        '
        Me.radioTexLoopNormally.AutoSize = True
        Me.radioTexLoopNormally.Checked = True
        Me.radioTexLoopNormally.Location = New System.Drawing.Point(18, 19)
        Me.radioTexLoopNormally.Name = "radioTexLoopNormally"
        Me.radioTexLoopNormally.Size = New System.Drawing.Size(86, 17)
        Me.radioTexLoopNormally.TabIndex = 1
        Me.radioTexLoopNormally.TabStop = True
        Me.radioTexLoopNormally.Text = "loop normally"
        Me.radioTexLoopNormally.UseVisualStyleBackColor = True
        '
        'radioTexAnimBackToBack
        '
        Me.radioTexAnimBackToBack.AutoSize = True
        Me.radioTexAnimBackToBack.Location = New System.Drawing.Point(120, 19)
        Me.radioTexAnimBackToBack.Name = "radioTexAnimBackToBack"
        Me.radioTexAnimBackToBack.Size = New System.Drawing.Size(88, 17)
        Me.radioTexAnimBackToBack.TabIndex = 0
        Me.radioTexAnimBackToBack.Text = "back to back"
        Me.radioTexAnimBackToBack.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.dgvTex)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 95)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(550, 249)
        Me.GroupBox1.TabIndex = 16
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Order of imported textures"
        '
        'dgvTex
        '
        Me.dgvTex.AllowUserToAddRows = False
        Me.dgvTex.AllowUserToDeleteRows = False
        Me.dgvTex.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTex.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1})
        Me.dgvTex.Location = New System.Drawing.Point(6, 20)
        Me.dgvTex.Name = "dgvTex"
        Me.dgvTex.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTex.Size = New System.Drawing.Size(538, 223)
        Me.dgvTex.TabIndex = 0
        '
        'Column1
        '
        Me.Column1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column1.HeaderText = "file names"
        Me.Column1.Name = "Column1"
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'btTexUp
        '
        Me.btTexUp.Location = New System.Drawing.Point(568, 150)
        Me.btTexUp.Name = "btTexUp"
        Me.btTexUp.Size = New System.Drawing.Size(75, 23)
        Me.btTexUp.TabIndex = 17
        Me.btTexUp.Text = "Up"
        Me.btTexUp.UseVisualStyleBackColor = True
        '
        'btTexDown
        '
        Me.btTexDown.Location = New System.Drawing.Point(568, 179)
        Me.btTexDown.Name = "btTexDown"
        Me.btTexDown.Size = New System.Drawing.Size(75, 23)
        Me.btTexDown.TabIndex = 18
        Me.btTexDown.Text = "Down"
        Me.btTexDown.UseVisualStyleBackColor = True
        '
        'btTexReady
        '
        Me.btTexReady.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btTexReady.Location = New System.Drawing.Point(568, 23)
        Me.btTexReady.Name = "btTexReady"
        Me.btTexReady.Size = New System.Drawing.Size(75, 57)
        Me.btTexReady.TabIndex = 21
        Me.btTexReady.Text = "Ready"
        Me.btTexReady.UseVisualStyleBackColor = True
        '
        'textureMaker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(651, 356)
        Me.Controls.Add(Me.btTexReady)
        Me.Controls.Add(Me.btTexDown)
        Me.Controls.Add(Me.btTexUp)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBoxTex)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(667, 395)
        Me.MinimumSize = New System.Drawing.Size(667, 395)
        Me.Name = "textureMaker"
        Me.Text = "Simple OniSplit GUI: additional options for animated textures"
        Me.GroupBoxTex.ResumeLayout(False)
        Me.GroupBoxTex.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dgvTex, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBoxTex As System.Windows.Forms.GroupBox
    Friend WithEvents cbTexIgnoreGlobalTime As CheckBox
    Friend WithEvents cbTexUseLocalTime As CheckBox
    Friend WithEvents radioTexRandomOrder As RadioButton
    Friend WithEvents radioTexLoopNormally As RadioButton
    Friend WithEvents radioTexAnimBackToBack As RadioButton
    Friend WithEvents tbTexFileName As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents tbTexSpeed As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvTex As System.Windows.Forms.DataGridView
    Friend WithEvents btTexUp As Button
    Friend WithEvents btTexDown As Button
    Friend WithEvents cbTexAdditiveBlend As CheckBox
    Friend WithEvents btTexReady As Button
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
End Class
