<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ClientHelper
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkDelCHZUElement = New System.Windows.Forms.CheckBox
        Me.chkDelCHZUGrp = New System.Windows.Forms.CheckBox
        Me.ChkGroupKD = New System.Windows.Forms.CheckBox
        Me.chkElemKd = New System.Windows.Forms.CheckBox
        Me.CheckBox13 = New System.Windows.Forms.CheckBox
        Me.CheckBox12 = New System.Windows.Forms.CheckBox
        Me.OKSParcGrp = New System.Windows.Forms.CheckBox
        Me.OKSParcObj = New System.Windows.Forms.CheckBox
        Me.OZParcGrp = New System.Windows.Forms.CheckBox
        Me.OZParcObj = New System.Windows.Forms.CheckBox
        Me.ChkDelNewZUElement = New System.Windows.Forms.CheckBox
        Me.ChkDelNewZU = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.CheckBox10 = New System.Windows.Forms.CheckBox
        Me.CheckBox9 = New System.Windows.Forms.CheckBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.CheckBox15 = New System.Windows.Forms.CheckBox
        Me.CheckBox14 = New System.Windows.Forms.CheckBox
        Me.CheckBox11 = New System.Windows.Forms.CheckBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.chkNewSmegZUElement = New System.Windows.Forms.CheckBox
        Me.chkNewSmegZUGroup = New System.Windows.Forms.CheckBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkNewSmegZUElement)
        Me.GroupBox1.Controls.Add(Me.chkNewSmegZUGroup)
        Me.GroupBox1.Controls.Add(Me.chkDelCHZUElement)
        Me.GroupBox1.Controls.Add(Me.chkDelCHZUGrp)
        Me.GroupBox1.Controls.Add(Me.ChkGroupKD)
        Me.GroupBox1.Controls.Add(Me.CheckBox13)
        Me.GroupBox1.Controls.Add(Me.chkElemKd)
        Me.GroupBox1.Controls.Add(Me.CheckBox12)
        Me.GroupBox1.Controls.Add(Me.OKSParcGrp)
        Me.GroupBox1.Controls.Add(Me.OKSParcObj)
        Me.GroupBox1.Controls.Add(Me.OZParcGrp)
        Me.GroupBox1.Controls.Add(Me.OZParcObj)
        Me.GroupBox1.Controls.Add(Me.ChkDelNewZUElement)
        Me.GroupBox1.Controls.Add(Me.ChkDelNewZU)
        Me.GroupBox1.Location = New System.Drawing.Point(14, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(232, 425)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = ""
        '
        'chkDelCHZUElement
        '
        Me.chkDelCHZUElement.AutoSize = True
        Me.chkDelCHZUElement.Location = New System.Drawing.Point(15, 106)
        Me.chkDelCHZUElement.Name = "chkDelCHZUElement"
        Me.chkDelCHZUElement.Size = New System.Drawing.Size(165, 17)
        Me.chkDelCHZUElement.TabIndex = 19
        Me.chkDelCHZUElement.Text = "P_NEW_CHZU_ELEMENT"
        Me.chkDelCHZUElement.UseVisualStyleBackColor = True
        '
        'chkDelCHZUGrp
        '
        Me.chkDelCHZUGrp.AutoSize = True
        Me.chkDelCHZUGrp.Location = New System.Drawing.Point(15, 77)
        Me.chkDelCHZUGrp.Name = "chkDelCHZUGrp"
        Me.chkDelCHZUGrp.Size = New System.Drawing.Size(116, 17)
        Me.chkDelCHZUGrp.TabIndex = 18
        Me.chkDelCHZUGrp.Text = "P_NEW_CHZU_KD"
        Me.chkDelCHZUGrp.UseVisualStyleBackColor = True
        '
        'ChkGroupKD
        '
        Me.ChkGroupKD.AutoSize = True
        Me.ChkGroupKD.Location = New System.Drawing.Point(15, 135)
        Me.ChkGroupKD.Name = "ChkGroupKD"
        Me.ChkGroupKD.Size = New System.Drawing.Size(90, 17)
        Me.ChkGroupKD.TabIndex = 21
        Me.ChkGroupKD.Text = "P_GROUP_KD"
        Me.ChkGroupKD.UseVisualStyleBackColor = True
        '
        'chkElemKd
        '
        Me.chkElemKd.AutoSize = True
        Me.chkElemKd.Location = New System.Drawing.Point(15, 164)
        Me.chkElemKd.Name = "chkElemKd"
        Me.chkElemKd.Size = New System.Drawing.Size(82, 17)
        Me.chkElemKd.TabIndex = 20
        Me.chkElemKd.Text = "P_ELEM_KD"
        Me.chkElemKd.UseVisualStyleBackColor = True
        '
        'CheckBox13
        '
        Me.CheckBox13.AutoSize = True
        Me.CheckBox13.Location = New System.Drawing.Point(15, 367)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(43, 17)
        Me.CheckBox13.TabIndex = 13
        Me.CheckBox13.Text = "Да"
        Me.CheckBox13.UseVisualStyleBackColor = True
        '
        'CheckBox12
        '
        Me.CheckBox12.AutoSize = True
        Me.CheckBox12.Location = New System.Drawing.Point(15, 396)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(45, 17)
        Me.CheckBox12.TabIndex = 12
        Me.CheckBox12.Text = "Нет"
        Me.CheckBox12.UseVisualStyleBackColor = True
        '
        'OKSParcGrp
        '
        Me.OKSParcGrp.AutoSize = True
        Me.OKSParcGrp.Location = New System.Drawing.Point(15, 251)
        Me.OKSParcGrp.Name = "OKSParcGrp"
        Me.OKSParcGrp.Size = New System.Drawing.Size(99, 17)
        Me.OKSParcGrp.TabIndex = 11
        Me.OKSParcGrp.Text = "По таймеру"
        Me.OKSParcGrp.UseVisualStyleBackColor = True
        '
        'OKSParcObj
        '
        Me.OKSParcObj.AutoSize = True
        Me.OKSParcObj.Location = New System.Drawing.Point(15, 280)
        Me.OKSParcObj.Name = "OKSParcObj"
        Me.OKSParcObj.Size = New System.Drawing.Size(168, 17)
        Me.OKSParcObj.TabIndex = 10
        Me.OKSParcObj.Text = "Передача параметров ОКС"
        Me.OKSParcObj.UseVisualStyleBackColor = True
        '
        'OZParcGrp
        '
        Me.OZParcGrp.AutoSize = True
        Me.OZParcGrp.Location = New System.Drawing.Point(15, 309)
        Me.OZParcGrp.Name = "OZParcGrp"
        Me.OZParcGrp.Size = New System.Drawing.Size(90, 17)
        Me.OZParcGrp.TabIndex = 9
        Me.OZParcGrp.Text = "Контейнер"
        Me.OZParcGrp.UseVisualStyleBackColor = True
        '
        'OZParcObj
        '
        Me.OZParcObj.AutoSize = True
        Me.OZParcObj.Location = New System.Drawing.Point(15, 338)
        Me.OZParcObj.Name = "OZParcObj"
        Me.OZParcObj.Size = New System.Drawing.Size(137, 17)
        Me.OZParcObj.TabIndex = 8
        Me.OZParcObj.Text = "Удалять параметры ОЗ"
        Me.OZParcObj.UseVisualStyleBackColor = True
        '
        'ChkDelNewZUElement
        '
        Me.ChkDelNewZUElement.AutoSize = True
        Me.ChkDelNewZUElement.Location = New System.Drawing.Point(15, 222)
        Me.ChkDelNewZUElement.Name = "ChkDelNewZUElement"
        Me.ChkDelNewZUElement.Size = New System.Drawing.Size(132, 17)
        Me.ChkDelNewZUElement.TabIndex = 7
        Me.ChkDelNewZUElement.Text = "P_NEW_ZU_ELEMENT"
        Me.ChkDelNewZUElement.UseVisualStyleBackColor = True
        '
        'ChkDelNewZU
        '
        Me.ChkDelNewZU.AutoSize = True
        Me.ChkDelNewZU.Location = New System.Drawing.Point(15, 193)
        Me.ChkDelNewZU.Name = "ChkDelNewZU"
        Me.ChkDelNewZU.Size = New System.Drawing.Size(83, 17)
        Me.ChkDelNewZU.TabIndex = 6
        Me.ChkDelNewZU.Text = "P_NEW_ZU"
        Me.ChkDelNewZU.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CheckBox4)
        Me.GroupBox2.Controls.Add(Me.CheckBox3)
        Me.GroupBox2.Controls.Add(Me.CheckBox2)
        Me.GroupBox2.Controls.Add(Me.CheckBox1)
        Me.GroupBox2.Location = New System.Drawing.Point(262, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(218, 120)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = ""
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(15, 19)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(134, 17)
        Me.CheckBox4.TabIndex = 4
        Me.CheckBox4.Text = "Аннотационный слой"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(15, 88)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(67, 17)
        Me.CheckBox3.TabIndex = 3
        Me.CheckBox3.Text = "Импорт"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(15, 65)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(77, 17)
        Me.CheckBox2.TabIndex = 2
        Me.CheckBox2.Text = "Перебить"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(15, 42)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(151, 17)
        Me.CheckBox1.TabIndex = 1
        Me.CheckBox1.Text = "Включение в страницы"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CheckBox10)
        Me.GroupBox3.Controls.Add(Me.CheckBox9)
        Me.GroupBox3.Location = New System.Drawing.Point(262, 140)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(218, 75)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = ""
        '
        'CheckBox10
        '
        Me.CheckBox10.AutoSize = True
        Me.CheckBox10.Location = New System.Drawing.Point(15, 42)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(98, 17)
        Me.CheckBox10.TabIndex = 4
        Me.CheckBox10.Text = "По кнопке КД"
        Me.CheckBox10.UseVisualStyleBackColor = True
        '
        'CheckBox9
        '
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.Location = New System.Drawing.Point(15, 19)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(151, 17)
        Me.CheckBox9.TabIndex = 3
        Me.CheckBox9.Text = "Включение в страницу"
        Me.CheckBox9.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.CheckBox15)
        Me.GroupBox4.Controls.Add(Me.CheckBox14)
        Me.GroupBox4.Location = New System.Drawing.Point(262, 223)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(218, 75)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = ""
        '
        'CheckBox15
        '
        Me.CheckBox15.AutoSize = True
        Me.CheckBox15.Location = New System.Drawing.Point(15, 42)
        Me.CheckBox15.Name = "CheckBox15"
        Me.CheckBox15.Size = New System.Drawing.Size(137, 17)
        Me.CheckBox15.TabIndex = 2
        Me.CheckBox15.Text = "Только при импорте"
        Me.CheckBox15.UseVisualStyleBackColor = True
        '
        'CheckBox14
        '
        Me.CheckBox14.AutoSize = True
        Me.CheckBox14.Location = New System.Drawing.Point(15, 19)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.Size = New System.Drawing.Size(89, 17)
        Me.CheckBox14.TabIndex = 1
        Me.CheckBox14.Text = "Не называть"
        Me.CheckBox14.UseVisualStyleBackColor = True
        '
        'CheckBox11
        '
        Me.CheckBox11.AutoSize = True
        Me.CheckBox11.Location = New System.Drawing.Point(277, 310)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(138, 17)
        Me.CheckBox11.TabIndex = 0
        Me.CheckBox11.Text = "Распечатка подписей"
        Me.CheckBox11.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(390, 463)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(91, 23)
        Me.Button1.TabIndex = 16
        Me.Button1.Text = "СОХРАНИТЬ"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(283, 463)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(91, 23)
        Me.Button2.TabIndex = 17
        Me.Button2.Text = "ОТМЕНИТЬ"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Controls.Add(Me.CheckBox11)
        Me.Panel1.Controls.Add(Me.GroupBox4)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(492, 457)
        Me.Panel1.TabIndex = 15
        '
        'chkNewSmegZUElement
        '
        Me.chkNewSmegZUElement.AutoSize = True
        Me.chkNewSmegZUElement.Location = New System.Drawing.Point(15, 48)
        Me.chkNewSmegZUElement.Name = "chkNewSmegZUElement"
        Me.chkNewSmegZUElement.Size = New System.Drawing.Size(131, 17)
        Me.chkNewSmegZUElement.TabIndex = 23
        Me.chkNewSmegZUElement.Text = "P_NEW_SMEG_ZU_ELEMENT"
        Me.chkNewSmegZUElement.UseVisualStyleBackColor = True
        '
        'chkNewSmegZUGroup
        '
        Me.chkNewSmegZUGroup.AutoSize = True
        Me.chkNewSmegZUGroup.Location = New System.Drawing.Point(15, 19)
        Me.chkNewSmegZUGroup.Name = "chkNewSmegZUGroup"
        Me.chkNewSmegZUGroup.Size = New System.Drawing.Size(179, 17)
        Me.chkNewSmegZUGroup.TabIndex = 22
        Me.chkNewSmegZUGroup.Text = "P_NEW_SMEG_ZU"
        Me.chkNewSmegZUGroup.UseVisualStyleBackColor = True
        '
        'ClientHelper
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(492, 501)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ClientHelper"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ""
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox13 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox12 As System.Windows.Forms.CheckBox
    Friend WithEvents OKSParcGrp As System.Windows.Forms.CheckBox
    Friend WithEvents OKSParcObj As System.Windows.Forms.CheckBox
    Friend WithEvents OZParcGrp As System.Windows.Forms.CheckBox
    Friend WithEvents OZParcObj As System.Windows.Forms.CheckBox
    Friend WithEvents ChkDelNewZUElement As System.Windows.Forms.CheckBox
    Friend WithEvents ChkDelNewZU As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox15 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox14 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox11 As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ChkGroupKD As System.Windows.Forms.CheckBox
    Friend WithEvents chkElemKd As System.Windows.Forms.CheckBox
    Friend WithEvents chkDelCHZUElement As System.Windows.Forms.CheckBox
    Friend WithEvents chkDelCHZUGrp As System.Windows.Forms.CheckBox
    Friend WithEvents chkNewSmegZUElement As System.Windows.Forms.CheckBox
    Friend WithEvents chkNewSmegZUGroup As System.Windows.Forms.CheckBox
End Class
