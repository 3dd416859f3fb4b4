<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class txmbCreator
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(txmbCreator))
        Me.btConvertTxmb = New System.Windows.Forms.Button()
        Me.tbInput = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.tbY = New System.Windows.Forms.TextBox()
        Me.tbX = New System.Windows.Forms.TextBox()
        Me.rbCustom = New System.Windows.Forms.RadioButton()
        Me.rb1024 = New System.Windows.Forms.RadioButton()
        Me.rb640 = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.rb512 = New System.Windows.Forms.RadioButton()
        Me.cbApplyToXSI = New System.Windows.Forms.CheckBox()
        Me.rb256 = New System.Windows.Forms.RadioButton()
        Me.tbTxmb = New System.Windows.Forms.TextBox()
        Me.tbTxmp = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbLevelNumber = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.cbCreateTxmb = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.btSearch = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lbColumns = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lbRows = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lbParts = New System.Windows.Forms.Label()
        Me.lb23 = New System.Windows.Forms.Label()
        Me.lbSizeInKb = New System.Windows.Forms.Label()
        Me.lbType = New System.Windows.Forms.Label()
        Me.lbFileType = New System.Windows.Forms.Label()
        Me.pbConversionStatus = New System.Windows.Forms.PictureBox()
        Me.lbHeight = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lbWidth = New System.Windows.Forms.Label()
        Me.lb20 = New System.Windows.Forms.Label()
        Me.cbSaveWithAlpha = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.pbConversionStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btConvertTxmb
        '
        Me.btConvertTxmb.Location = New System.Drawing.Point(486, 59)
        Me.btConvertTxmb.Name = "btConvertTxmb"
        Me.btConvertTxmb.Size = New System.Drawing.Size(75, 23)
        Me.btConvertTxmb.TabIndex = 3
        Me.btConvertTxmb.Text = "convert"
        Me.btConvertTxmb.UseVisualStyleBackColor = True
        '
        'tbInput
        '
        Me.tbInput.AllowDrop = True
        Me.tbInput.Location = New System.Drawing.Point(93, 61)
        Me.tbInput.Name = "tbInput"
        Me.tbInput.ReadOnly = True
        Me.tbInput.Size = New System.Drawing.Size(387, 20)
        Me.tbInput.TabIndex = 0
        Me.tbInput.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.tbY)
        Me.GroupBox1.Controls.Add(Me.tbX)
        Me.GroupBox1.Controls.Add(Me.rbCustom)
        Me.GroupBox1.Controls.Add(Me.rb1024)
        Me.GroupBox1.Controls.Add(Me.rb640)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(549, 41)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "total size"
        '
        'tbY
        '
        Me.tbY.Location = New System.Drawing.Point(485, 16)
        Me.tbY.Name = "tbY"
        Me.tbY.Size = New System.Drawing.Size(55, 20)
        Me.tbY.TabIndex = 0
        Me.tbY.TabStop = False
        Me.tbY.Visible = False
        '
        'tbX
        '
        Me.tbX.Location = New System.Drawing.Point(424, 16)
        Me.tbX.Name = "tbX"
        Me.tbX.Size = New System.Drawing.Size(55, 20)
        Me.tbX.TabIndex = 0
        Me.tbX.TabStop = False
        Me.tbX.Visible = False
        '
        'rbCustom
        '
        Me.rbCustom.AutoSize = True
        Me.rbCustom.Location = New System.Drawing.Point(328, 18)
        Me.rbCustom.Name = "rbCustom"
        Me.rbCustom.Size = New System.Drawing.Size(91, 17)
        Me.rbCustom.TabIndex = 0
        Me.rbCustom.Text = "custom / auto"
        Me.rbCustom.UseVisualStyleBackColor = True
        Me.rbCustom.Visible = False
        '
        'rb1024
        '
        Me.rb1024.AutoSize = True
        Me.rb1024.Enabled = False
        Me.rb1024.Location = New System.Drawing.Point(160, 18)
        Me.rb1024.Name = "rb1024"
        Me.rb1024.Size = New System.Drawing.Size(78, 17)
        Me.rb1024.TabIndex = 0
        Me.rb1024.Text = "1024 x 768"
        Me.rb1024.UseVisualStyleBackColor = True
        '
        'rb640
        '
        Me.rb640.AutoSize = True
        Me.rb640.Checked = True
        Me.rb640.Enabled = False
        Me.rb640.Location = New System.Drawing.Point(6, 18)
        Me.rb640.Name = "rb640"
        Me.rb640.Size = New System.Drawing.Size(72, 17)
        Me.rb640.TabIndex = 0
        Me.rb640.TabStop = True
        Me.rb640.Text = "640 x 480"
        Me.rb640.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.PictureBox1)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 94)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(148, 120)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "preview"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Location = New System.Drawing.Point(6, 19)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(132, 95)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cbSaveWithAlpha)
        Me.GroupBox3.Controls.Add(Me.rb512)
        Me.GroupBox3.Controls.Add(Me.cbApplyToXSI)
        Me.GroupBox3.Controls.Add(Me.rb256)
        Me.GroupBox3.Controls.Add(Me.tbTxmb)
        Me.GroupBox3.Controls.Add(Me.tbTxmp)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.tbLevelNumber)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.ComboBox1)
        Me.GroupBox3.Controls.Add(Me.cbCreateTxmb)
        Me.GroupBox3.Controls.Add(Me.CheckBox1)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 217)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(549, 121)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Options"
        '
        'rb512
        '
        Me.rb512.AutoSize = True
        Me.rb512.Enabled = False
        Me.rb512.Location = New System.Drawing.Point(160, 51)
        Me.rb512.Name = "rb512"
        Me.rb512.Size = New System.Drawing.Size(142, 17)
        Me.rb512.TabIndex = 0
        Me.rb512.Text = "TXMP max size 512x512"
        Me.rb512.UseVisualStyleBackColor = True
        Me.rb512.Visible = False
        '
        'cbApplyToXSI
        '
        Me.cbApplyToXSI.AutoSize = True
        Me.cbApplyToXSI.Enabled = False
        Me.cbApplyToXSI.Location = New System.Drawing.Point(422, 52)
        Me.cbApplyToXSI.Name = "cbApplyToXSI"
        Me.cbApplyToXSI.Size = New System.Drawing.Size(118, 17)
        Me.cbApplyToXSI.TabIndex = 0
        Me.cbApplyToXSI.TabStop = False
        Me.cbApplyToXSI.Text = "patch XSI polygons"
        Me.cbApplyToXSI.UseVisualStyleBackColor = True
        Me.cbApplyToXSI.Visible = False
        '
        'rb256
        '
        Me.rb256.AutoSize = True
        Me.rb256.Checked = True
        Me.rb256.Enabled = False
        Me.rb256.Location = New System.Drawing.Point(6, 51)
        Me.rb256.Name = "rb256"
        Me.rb256.Size = New System.Drawing.Size(142, 17)
        Me.rb256.TabIndex = 0
        Me.rb256.TabStop = True
        Me.rb256.Text = "TXMP max size 256x256"
        Me.rb256.UseVisualStyleBackColor = True
        '
        'tbTxmb
        '
        Me.tbTxmb.Location = New System.Drawing.Point(339, 89)
        Me.tbTxmb.Name = "tbTxmb"
        Me.tbTxmb.Size = New System.Drawing.Size(201, 20)
        Me.tbTxmb.TabIndex = 0
        Me.tbTxmb.TabStop = False
        '
        'tbTxmp
        '
        Me.tbTxmp.Location = New System.Drawing.Point(106, 89)
        Me.tbTxmp.Name = "tbTxmp"
        Me.tbTxmp.Size = New System.Drawing.Size(150, 20)
        Me.tbTxmp.TabIndex = 0
        Me.tbTxmp.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(267, 92)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "TXMB name"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 92)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "TXMP base name"
        '
        'tbLevelNumber
        '
        Me.tbLevelNumber.Enabled = False
        Me.tbLevelNumber.Location = New System.Drawing.Point(493, 17)
        Me.tbLevelNumber.Name = "tbLevelNumber"
        Me.tbLevelNumber.Size = New System.Drawing.Size(47, 20)
        Me.tbLevelNumber.TabIndex = 0
        Me.tbLevelNumber.TabStop = False
        Me.tbLevelNumber.Text = "1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(420, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "level number"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"main menu background", "savepoints background", "options background", "level intro", "leve outro win", "level outro lose", "custom"})
        Me.ComboBox1.Location = New System.Drawing.Point(201, 17)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(201, 21)
        Me.ComboBox1.TabIndex = 2
        '
        'cbCreateTxmb
        '
        Me.cbCreateTxmb.AutoSize = True
        Me.cbCreateTxmb.Checked = True
        Me.cbCreateTxmb.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbCreateTxmb.Location = New System.Drawing.Point(106, 19)
        Me.cbCreateTxmb.Name = "cbCreateTxmb"
        Me.cbCreateTxmb.Size = New System.Drawing.Size(89, 17)
        Me.cbCreateTxmb.TabIndex = 0
        Me.cbCreateTxmb.TabStop = False
        Me.cbCreateTxmb.Text = "create TXMB"
        Me.cbCreateTxmb.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Enabled = False
        Me.CheckBox1.Location = New System.Drawing.Point(6, 19)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(94, 17)
        Me.CheckBox1.TabIndex = 0
        Me.CheckBox1.TabStop = False
        Me.CheckBox1.Text = "create TXMPs"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'btSearch
        '
        Me.btSearch.Location = New System.Drawing.Point(12, 59)
        Me.btSearch.Name = "btSearch"
        Me.btSearch.Size = New System.Drawing.Size(75, 23)
        Me.btSearch.TabIndex = 1
        Me.btSearch.Text = "search"
        Me.btSearch.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lbHeight)
        Me.GroupBox4.Controls.Add(Me.Label18)
        Me.GroupBox4.Controls.Add(Me.lbWidth)
        Me.GroupBox4.Controls.Add(Me.lb20)
        Me.GroupBox4.Controls.Add(Me.lbFileType)
        Me.GroupBox4.Controls.Add(Me.lbType)
        Me.GroupBox4.Controls.Add(Me.lbSizeInKb)
        Me.GroupBox4.Controls.Add(Me.lb23)
        Me.GroupBox4.Controls.Add(Me.lbParts)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.lbRows)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.lbColumns)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Location = New System.Drawing.Point(166, 94)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(395, 120)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "statistics"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(295, 29)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "columns:"
        '
        'lbColumns
        '
        Me.lbColumns.AutoSize = True
        Me.lbColumns.Location = New System.Drawing.Point(350, 29)
        Me.lbColumns.Name = "lbColumns"
        Me.lbColumns.Size = New System.Drawing.Size(16, 13)
        Me.lbColumns.TabIndex = 1
        Me.lbColumns.Text = "..."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(295, 55)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "rows:"
        '
        'lbRows
        '
        Me.lbRows.AutoSize = True
        Me.lbRows.Location = New System.Drawing.Point(350, 55)
        Me.lbRows.Name = "lbRows"
        Me.lbRows.Size = New System.Drawing.Size(16, 13)
        Me.lbRows.TabIndex = 3
        Me.lbRows.Text = "..."
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(295, 81)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(33, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "parts:"
        '
        'lbParts
        '
        Me.lbParts.AutoSize = True
        Me.lbParts.Location = New System.Drawing.Point(350, 81)
        Me.lbParts.Name = "lbParts"
        Me.lbParts.Size = New System.Drawing.Size(16, 13)
        Me.lbParts.TabIndex = 5
        Me.lbParts.Text = "..."
        '
        'lb23
        '
        Me.lb23.AutoSize = True
        Me.lb23.Location = New System.Drawing.Point(138, 29)
        Me.lb23.Name = "lb23"
        Me.lb23.Size = New System.Drawing.Size(54, 13)
        Me.lb23.TabIndex = 8
        Me.lb23.Text = "size in kb:"
        '
        'lbSizeInKb
        '
        Me.lbSizeInKb.AutoSize = True
        Me.lbSizeInKb.Location = New System.Drawing.Point(200, 29)
        Me.lbSizeInKb.Name = "lbSizeInKb"
        Me.lbSizeInKb.Size = New System.Drawing.Size(16, 13)
        Me.lbSizeInKb.TabIndex = 9
        Me.lbSizeInKb.Text = "..."
        '
        'lbType
        '
        Me.lbType.AutoSize = True
        Me.lbType.Location = New System.Drawing.Point(138, 55)
        Me.lbType.Name = "lbType"
        Me.lbType.Size = New System.Drawing.Size(46, 13)
        Me.lbType.TabIndex = 10
        Me.lbType.Text = "file type:"
        '
        'lbFileType
        '
        Me.lbFileType.AutoSize = True
        Me.lbFileType.Location = New System.Drawing.Point(200, 55)
        Me.lbFileType.Name = "lbFileType"
        Me.lbFileType.Size = New System.Drawing.Size(16, 13)
        Me.lbFileType.TabIndex = 11
        Me.lbFileType.Text = "..."
        '
        'pbConversionStatus
        '
        Me.pbConversionStatus.Location = New System.Drawing.Point(12, 85)
        Me.pbConversionStatus.Name = "pbConversionStatus"
        Me.pbConversionStatus.Size = New System.Drawing.Size(549, 7)
        Me.pbConversionStatus.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbConversionStatus.TabIndex = 1
        Me.pbConversionStatus.TabStop = False
        '
        'lbHeight
        '
        Me.lbHeight.AutoSize = True
        Me.lbHeight.Location = New System.Drawing.Point(74, 55)
        Me.lbHeight.Name = "lbHeight"
        Me.lbHeight.Size = New System.Drawing.Size(16, 13)
        Me.lbHeight.TabIndex = 15
        Me.lbHeight.Text = "..."
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(19, 55)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(39, 13)
        Me.Label18.TabIndex = 14
        Me.Label18.Text = "height:"
        '
        'lbWidth
        '
        Me.lbWidth.AutoSize = True
        Me.lbWidth.Location = New System.Drawing.Point(74, 29)
        Me.lbWidth.Name = "lbWidth"
        Me.lbWidth.Size = New System.Drawing.Size(16, 13)
        Me.lbWidth.TabIndex = 13
        Me.lbWidth.Text = "..."
        '
        'lb20
        '
        Me.lb20.AutoSize = True
        Me.lb20.Location = New System.Drawing.Point(19, 29)
        Me.lb20.Name = "lb20"
        Me.lb20.Size = New System.Drawing.Size(35, 13)
        Me.lb20.TabIndex = 12
        Me.lb20.Text = "width:"
        '
        'cbSaveWithAlpha
        '
        Me.cbSaveWithAlpha.AutoSize = True
        Me.cbSaveWithAlpha.Location = New System.Drawing.Point(308, 52)
        Me.cbSaveWithAlpha.Name = "cbSaveWithAlpha"
        Me.cbSaveWithAlpha.Size = New System.Drawing.Size(100, 17)
        Me.cbSaveWithAlpha.TabIndex = 7
        Me.cbSaveWithAlpha.TabStop = False
        Me.cbSaveWithAlpha.Text = "save with alpha"
        Me.cbSaveWithAlpha.UseVisualStyleBackColor = True
        '
        'txmbCreator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(574, 345)
        Me.Controls.Add(Me.pbConversionStatus)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.btSearch)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.tbInput)
        Me.Controls.Add(Me.btConvertTxmb)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "txmbCreator"
        Me.Text = "Simple OniSplit GUI: TXMB creator"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.pbConversionStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btConvertTxmb As System.Windows.Forms.Button
    Friend WithEvents tbInput As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents tbY As System.Windows.Forms.TextBox
    Friend WithEvents tbX As System.Windows.Forms.TextBox
    Friend WithEvents rbCustom As System.Windows.Forms.RadioButton
    Friend WithEvents rb1024 As System.Windows.Forms.RadioButton
    Friend WithEvents rb640 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents cbCreateTxmb As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btSearch As System.Windows.Forms.Button
    Friend WithEvents tbLevelNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbTxmb As System.Windows.Forms.TextBox
    Friend WithEvents tbTxmp As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents rb512 As System.Windows.Forms.RadioButton
    Friend WithEvents cbApplyToXSI As System.Windows.Forms.CheckBox
    Friend WithEvents rb256 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lbFileType As System.Windows.Forms.Label
    Friend WithEvents lbType As System.Windows.Forms.Label
    Friend WithEvents lbSizeInKb As System.Windows.Forms.Label
    Friend WithEvents lb23 As System.Windows.Forms.Label
    Friend WithEvents lbParts As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lbRows As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lbColumns As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents pbConversionStatus As System.Windows.Forms.PictureBox
    Friend WithEvents lbHeight As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lbWidth As System.Windows.Forms.Label
    Friend WithEvents lb20 As System.Windows.Forms.Label
    Friend WithEvents cbSaveWithAlpha As System.Windows.Forms.CheckBox
End Class
