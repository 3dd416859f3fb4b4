<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class onccAnimMerge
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(onccAnimMerge))
        Me.btTexReady = New System.Windows.Forms.Button()
        Me.btTexDown = New System.Windows.Forms.Button()
        Me.btTexUp = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dgvTex = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvTex, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btTexReady
        '
        Me.btTexReady.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btTexReady.Location = New System.Drawing.Point(568, 19)
        Me.btTexReady.Name = "btTexReady"
        Me.btTexReady.Size = New System.Drawing.Size(75, 57)
        Me.btTexReady.TabIndex = 25
        Me.btTexReady.Text = "Ready"
        Me.btTexReady.UseVisualStyleBackColor = True
        '
        'btTexDown
        '
        Me.btTexDown.Location = New System.Drawing.Point(568, 159)
        Me.btTexDown.Name = "btTexDown"
        Me.btTexDown.Size = New System.Drawing.Size(75, 23)
        Me.btTexDown.TabIndex = 24
        Me.btTexDown.Text = "Down"
        Me.btTexDown.UseVisualStyleBackColor = True
        '
        'btTexUp
        '
        Me.btTexUp.Location = New System.Drawing.Point(568, 130)
        Me.btTexUp.Name = "btTexUp"
        Me.btTexUp.Size = New System.Drawing.Size(75, 23)
        Me.btTexUp.TabIndex = 23
        Me.btTexUp.Text = "Up"
        Me.btTexUp.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.dgvTex)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(550, 249)
        Me.GroupBox1.TabIndex = 22
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Order of animations to export"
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
        'onccAnimMerge
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(651, 272)
        Me.Controls.Add(Me.btTexReady)
        Me.Controls.Add(Me.btTexDown)
        Me.Controls.Add(Me.btTexUp)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "onccAnimMerge"
        Me.Text = "Simple OniSplit GUI: animation order verification"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dgvTex, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btTexReady As System.Windows.Forms.Button
    Friend WithEvents btTexDown As System.Windows.Forms.Button
    Friend WithEvents btTexUp As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvTex As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
