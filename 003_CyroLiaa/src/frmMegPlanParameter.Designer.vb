<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMegPlanParameter
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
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

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Является обязательной для конструктора форм Windows Forms
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.rbtMegPlan = New System.Windows.Forms.RadioButton()
        Me.rbtKP = New System.Windows.Forms.RadioButton()
        Me.chkWithOld = New System.Windows.Forms.CheckBox()
        Me.chkSpecRelated = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbtMegPlanSkvozn = New System.Windows.Forms.RadioButton()
        Me.chkSkvozn = New System.Windows.Forms.RadioButton()
        Me.chkFromXml = New System.Windows.Forms.RadioButton()
        Me.chkClosed = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chkRenameBlock = New System.Windows.Forms.CheckBox()
        Me.chkCraeteBlock = New System.Windows.Forms.CheckBox()
        Me.chkCreateKD = New System.Windows.Forms.CheckBox()
        Me.chkCreateOZ = New System.Windows.Forms.CheckBox()
        Me.chkCreateOks = New System.Windows.Forms.CheckBox()
        Me.chkCreateParcel = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.chkRegionAll = New System.Windows.Forms.CheckBox()
        Me.btnRegion = New System.Windows.Forms.Button()
        Me.cmbRegion = New System.Windows.Forms.ComboBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'rbtMegPlan
        '
        Me.rbtMegPlan.AutoSize = True
        Me.rbtMegPlan.Checked = True
        Me.rbtMegPlan.Location = New System.Drawing.Point(6, 19)
        Me.rbtMegPlan.Name = "rbtMegPlan"
        Me.rbtMegPlan.Size = New System.Drawing.Size(150, 17)
        Me.rbtMegPlan.TabIndex = 0
        Me.rbtMegPlan.TabStop = True
        Me.rbtMegPlan.Text = ""
        Me.rbtMegPlan.UseVisualStyleBackColor = True
        '
        'rbtKP
        '
        Me.rbtKP.AutoSize = True
        Me.rbtKP.Location = New System.Drawing.Point(6, 42)
        Me.rbtKP.Name = "rbtKP"
        Me.rbtKP.Size = New System.Drawing.Size(150, 17)
        Me.rbtKP.TabIndex = 1
        Me.rbtKP.Text = ""
        Me.rbtKP.UseVisualStyleBackColor = True
        '
        'chkWithOld
        '
        Me.chkWithOld.AutoSize = True
        Me.chkWithOld.Checked = True
        Me.chkWithOld.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkWithOld.Location = New System.Drawing.Point(180, 19)
        Me.chkWithOld.Name = "chkWithOld"
        Me.chkWithOld.Size = New System.Drawing.Size(150, 17)
        Me.chkWithOld.TabIndex = 3
        Me.chkWithOld.Text = ""
        Me.chkWithOld.UseVisualStyleBackColor = True
        '
        'chkSpecRelated
        '
        Me.chkSpecRelated.AutoSize = True
        Me.chkSpecRelated.Checked = True
        Me.chkSpecRelated.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSpecRelated.Location = New System.Drawing.Point(180, 42)
        Me.chkSpecRelated.Name = "chkSpecRelated"
        Me.chkSpecRelated.Size = New System.Drawing.Size(150, 17)
        Me.chkSpecRelated.TabIndex = 4
        Me.chkSpecRelated.Text = ""
        Me.chkSpecRelated.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(297, 365)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = ""
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbtMegPlanSkvozn)
        Me.GroupBox1.Controls.Add(Me.rbtKP)
        Me.GroupBox1.Controls.Add(Me.rbtMegPlan)
        Me.GroupBox1.Controls.Add(Me.chkSpecRelated)
        Me.GroupBox1.Controls.Add(Me.chkWithOld)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 58)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(360, 92)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = ""
        '
        'rbtMegPlanSkvozn
        '
        Me.rbtMegPlanSkvozn.AutoSize = True
        Me.rbtMegPlanSkvozn.Location = New System.Drawing.Point(6, 65)
        Me.rbtMegPlanSkvozn.Name = "rbtMegPlanSkvozn"
        Me.rbtMegPlanSkvozn.Size = New System.Drawing.Size(150, 17)
        Me.rbtMegPlanSkvozn.TabIndex = 2
        Me.rbtMegPlanSkvozn.Text = ""
        Me.rbtMegPlanSkvozn.UseVisualStyleBackColor = True
        '
        'chkSkvozn
        '
        Me.chkSkvozn.AutoSize = True
        Me.chkSkvozn.Checked = True
        Me.chkSkvozn.Location = New System.Drawing.Point(12, 12)
        Me.chkSkvozn.Name = "chkSkvozn"
        Me.chkSkvozn.Size = New System.Drawing.Size(150, 17)
        Me.chkSkvozn.TabIndex = 0
        Me.chkSkvozn.TabStop = True
        Me.chkSkvozn.Text = ""
        Me.chkSkvozn.UseVisualStyleBackColor = True
        '
        'chkFromXml
        '
        Me.chkFromXml.AutoSize = True
        Me.chkFromXml.Location = New System.Drawing.Point(12, 35)
        Me.chkFromXml.Name = "chkFromXml"
        Me.chkFromXml.Size = New System.Drawing.Size(150, 17)
        Me.chkFromXml.TabIndex = 1
        Me.chkFromXml.Text = ""
        Me.chkFromXml.UseVisualStyleBackColor = True
        '
        'chkClosed
        '
        Me.chkClosed.AutoSize = True
        Me.chkClosed.Location = New System.Drawing.Point(200, 12)
        Me.chkClosed.Name = "chkClosed"
        Me.chkClosed.Size = New System.Drawing.Size(150, 17)
        Me.chkClosed.TabIndex = 2
        Me.chkClosed.Text = ""
        Me.chkClosed.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Panel1)
        Me.GroupBox2.Controls.Add(Me.chkCreateKD)
        Me.GroupBox2.Controls.Add(Me.chkCreateOZ)
        Me.GroupBox2.Controls.Add(Me.chkCreateOks)
        Me.GroupBox2.Controls.Add(Me.chkCreateParcel)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 156)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(360, 118)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = ""
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.chkRenameBlock)
        Me.Panel1.Controls.Add(Me.chkCraeteBlock)
        Me.Panel1.Location = New System.Drawing.Point(180, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(170, 52)
        Me.Panel1.TabIndex = 4
        '
        'chkRenameBlock
        '
        Me.chkRenameBlock.AutoSize = True
        Me.chkRenameBlock.Location = New System.Drawing.Point(3, 26)
        Me.chkRenameBlock.Name = "chkRenameBlock"
        Me.chkRenameBlock.Size = New System.Drawing.Size(150, 17)
        Me.chkRenameBlock.TabIndex = 1
        Me.chkRenameBlock.Text = ""
        Me.chkRenameBlock.UseVisualStyleBackColor = True
        '
        'chkCraeteBlock
        '
        Me.chkCraeteBlock.AutoSize = True
        Me.chkCraeteBlock.Location = New System.Drawing.Point(3, 3)
        Me.chkCraeteBlock.Name = "chkCraeteBlock"
        Me.chkCraeteBlock.Size = New System.Drawing.Size(150, 17)
        Me.chkCraeteBlock.TabIndex = 0
        Me.chkCraeteBlock.Text = ""
        Me.chkCraeteBlock.UseVisualStyleBackColor = True
        '
        'chkCreateKD
        '
        Me.chkCreateKD.AutoSize = True
        Me.chkCreateKD.Checked = True
        Me.chkCreateKD.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCreateKD.Location = New System.Drawing.Point(6, 88)
        Me.chkCreateKD.Name = "chkCreateKD"
        Me.chkCreateKD.Size = New System.Drawing.Size(150, 17)
        Me.chkCreateKD.TabIndex = 3
        Me.chkCreateKD.Text = ""
        Me.chkCreateKD.UseVisualStyleBackColor = True
        '
        'chkCreateOZ
        '
        Me.chkCreateOZ.AutoSize = True
        Me.chkCreateOZ.Checked = True
        Me.chkCreateOZ.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCreateOZ.Location = New System.Drawing.Point(6, 65)
        Me.chkCreateOZ.Name = "chkCreateOZ"
        Me.chkCreateOZ.Size = New System.Drawing.Size(150, 17)
        Me.chkCreateOZ.TabIndex = 2
        Me.chkCreateOZ.Text = ""
        Me.chkCreateOZ.UseVisualStyleBackColor = True
        '
        'chkCreateOks
        '
        Me.chkCreateOks.AutoSize = True
        Me.chkCreateOks.Checked = True
        Me.chkCreateOks.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCreateOks.Location = New System.Drawing.Point(6, 42)
        Me.chkCreateOks.Name = "chkCreateOks"
        Me.chkCreateOks.Size = New System.Drawing.Size(150, 17)
        Me.chkCreateOks.TabIndex = 1
        Me.chkCreateOks.Text = ""
        Me.chkCreateOks.UseVisualStyleBackColor = True
        '
        'chkCreateParcel
        '
        Me.chkCreateParcel.AutoSize = True
        Me.chkCreateParcel.Checked = True
        Me.chkCreateParcel.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCreateParcel.Location = New System.Drawing.Point(6, 19)
        Me.chkCreateParcel.Name = "chkCreateParcel"
        Me.chkCreateParcel.Size = New System.Drawing.Size(150, 17)
        Me.chkCreateParcel.TabIndex = 0
        Me.chkCreateParcel.Text = ""
        Me.chkCreateParcel.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkRegionAll)
        Me.GroupBox3.Controls.Add(Me.btnRegion)
        Me.GroupBox3.Controls.Add(Me.cmbRegion)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 280)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(360, 75)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = ""
        '
        'chkRegionAll
        '
        Me.chkRegionAll.AutoSize = True
        Me.chkRegionAll.Location = New System.Drawing.Point(6, 48)
        Me.chkRegionAll.Name = "chkRegionAll"
        Me.chkRegionAll.Size = New System.Drawing.Size(150, 17)
        Me.chkRegionAll.TabIndex = 2
        Me.chkRegionAll.Text = ""
        Me.chkRegionAll.UseVisualStyleBackColor = True
        '
        'btnRegion
        '
        Me.btnRegion.Location = New System.Drawing.Point(182, 17)
        Me.btnRegion.Name = "btnRegion"
        Me.btnRegion.Size = New System.Drawing.Size(170, 23)
        Me.btnRegion.TabIndex = 1
        Me.btnRegion.Text = ""
        Me.btnRegion.UseVisualStyleBackColor = True
        '
        'cmbRegion
        '
        Me.cmbRegion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRegion.FormattingEnabled = True
        Me.cmbRegion.Location = New System.Drawing.Point(6, 19)
        Me.cmbRegion.Name = "cmbRegion"
        Me.cmbRegion.Size = New System.Drawing.Size(170, 21)
        Me.cmbRegion.TabIndex = 0
        '
        'MethodQueue
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 400)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.chkClosed)
        Me.Controls.Add(Me.chkFromXml)
        Me.Controls.Add(Me.chkSkvozn)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MethodQueue"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ""
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents rbtMegPlan As System.Windows.Forms.RadioButton
    Friend WithEvents rbtKP As System.Windows.Forms.RadioButton
    Friend WithEvents chkWithOld As System.Windows.Forms.CheckBox
    Friend WithEvents chkSpecRelated As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkSkvozn As System.Windows.Forms.RadioButton
    Friend WithEvents chkClosed As System.Windows.Forms.CheckBox
    Friend WithEvents chkFromXml As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkCreateOZ As System.Windows.Forms.CheckBox
    Friend WithEvents chkCreateOks As System.Windows.Forms.CheckBox
    Friend WithEvents chkCreateParcel As System.Windows.Forms.CheckBox
    Friend WithEvents chkCraeteBlock As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbRegion As System.Windows.Forms.ComboBox
    Friend WithEvents btnRegion As System.Windows.Forms.Button
    Friend WithEvents chkCreateKD As System.Windows.Forms.CheckBox
    Friend WithEvents chkRegionAll As System.Windows.Forms.CheckBox
    Friend WithEvents chkRenameBlock As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rbtMegPlanSkvozn As System.Windows.Forms.RadioButton
End Class
