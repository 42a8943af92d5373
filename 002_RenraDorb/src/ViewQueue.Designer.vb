<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ViewQueue
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If False Then
                End If
                If Not (pathPosition Is Nothing) Then
                    pathPosition.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private pathPosition As System.ComponentModel.IContainer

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
        Me.rbtMegPlan.Location = New System.Drawing.Point(5, 4)
        Me.rbtMegPlan.Name = "rbtMegPlan"
        Me.rbtMegPlan.Size = New System.Drawing.Size(107, 17)
        Me.rbtMegPlan.TabIndex = 2
        Me.rbtMegPlan.TabStop = True
        Me.rbtMegPlan.Text = "Мегаплан (All)"
        Me.rbtMegPlan.UseVisualStyleBackColor = True
        '
        'rbtKP
        '
        Me.rbtKP.AutoSize = True
        Me.rbtKP.Location = New System.Drawing.Point(6, 29)
        Me.rbtKP.Name = "rbtKP"
        Me.rbtKP.Size = New System.Drawing.Size(126, 17)
        Me.rbtKP.TabIndex = 3
        Me.rbtKP.Text = "Коммерческое пр."
        Me.rbtKP.UseVisualStyleBackColor = True
        '
        'chkWithOld
        '
        Me.chkWithOld.AutoSize = True
        Me.chkWithOld.Checked = True
        Me.chkWithOld.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkWithOld.Location = New System.Drawing.Point(205, 6)
        Me.chkWithOld.Name = "chkWithOld"
        Me.chkWithOld.Size = New System.Drawing.Size(157, 17)
        Me.chkWithOld.TabIndex = 4
        Me.chkWithOld.Text = "с учетом взаимного пст."
        Me.chkWithOld.UseVisualStyleBackColor = True
        '
        'chkSpecRelated
        '
        Me.chkSpecRelated.AutoSize = True
        Me.chkSpecRelated.Checked = True
        Me.chkSpecRelated.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSpecRelated.Location = New System.Drawing.Point(205, 29)
        Me.chkSpecRelated.Name = "chkSpecRelated"
        Me.chkSpecRelated.Size = New System.Drawing.Size(137, 17)
        Me.chkSpecRelated.TabIndex = 5
        Me.chkSpecRelated.Text = "с учетом связан. сп."
        Me.chkSpecRelated.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(366, 18)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(149, 24)
        Me.Button1.TabIndex = 17
        Me.Button1.Text = "Просмотр очереди"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbtMegPlanSkvozn)
        Me.GroupBox1.Controls.Add(Me.rbtKP)
        Me.GroupBox1.Controls.Add(Me.rbtMegPlan)
        Me.GroupBox1.Controls.Add(Me.chkSpecRelated)
        Me.GroupBox1.Controls.Add(Me.chkWithOld)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(467, 97)
        Me.GroupBox1.TabIndex = 18
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Выбть состав очереди"
        '
        'rbtMegPlanSkvozn
        '
        Me.rbtMegPlanSkvozn.AutoSize = True
        Me.rbtMegPlanSkvozn.Location = New System.Drawing.Point(8, 11)
        Me.rbtMegPlanSkvozn.Name = "rbtMegPlanSkvozn"
        Me.rbtMegPlanSkvozn.Size = New System.Drawing.Size(162, 17)
        Me.rbtMegPlanSkvozn.TabIndex = 4
        Me.rbtMegPlanSkvozn.Text = "Мегаплан (улич-сетевая)"
        Me.rbtMegPlanSkvozn.UseVisualStyleBackColor = True
        '
        'chkSkvozn
        '
        Me.chkSkvozn.AutoSize = True
        Me.chkSkvozn.Checked = True
        Me.chkSkvozn.Location = New System.Drawing.Point(6, 30)
        Me.chkSkvozn.Name = "chkSkvozn"
        Me.chkSkvozn.Size = New System.Drawing.Size(18, 17)
        Me.chkSkvozn.TabIndex = 0
        Me.chkSkvozn.TabStop = True
        Me.chkSkvozn.Text = "Сквозная очередь"
        Me.chkSkvozn.UseVisualStyleBackColor = True
        '
        'chkFromXml
        '
        Me.chkFromXml.AutoSize = True
        Me.chkFromXml.Location = New System.Drawing.Point(6, 53)
        Me.chkFromXml.Name = "chkFromXml"
        Me.chkFromXml.Size = New System.Drawing.Size(90, 17)
        Me.chkFromXml.TabIndex = 0
        Me.chkFromXml.Text = "Выписка INI"
        Me.chkFromXml.UseVisualStyleBackColor = True
        '
        'chkClosed
        '
        Me.chkClosed.AutoSize = True
        Me.chkClosed.Location = New System.Drawing.Point(6, 87)
        Me.chkClosed.Name = "chkClosed"
        Me.chkClosed.Size = New System.Drawing.Size(235, 17)
        Me.chkClosed.TabIndex = 1
        Me.chkClosed.Text = "выключенные из работы земли (ПИРС)"
        Me.chkClosed.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.Controls.Add(Me.Panel1)
        Me.GroupBox2.Controls.Add(Me.chkCreateKD)
        Me.GroupBox2.Controls.Add(Me.chkCreateOZ)
        Me.GroupBox2.Controls.Add(Me.chkCreateOks)
        Me.GroupBox2.Controls.Add(Me.chkCreateParcel)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 106)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(352, 125)
        Me.GroupBox2.TabIndex = 19
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "с возможностью построить таблицы землепользователей"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.chkRenameBlock)
        Me.Panel1.Controls.Add(Me.chkCraeteBlock)
        Me.Panel1.Location = New System.Drawing.Point(3, 237)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(401, 52)
        Me.Panel1.TabIndex = 21
        '
        'chkRenameBlock
        '
        Me.chkRenameBlock.AutoSize = True
        Me.chkRenameBlock.Location = New System.Drawing.Point(6, 6)
        Me.chkRenameBlock.Name = "chkRenameBlock"
        Me.chkRenameBlock.Size = New System.Drawing.Size(329, 17)
        Me.chkRenameBlock.TabIndex = 0
        Me.chkRenameBlock.Text = "Переименовать обьекты в соответствие с их типом и расположением"
        Me.chkRenameBlock.UseVisualStyleBackColor = True
        '
        'chkCraeteBlock
        '
        Me.chkCraeteBlock.AutoSize = True
        Me.chkCraeteBlock.Location = New System.Drawing.Point(6, 27)
        Me.chkCraeteBlock.Name = "chkCraeteBlock"
        Me.chkCraeteBlock.Size = New System.Drawing.Size(132, 17)
        Me.chkCraeteBlock.TabIndex = 3
        Me.chkCraeteBlock.Text = "попервично обьекты"
        Me.chkCraeteBlock.UseVisualStyleBackColor = True
        '
        'chkCreateKD
        '
        Me.chkCreateKD.AutoSize = True
        Me.chkCreateKD.Checked = True
        Me.chkCreateKD.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCreateKD.Location = New System.Drawing.Point(6, 88)
        Me.chkCreateKD.Name = "chkCreateKD"
        Me.chkCreateKD.Size = New System.Drawing.Size(142, 17)
        Me.chkCreateKD.TabIndex = 2
        Me.chkCreateKD.Text = "ОЗ, ЗУ, Местопол. ZPU"
        Me.chkCreateKD.UseVisualStyleBackColor = True
        '
        'chkCreateOZ
        '
        Me.chkCreateOZ.AutoSize = True
        Me.chkCreateOZ.Checked = True
        Me.chkCreateOZ.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCreateOZ.Location = New System.Drawing.Point(6, 19)
        Me.chkCreateOZ.Name = "chkCreateOZ"
        Me.chkCreateOZ.Size = New System.Drawing.Size(76, 17)
        Me.chkCreateOZ.TabIndex = 0
        Me.chkCreateOZ.Text = "по ЗУ (ОЗ)"
        Me.chkCreateOZ.UseVisualStyleBackColor = True
        '
        'chkCreateOks
        '
        Me.chkCreateOks.AutoSize = True
        Me.chkCreateOks.Checked = True
        Me.chkCreateOks.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCreateOks.Location = New System.Drawing.Point(6, 42)
        Me.chkCreateOks.Name = "chkCreateOks"
        Me.chkCreateOks.Size = New System.Drawing.Size(135, 17)
        Me.chkCreateOks.TabIndex = 1
        Me.chkCreateOks.Text = "по оконч. строительству"
        Me.chkCreateOks.UseVisualStyleBackColor = True
        '
        'chkCreateParcel
        '
        Me.chkCreateParcel.AutoSize = True
        Me.chkCreateParcel.Checked = True
        Me.chkCreateParcel.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCreateParcel.Location = New System.Drawing.Point(6, 65)
        Me.chkCreateParcel.Name = "chkCreateParcel"
        Me.chkCreateParcel.Size = New System.Drawing.Size(158, 17)
        Me.chkCreateParcel.TabIndex = 2
        Me.chkCreateParcel.Text = "Разбивка на 5-сотые КК"
        Me.chkCreateParcel.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkRegionAll)
        Me.GroupBox3.Controls.Add(Me.btnRegion)
        Me.GroupBox3.Controls.Add(Me.cmbRegion)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 337)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(467, 94)
        Me.GroupBox3.TabIndex = 20
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Действия с обьектами"
        '
        'chkRegionAll
        '
        Me.chkRegionAll.AutoSize = True
        Me.chkRegionAll.Location = New System.Drawing.Point(6, 43)
        Me.chkRegionAll.Name = "chkRegionAll"
        Me.chkRegionAll.Size = New System.Drawing.Size(175, 17)
        Me.chkRegionAll.TabIndex = 1
        Me.chkRegionAll.Text = "Определить кадастр. район"
        Me.chkRegionAll.UseVisualStyleBackColor = True
        '
        'btnRegion
        '
        Me.btnRegion.Location = New System.Drawing.Point(361, 41)
        Me.btnRegion.Name = "btnRegion"
        Me.btnRegion.Size = New System.Drawing.Size(81, 23)
        Me.btnRegion.TabIndex = 4
        Me.btnRegion.Text = "ПОИСК"
        Me.btnRegion.UseVisualStyleBackColor = True
        '
        'cmbRegion
        '
        Me.cmbRegion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRegion.FormattingEnabled = True
        Me.cmbRegion.Location = New System.Drawing.Point(187, 43)
        Me.cmbRegion.Name = "cmbRegion"
        Me.cmbRegion.Size = New System.Drawing.Size(164, 21)
        Me.cmbRegion.TabIndex = 5
        '
        'ViewQueue
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(477, 431)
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
        Me.Name = "ViewQueue"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Просмотр очереди выписок"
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
