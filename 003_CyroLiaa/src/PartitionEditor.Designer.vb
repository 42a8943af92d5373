<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PartitionEditor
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

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TypeParcel = New System.Windows.Forms.ComboBox()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.chkWithoutNumer = New System.Windows.Forms.CheckBox()
        Me.cboNumbers = New System.Windows.Forms.ComboBox()
        Me.rbtNoDelXdata = New System.Windows.Forms.RadioButton()
        Me.rbtExistXdata = New System.Windows.Forms.RadioButton()
        Me.rbtNewXdata = New System.Windows.Forms.RadioButton()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.chkAllWithoutN = New System.Windows.Forms.CheckBox()
        Me.chkRename = New System.Windows.Forms.CheckBox()
        Me.chkDelOtherBlocks = New System.Windows.Forms.CheckBox()
        Me.chkNumberChange = New System.Windows.Forms.CheckBox()
        Me.chkNumeration = New System.Windows.Forms.CheckBox()
        Me.chkNumber = New System.Windows.Forms.CheckBox()
        Me.txtNumbers = New System.Windows.Forms.TextBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Automatic = New System.Windows.Forms.RadioButton()
        Me.Manual = New System.Windows.Forms.RadioButton()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Frame2.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(256, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(128, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Как отображать размер"
        '
        'TypeParcel
        '
        Me.TypeParcel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TypeParcel.FormattingEnabled = True
        Me.TypeParcel.Location = New System.Drawing.Point(256, 24)
        Me.TypeParcel.Name = "TypeParcel"
        Me.TypeParcel.Size = New System.Drawing.Size(248, 21)
        Me.TypeParcel.TabIndex = 1
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.Button3)
        Me.Frame2.Controls.Add(Me.chkWithoutNumer)
        Me.Frame2.Controls.Add(Me.cboNumbers)
        Me.Frame2.Controls.Add(Me.rbtNoDelXdata)
        Me.Frame2.Controls.Add(Me.rbtExistXdata)
        Me.Frame2.Controls.Add(Me.rbtNewXdata)
        Me.Frame2.Controls.Add(Me.TextBox2)
        Me.Frame2.Controls.Add(Me.Label1)
        Me.Frame2.Location = New System.Drawing.Point(256, 52)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(248, 396)
        Me.Frame2.TabIndex = 2
        Me.Frame2.TabStop = False
        Me.Frame2.Text = ""
        '
        'chkWithoutNumer
        '
        Me.chkWithoutNumer.AutoSize = True
        Me.chkWithoutNumer.Enabled = False
        Me.chkWithoutNumer.Location = New System.Drawing.Point(8, 196)
        Me.chkWithoutNumer.Name = "chkWithoutNumer"
        Me.chkWithoutNumer.Size = New System.Drawing.Size(122, 17)
        Me.chkWithoutNumer.TabIndex = 7
        Me.chkWithoutNumer.Text = "Контуры без номера"
        Me.chkWithoutNumer.UseVisualStyleBackColor = True
        Me.chkWithoutNumer.Visible = False
        '
        'cboNumbers
        '
        Me.cboNumbers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNumbers.FormattingEnabled = True
        Me.cboNumbers.Location = New System.Drawing.Point(8, 88)
        Me.cboNumbers.Name = "cboNumbers"
        Me.cboNumbers.Size = New System.Drawing.Size(232, 21)
        Me.cboNumbers.TabIndex = 3
        '
        'rbtNoDelXdata
        '
        Me.rbtNoDelXdata.AutoSize = True
        Me.rbtNoDelXdata.Location = New System.Drawing.Point(8, 42)
        Me.rbtNoDelXdata.Name = "rbtNoDelXdata"
        Me.rbtNoDelXdata.Size = New System.Drawing.Size(232, 17)
        Me.rbtNoDelXdata.TabIndex = 1
        Me.rbtNoDelXdata.Text = "Объединять без кастимизации атрибутов"
        Me.rbtNoDelXdata.UseVisualStyleBackColor = True
        '
        'rbtExistXdata
        '
        Me.rbtExistXdata.AutoSize = True
        Me.rbtExistXdata.Location = New System.Drawing.Point(8, 19)
        Me.rbtExistXdata.Name = "rbtExistXdata"
        Me.rbtExistXdata.Size = New System.Drawing.Size(226, 17)
        Me.rbtExistXdata.TabIndex = 0
        Me.rbtExistXdata.Text = "Объединять с кастимизацией атрибутов"
        Me.rbtExistXdata.UseVisualStyleBackColor = True
        '
        'rbtNewXdata
        '
        Me.rbtNewXdata.AutoSize = True
        Me.rbtNewXdata.Checked = True
        Me.rbtNewXdata.Location = New System.Drawing.Point(8, 65)
        Me.rbtNewXdata.Name = "rbtNewXdata"
        Me.rbtNewXdata.Size = New System.Drawing.Size(152, 17)
        Me.rbtNewXdata.TabIndex = 2
        Me.rbtNewXdata.TabStop = True
        Me.rbtNewXdata.Text = "Данные с классификатора"
        Me.rbtNewXdata.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(8, 136)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(232, 20)
        Me.TextBox2.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 120)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(137, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Префикс номера объекта"
        '
        'Frame4
        '
        Me.Frame4.Controls.Add(Me.Frame1)
        Me.Frame4.Controls.Add(Me.Frame3)
        Me.Frame4.Location = New System.Drawing.Point(8, 8)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(240, 440)
        Me.Frame4.TabIndex = 3
        Me.Frame4.TabStop = False
        Me.Frame4.Text = ""
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.chkAllWithoutN)
        Me.Frame1.Controls.Add(Me.chkRename)
        Me.Frame1.Controls.Add(Me.chkDelOtherBlocks)
        Me.Frame1.Controls.Add(Me.chkNumberChange)
        Me.Frame1.Controls.Add(Me.chkNumeration)
        Me.Frame1.Controls.Add(Me.chkNumber)
        Me.Frame1.Controls.Add(Me.txtNumbers)
        Me.Frame1.Controls.Add(Me.CheckBox3)
        Me.Frame1.Controls.Add(Me.CheckBox2)
        Me.Frame1.Controls.Add(Me.CheckBox1)
        Me.Frame1.Location = New System.Drawing.Point(8, 16)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(224, 256)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Виды нумерации"
        '
        'chkAllWithoutN
        '
        Me.chkAllWithoutN.AutoSize = True
        Me.chkAllWithoutN.Location = New System.Drawing.Point(8, 89)
        Me.chkAllWithoutN.Name = "chkAllWithoutN"
        Me.chkAllWithoutN.Size = New System.Drawing.Size(150, 17)
        Me.chkAllWithoutN.TabIndex = 3
        Me.chkAllWithoutN.Text = "Все объекты без номера"
        Me.chkAllWithoutN.UseVisualStyleBackColor = True
        '
        'chkRename
        '
        Me.chkRename.AutoSize = True
        Me.chkRename.Location = New System.Drawing.Point(8, 207)
        Me.chkRename.Name = "chkRename"
        Me.chkRename.Size = New System.Drawing.Size(101, 17)
        Me.chkRename.TabIndex = 8
        Me.chkRename.Text = "Переименовать"
        Me.chkRename.UseVisualStyleBackColor = True
        '
        'chkDelOtherBlocks
        '
        Me.chkDelOtherBlocks.AutoSize = True
        Me.chkDelOtherBlocks.Location = New System.Drawing.Point(8, 230)
        Me.chkDelOtherBlocks.Name = "chkDelOtherBlocks"
        Me.chkDelOtherBlocks.Size = New System.Drawing.Size(141, 17)
        Me.chkDelOtherBlocks.TabIndex = 9
        Me.chkDelOtherBlocks.Text = "Удалять другие блоки"
        Me.chkDelOtherBlocks.UseVisualStyleBackColor = True
        '
        'chkNumberChange
        '
        Me.chkNumberChange.AutoSize = True
        Me.chkNumberChange.Checked = True
        Me.chkNumberChange.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNumberChange.Enabled = False
        Me.chkNumberChange.Location = New System.Drawing.Point(8, 161)
        Me.chkNumberChange.Name = "chkNumberChange"
        Me.chkNumberChange.Size = New System.Drawing.Size(159, 17)
        Me.chkNumberChange.TabIndex = 6
        Me.chkNumberChange.Text = "Изменять номер объектов"
        Me.chkNumberChange.UseVisualStyleBackColor = True
        '
        'chkNumeration
        '
        Me.chkNumeration.AutoSize = True
        Me.chkNumeration.Enabled = False
        Me.chkNumeration.Location = New System.Drawing.Point(8, 184)
        Me.chkNumeration.Name = "chkNumeration"
        Me.chkNumeration.Size = New System.Drawing.Size(104, 17)
        Me.chkNumeration.TabIndex = 7
        Me.chkNumeration.Text = "Пронумеровать"
        Me.chkNumeration.UseVisualStyleBackColor = True
        '
        'chkNumber
        '
        Me.chkNumber.AutoSize = True
        Me.chkNumber.Enabled = False
        Me.chkNumber.Location = New System.Drawing.Point(8, 112)
        Me.chkNumber.Name = "chkNumber"
        Me.chkNumber.Size = New System.Drawing.Size(113, 17)
        Me.chkNumber.TabIndex = 4
        Me.chkNumber.Text = "Поиск номера РП"
        Me.chkNumber.UseVisualStyleBackColor = True
        '
        'txtNumbers
        '
        Me.txtNumbers.Enabled = False
        Me.txtNumbers.Location = New System.Drawing.Point(8, 135)
        Me.txtNumbers.Name = "txtNumbers"
        Me.txtNumbers.Size = New System.Drawing.Size(208, 20)
        Me.txtNumbers.TabIndex = 5
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(8, 66)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(160, 17)
        Me.CheckBox3.TabIndex = 2
        Me.CheckBox3.Text = "Интерактивная нумерация"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Checked = True
        Me.CheckBox2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox2.Location = New System.Drawing.Point(8, 43)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(104, 17)
        Me.CheckBox2.TabIndex = 1
        Me.CheckBox2.Text = "Пронумеровать"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(8, 20)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(101, 17)
        Me.CheckBox1.TabIndex = 0
        Me.CheckBox1.Text = "Переименовать"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Frame3
        '
        Me.Frame3.Controls.Add(Me.GroupBox1)
        Me.Frame3.Controls.Add(Me.Automatic)
        Me.Frame3.Controls.Add(Me.Manual)
        Me.Frame3.Location = New System.Drawing.Point(8, 276)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(224, 156)
        Me.Frame3.TabIndex = 1
        Me.Frame3.TabStop = False
        Me.Frame3.Text = ""
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton3)
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 66)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(208, 82)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Автоматическая"
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(8, 58)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(94, 17)
        Me.RadioButton3.TabIndex = 2
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "Перекрывать"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(8, 38)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(104, 17)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Пересчитывать"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(8, 18)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(151, 17)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Спросить у пользователя"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Automatic
        '
        Me.Automatic.AutoSize = True
        Me.Automatic.Checked = True
        Me.Automatic.Location = New System.Drawing.Point(8, 19)
        Me.Automatic.Name = "Automatic"
        Me.Automatic.Size = New System.Drawing.Size(103, 17)
        Me.Automatic.TabIndex = 0
        Me.Automatic.TabStop = True
        Me.Automatic.Text = "Автоматическая"
        Me.Automatic.UseVisualStyleBackColor = True
        '
        'Manual
        '
        Me.Manual.AutoSize = True
        Me.Manual.Location = New System.Drawing.Point(8, 42)
        Me.Manual.Name = "Manual"
        Me.Manual.Size = New System.Drawing.Size(117, 17)
        Me.Manual.TabIndex = 1
        Me.Manual.Text = "Ручная нумерация"
        Me.Manual.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(96, 464)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(160, 24)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Запустить"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(264, 464)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(160, 24)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Отменить"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.TypeParcel)
        Me.Panel1.Controls.Add(Me.Frame2)
        Me.Panel1.Controls.Add(Me.Frame4)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(520, 456)
        Me.Panel1.TabIndex = 0
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(8, 162)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(232, 24)
        Me.Button3.TabIndex = 6
        Me.Button3.Text = "Помощь"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'PartitionEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(520, 496)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PartitionEditor"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Механические преобразования"
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TypeParcel As System.Windows.Forms.ComboBox
    Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents cboNumbers As System.Windows.Forms.ComboBox
    Friend WithEvents rbtNoDelXdata As System.Windows.Forms.RadioButton
    Friend WithEvents rbtExistXdata As System.Windows.Forms.RadioButton
    Friend WithEvents rbtNewXdata As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Frame4 As System.Windows.Forms.GroupBox
    Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
    Friend WithEvents Manual As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Automatic As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents chkNumber As System.Windows.Forms.CheckBox
    Friend WithEvents txtNumbers As System.Windows.Forms.TextBox
    Friend WithEvents chkWithoutNumer As System.Windows.Forms.CheckBox
    Friend WithEvents chkDelOtherBlocks As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents chkRename As System.Windows.Forms.CheckBox
    Friend WithEvents chkNumeration As System.Windows.Forms.CheckBox
    Friend WithEvents chkNumberChange As System.Windows.Forms.CheckBox
    Friend WithEvents chkAllWithoutN As System.Windows.Forms.CheckBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
End Class
