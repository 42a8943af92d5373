<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMegPlanParameter
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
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

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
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
        Me.rbtMegPlan.Location = New System.Drawing.Point(16, 59)
        Me.rbtMegPlan.Name = "rbtMegPlan"
        Me.rbtMegPlan.Size = New System.Drawing.Size(128, 17)
        Me.rbtMegPlan.TabIndex = 34
        Me.rbtMegPlan.TabStop = True
        Me.rbtMegPlan.Text = "Проект мегаплана"
        Me.rbtMegPlan.UseVisualStyleBackColor = True
        '
        'rbtKP
        '
        Me.rbtKP.AutoSize = True
        Me.rbtKP.Location = New System.Drawing.Point(16, 4)
        Me.rbtKP.Name = "rbtKP"
        Me.rbtKP.Size = New System.Drawing.Size(170, 17)
        Me.rbtKP.TabIndex = 33
        Me.rbtKP.Text = "Контрольный план по КПТ"
        Me.rbtKP.UseVisualStyleBackColor = True
        '
        'chkWithOld
        '
        Me.chkWithOld.AutoSize = True
        Me.chkWithOld.Checked = True
        Me.chkWithOld.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkWithOld.Location = New System.Drawing.Point(11, 435)
        Me.chkWithOld.Name = "chkWithOld"
        Me.chkWithOld.Size = New System.Drawing.Size(197, 17)
        Me.chkWithOld.TabIndex = 30
        Me.chkWithOld.Text = "Использовать существующ.слои"
        Me.chkWithOld.UseVisualStyleBackColor = True
        '
        'chkSpecRelated
        '
        Me.chkSpecRelated.AutoSize = True
        Me.chkSpecRelated.Checked = True
        Me.chkSpecRelated.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSpecRelated.Location = New System.Drawing.Point(11, 398)
        Me.chkSpecRelated.Name = "chkSpecRelated"
        Me.chkSpecRelated.Size = New System.Drawing.Size(117, 17)
        Me.chkSpecRelated.TabIndex = 29
        Me.chkSpecRelated.Text = "Устанавливать СРО"
        Me.chkSpecRelated.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(11, 615)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(223, 43)
        Me.Button1.TabIndex = 28
        Me.Button1.Text = "Расставить точки"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbtMegPlanSkvozn)
        Me.GroupBox1.Controls.Add(Me.rbtKP)
        Me.GroupBox1.Controls.Add(Me.rbtMegPlan)
        Me.Controls.Add(Me.chkSpecRelated)
        Me.Controls.Add(Me.chkWithOld)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 185)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(225, 94)
        Me.GroupBox1.TabIndex = 27
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Тип ВРВ"
        '
        'rbtMegPlanSkvozn
        '
        Me.rbtMegPlanSkvozn.AutoSize = True
        Me.rbtMegPlanSkvozn.Location = New System.Drawing.Point(16, 33)
        Me.rbtMegPlanSkvozn.Name = "rbtMegPlanSkvozn"
        Me.rbtMegPlanSkvozn.Size = New System.Drawing.Size(140, 17)
        Me.rbtMegPlanSkvozn.TabIndex = 35
        Me.rbtMegPlanSkvozn.Text = "Мегаплан сквозной"
        Me.rbtMegPlanSkvozn.UseVisualStyleBackColor = True
        '
        'chkSkvozn
        '
        Me.chkSkvozn.AutoSize = True
        Me.chkSkvozn.Checked = True
        Me.chkSkvozn.Location = New System.Drawing.Point(5, 59)
        Me.chkSkvozn.Name = "chkSkvozn"
        Me.chkSkvozn.Size = New System.Drawing.Size(133, 17)
        Me.chkSkvozn.TabIndex = 30
        Me.chkSkvozn.TabStop = True
        Me.chkSkvozn.Text = "Сквозной проезд ВРВ"
        Me.chkSkvozn.UseVisualStyleBackColor = True
        '
        'chkFromXml
        '
        Me.chkFromXml.AutoSize = True
        Me.chkFromXml.Location = New System.Drawing.Point(6, 8)
        Me.chkFromXml.Name = "chkFromXml"
        Me.chkFromXml.Size = New System.Drawing.Size(82, 17)
        Me.chkFromXml.TabIndex = 32
        Me.chkFromXml.Text = "Из данных"
        Me.chkFromXml.UseVisualStyleBackColor = True
        '
        'chkClosed
        '
        Me.chkClosed.AutoSize = True
        Me.chkClosed.Location = New System.Drawing.Point(16, 30)
        Me.chkClosed.Name = "chkClosed"
        Me.chkClosed.Size = New System.Drawing.Size(95, 17)
        Me.chkClosed.TabIndex = 31
        Me.chkClosed.Text = "Замкнутый ВРВ"
        Me.chkClosed.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkCreateKD)
        Me.GroupBox2.Controls.Add(Me.chkCreateOZ)
        Me.GroupBox2.Controls.Add(Me.chkCreateOks)
        Me.GroupBox2.Controls.Add(Me.chkCreateParcel)
        Me.GroupBox2.Controls.Add(Me.Panel1)
        Me.GroupBox2.Location = New System.Drawing.Point(11, 466)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(215, 126)
        Me.GroupBox2.TabIndex = 23
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Создавать"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.chkRenameBlock)
        Me.Panel1.Controls.Add(Me.chkCraeteBlock)
        Me.Panel1.Location = New System.Drawing.Point(8, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(226, 85)
        Me.Panel1.TabIndex = 35
        '
        'chkRenameBlock
        '
        Me.chkRenameBlock.AutoSize = True
        Me.chkRenameBlock.Location = New System.Drawing.Point(11, 563)
        Me.chkRenameBlock.Name = "chkRenameBlock"
        Me.chkRenameBlock.Size = New System.Drawing.Size(207, 30)
        Me.chkRenameBlock.TabIndex = 29
        Me.chkRenameBlock.Text = "Добавить обозначение земельного участка"
        Me.chkRenameBlock.UseVisualStyleBackColor = True
        '
        'chkCraeteBlock
        '
        Me.chkCraeteBlock.AutoSize = True
        Me.chkCraeteBlock.Location = New System.Drawing.Point(11, 95)
        Me.chkCraeteBlock.Name = "chkCraeteBlock"
        Me.chkCraeteBlock.Size = New System.Drawing.Size(83, 17)
        Me.chkCraeteBlock.TabIndex = 32
        Me.chkCraeteBlock.Text = "Блок сводки"
        Me.chkCraeteBlock.UseVisualStyleBackColor = True
        '
        'chkCreateKD
        '
        Me.chkCreateKD.AutoSize = True
        Me.chkCreateKD.Checked = True
        Me.chkCreateKD.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCreateKD.Location = New System.Drawing.Point(59, 57)
        Me.chkCreateKD.Name = "chkCreateKD"
        Me.chkCreateKD.Size = New System.Drawing.Size(116, 17)
        Me.chkCreateKD.TabIndex = 31
        Me.chkCreateKD.Text = "создать М 1:500"
        Me.chkCreateKD.UseVisualStyleBackColor = True
        '
        'chkCreateOZ
        '
        Me.chkCreateOZ.AutoSize = True
        Me.chkCreateOZ.Checked = True
        Me.chkCreateOZ.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCreateOZ.Location = New System.Drawing.Point(11, 49)
        Me.chkCreateOZ.Name = "chkCreateOZ"
        Me.chkCreateOZ.Size = New System.Drawing.Size(149, 17)
        Me.chkCreateOZ.TabIndex = 30
        Me.chkCreateOZ.Text = "Объекты землепользования"
        Me.chkCreateOZ.UseVisualStyleBackColor = True
        '
        'chkCreateOks
        '
        Me.chkCreateOks.AutoSize = True
        Me.chkCreateOks.Checked = True
        Me.chkCreateOks.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCreateOks.Location = New System.Drawing.Point(11, 72)
        Me.chkCreateOks.Name = "chkCreateOks"
        Me.chkCreateOks.Size = New System.Drawing.Size(121, 17)
        Me.chkCreateOks.TabIndex = 31
        Me.chkCreateOks.Text = "Объекты кап.стр-ва"
        Me.chkCreateOks.UseVisualStyleBackColor = True
        '
        'chkCreateParcel
        '
        Me.chkCreateParcel.AutoSize = True
        Me.chkCreateParcel.Checked = True
        Me.chkCreateParcel.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCreateParcel.Location = New System.Drawing.Point(11, 26)
        Me.chkCreateParcel.Name = "chkCreateParcel"
        Me.chkCreateParcel.Size = New System.Drawing.Size(173, 17)
        Me.chkCreateParcel.TabIndex = 33
        Me.chkCreateParcel.Text = "Участки формируемые проектом"
        Me.chkCreateParcel.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkRegionAll)
        Me.GroupBox3.Controls.Add(Me.btnRegion)
        Me.GroupBox3.Controls.Add(Me.cmbRegion)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 279)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(226, 113)
        Me.GroupBox3.TabIndex = 22
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Красные линии"
        '
        'chkRegionAll
        '
        Me.chkRegionAll.AutoSize = True
        Me.chkRegionAll.Location = New System.Drawing.Point(8, 45)
        Me.chkRegionAll.Name = "chkRegionAll"
        Me.chkRegionAll.Size = New System.Drawing.Size(45, 30)
        Me.chkRegionAll.TabIndex = 30
        Me.chkRegionAll.Text = "все"
        Me.chkRegionAll.UseVisualStyleBackColor = True
        '
        'btnRegion
        '
        Me.btnRegion.Location = New System.Drawing.Point(4, 12)
        Me.btnRegion.Name = "btnRegion"
        Me.btnRegion.Size = New System.Drawing.Size(25, 25)
        Me.btnRegion.TabIndex = 32
        Me.btnRegion.Text = ". . ."
        Me.btnRegion.UseVisualStyleBackColor = True
        '
        'cmbRegion
        '
        Me.cmbRegion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRegion.FormattingEnabled = True
        Me.cmbRegion.Location = New System.Drawing.Point(32, 16)
        Me.cmbRegion.Name = "cmbRegion"
        Me.cmbRegion.Size = New System.Drawing.Size(188, 21)
        Me.cmbRegion.TabIndex = 33
        '
        'frmMegPlanParameter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(244, 665)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.chkClosed)
        Me.Controls.Add(Me.chkFromXml)
        Me.Controls.Add(Me.chkSkvozn)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ActivityDictionary"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RumbC3D: Заполнение чертежа"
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
