<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StreamService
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
        Me.Label1.Location = New System.Drawing.Point(26, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 14)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "图框信息"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(89, 20)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(150, 22)
        Me.ComboBox1.TabIndex = 2
        '
        'CommandButton5
        '
        Me.CommandButton5.Location = New System.Drawing.Point(509, 220)
        Me.CommandButton5.Name = "CommandButton5"
        Me.CommandButton5.Size = New System.Drawing.Size(70, 31)
        Me.CommandButton5.TabIndex = 34
        Me.CommandButton5.Text = "确定"
        Me.CommandButton5.UseVisualStyleBackColor = True
        '
        'CommandButton4
        '
        Me.CommandButton4.Location = New System.Drawing.Point(589, 220)
        Me.CommandButton4.Name = "CommandButton4"
        Me.CommandButton4.Size = New System.Drawing.Size(70, 31)
        Me.CommandButton4.TabIndex = 35
        Me.CommandButton4.Text = "取消"
        Me.CommandButton4.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkRegionAll)
        Me.GroupBox3.Controls.Add(Me.btnRegion)
        Me.GroupBox3.Controls.Add(Me.cmbRegion)
        Me.GroupBox3.Location = New System.Drawing.Point(26, 140)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(665, 65)
        Me.GroupBox3.TabIndex = 36
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "转换范围"
        '
        'chkRegionAll
        '
        Me.chkRegionAll.AutoSize = True
        Me.chkRegionAll.Location = New System.Drawing.Point(175, 28)
        Me.chkRegionAll.Name = "chkRegionAll"
        Me.chkRegionAll.Size = New System.Drawing.Size(99, 18)
        Me.chkRegionAll.TabIndex = 39
        Me.chkRegionAll.Text = "转换所有页面"
        Me.chkRegionAll.UseVisualStyleBackColor = True
        '
        'btnRegion
        '
        Me.btnRegion.Location = New System.Drawing.Point(580, 22)
        Me.btnRegion.Name = "btnRegion"
        Me.btnRegion.Size = New System.Drawing.Size(66, 30)
        Me.btnRegion.TabIndex = 38
        Me.btnRegion.Text = "选择范围"
        Me.btnRegion.UseVisualStyleBackColor = True
        '
        'cmbRegion
        '
        Me.cmbRegion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRegion.FormattingEnabled = True
        Me.cmbRegion.Location = New System.Drawing.Point(15, 26)
        Me.cmbRegion.Name = "cmbRegion"
        Me.cmbRegion.Size = New System.Drawing.Size(137, 22)
        Me.cmbRegion.TabIndex = 37
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.chkRenameBlock)
        Me.Panel1.Controls.Add(Me.chkCraeteBlock)
        Me.Panel1.Location = New System.Drawing.Point(26, 56)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(665, 70)
        Me.Panel1.TabIndex = 40
        '
        'chkRenameBlock
        '
        Me.chkRenameBlock.AutoSize = True
        Me.chkRenameBlock.Checked = True
        Me.chkRenameBlock.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRenameBlock.Location = New System.Drawing.Point(20, 40)
        Me.chkRenameBlock.Name = "chkRenameBlock"
        Me.chkRenameBlock.Size = New System.Drawing.Size(134, 18)
        Me.chkRenameBlock.TabIndex = 41
        Me.chkRenameBlock.Text = "使用MEline文字主体"
        Me.chkRenameBlock.UseVisualStyleBackColor = True
        '
        'chkCraeteBlock
        '
        Me.chkCraeteBlock.AutoSize = True
        Me.chkCraeteBlock.Checked = True
        Me.chkCraeteBlock.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCraeteBlock.Location = New System.Drawing.Point(20, 12)
        Me.chkCraeteBlock.Name = "chkCraeteBlock"
        Me.chkCraeteBlock.Size = New System.Drawing.Size(99, 18)
        Me.chkCraeteBlock.TabIndex = 42
        Me.chkCraeteBlock.Text = "插入到新图档"
        Me.chkCraeteBlock.UseVisualStyleBackColor = True
        '
        'StreamService
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(722, 268)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.CommandButton4)
        Me.Controls.Add(Me.CommandButton5)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ExportAnnotationsFrm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "导出标注"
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
