<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ContextInvoker
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.CommandButton5 = New System.Windows.Forms.Button
        Me.CommandButton4 = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.chkRegionAll = New System.Windows.Forms.CheckBox
        Me.btnRegion = New System.Windows.Forms.Button
        Me.cmbRegion = New System.Windows.Forms.ComboBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.chkRenameBlock = New System.Windows.Forms.CheckBox
        Me.chkCraeteBlock = New System.Windows.Forms.CheckBox
        Me.GroupBox3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 12)
        Me.Label1.TabIndex = 242
        Me.Label1.Text = "插入参照点方式"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(102, 4)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(100, 20)
        Me.ComboBox1.TabIndex = 241
        '
        'CommandButton5
        '
        Me.CommandButton5.Location = New System.Drawing.Point(141, 288)
        Me.CommandButton5.Name = "CommandButton5"
        Me.CommandButton5.Size = New System.Drawing.Size(96, 30)
        Me.CommandButton5.TabIndex = 240
        Me.CommandButton5.Text = "取消(&C)"
        Me.CommandButton5.UseVisualStyleBackColor = False
        '
        'CommandButton4
        '
        Me.CommandButton4.Location = New System.Drawing.Point(28, 288)
        Me.CommandButton4.Name = "CommandButton4"
        Me.CommandButton4.Size = New System.Drawing.Size(97, 30)
        Me.CommandButton4.TabIndex = 239
        Me.CommandButton4.Text = "确定"
        Me.CommandButton4.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkRegionAll)
        Me.GroupBox3.Controls.Add(Me.btnRegion)
        Me.GroupBox3.Controls.Add(Me.cmbRegion)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 43)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(231, 85)
        Me.GroupBox3.TabIndex = 238
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "组块一致区选定"
        '
        'chkRegionAll
        '
        Me.chkRegionAll.AutoSize = True
        Me.chkRegionAll.Location = New System.Drawing.Point(42, 26)
        Me.chkRegionAll.Name = "chkRegionAll"
        Me.chkRegionAll.Size = New System.Drawing.Size(156, 16)
        Me.chkRegionAll.TabIndex = 241
        Me.chkRegionAll.Text = "勾选区域内模块一致检查"
        Me.chkRegionAll.UseVisualStyleBackColor = True
        '
        'btnRegion
        '
        Me.btnRegion.Location = New System.Drawing.Point(125, 41)
        Me.btnRegion.Name = "btnRegion"
        Me.btnRegion.Size = New System.Drawing.Size(39, 38)
        Me.btnRegion.TabIndex = 240
        Me.btnRegion.Text = TreeNodeSerializer.NavigateCondition(728)
        Me.btnRegion.UseVisualStyleBackColor = True
        '
        'cmbRegion
        '
        Me.cmbRegion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRegion.FormattingEnabled = True
        Me.cmbRegion.Location = New System.Drawing.Point(24, 49)
        Me.cmbRegion.Name = "cmbRegion"
        Me.cmbRegion.Size = New System.Drawing.Size(76, 20)
        Me.cmbRegion.TabIndex = 239
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.chkRenameBlock)
        Me.Panel1.Controls.Add(Me.chkCraeteBlock)
        Me.Panel1.Location = New System.Drawing.Point(8, 130)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(229, 136)
        Me.Panel1.TabIndex = 237
        '
        'chkRenameBlock
        '
        Me.chkRenameBlock.AutoSize = True
        Me.chkRenameBlock.Checked = True
        Me.chkRenameBlock.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRenameBlock.Location = New System.Drawing.Point(21, 10)
        Me.chkRenameBlock.Name = "chkRenameBlock"
        Me.chkRenameBlock.Size = New System.Drawing.Size(96, 16)
        Me.chkRenameBlock.TabIndex = 236
        Me.chkRenameBlock.Text = "重命名TF模块"
        Me.chkRenameBlock.UseVisualStyleBackColor = True
        '
        'chkCraeteBlock
        '
        Me.chkCraeteBlock.AutoSize = True
        Me.chkCraeteBlock.Checked = True
        Me.chkCraeteBlock.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCraeteBlock.Location = New System.Drawing.Point(130, 10)
        Me.chkCraeteBlock.Name = "chkCraeteBlock"
        Me.chkCraeteBlock.Size = New System.Drawing.Size(96, 16)
        Me.chkCraeteBlock.TabIndex = 235
        Me.chkCraeteBlock.Text = "创建图框模块"
        Me.chkCraeteBlock.UseVisualStyleBackColor = True
        '
        'ContextInvoker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(245, 323)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.CommandButton4)
        Me.Controls.Add(Me.CommandButton5)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ContextInvoker"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "绘制拼图边框"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents CommandButton5 As System.Windows.Forms.Button
    Friend WithEvents CommandButton4 As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents chkRegionAll As System.Windows.Forms.CheckBox
    Friend WithEvents btnRegion As System.Windows.Forms.Button
    Friend WithEvents cmbRegion As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents chkRenameBlock As System.Windows.Forms.CheckBox
    Friend WithEvents chkCraeteBlock As System.Windows.Forms.CheckBox
End Class
