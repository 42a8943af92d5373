Namespace DaldaTor
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRegistration
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If components IsNot Nothing Then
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
        Me.DaysOfEnd = New System.Windows.Forms.Label
        Me.LblData = New System.Windows.Forms.Label
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.label5 = New System.Windows.Forms.Label
        Me.label1 = New System.Windows.Forms.Label
        Me.LblUser = New System.Windows.Forms.Label
        Me.linkLabel2 = New System.Windows.Forms.LinkLabel
        Me.label12 = New System.Windows.Forms.Label
        Me.RegistetionKey = New System.Windows.Forms.TextBox
        Me.RegistrGr = New System.Windows.Forms.GroupBox
        Me.AutorizeKey = New System.Windows.Forms.TextBox
        Me.label15 = New System.Windows.Forms.Label
        Me.label14 = New System.Windows.Forms.Label
        Me.linkLabel1 = New System.Windows.Forms.LinkLabel
        Me.label11 = New System.Windows.Forms.Label
        Me.textBox6 = New System.Windows.Forms.TextBox
        Me.label2 = New System.Windows.Forms.Label
        Me.label10 = New System.Windows.Forms.Label
        Me.Info = New System.Windows.Forms.GroupBox
        Me.textBox1 = New System.Windows.Forms.TextBox
        Me.label7 = New System.Windows.Forms.Label
        Me.label3 = New System.Windows.Forms.Label
        Me.textBox2 = New System.Windows.Forms.TextBox
        Me.textBox5 = New System.Windows.Forms.TextBox
        Me.label4 = New System.Windows.Forms.Label
        Me.textBox3 = New System.Windows.Forms.TextBox
        Me.label6 = New System.Windows.Forms.Label
        Me.button3 = New System.Windows.Forms.Button
        Me.Command3 = New System.Windows.Forms.Button
        Me.Command1 = New System.Windows.Forms.Button
        Me.label9 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.pictureBox1 = New System.Windows.Forms.PictureBox
        Me.label8 = New System.Windows.Forms.Label
        Me.Frame1.SuspendLayout()
        Me.RegistrGr.SuspendLayout()
        Me.Info.SuspendLayout()
        CType(Me.pictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DaysOfEnd
        '
        Me.DaysOfEnd.AutoSize = True
        Me.DaysOfEnd.Location = New System.Drawing.Point(190, 59)
        Me.DaysOfEnd.Name = "DaysOfEnd"
        Me.DaysOfEnd.Size = New System.Drawing.Size(69, 13)
        Me.DaysOfEnd.TabIndex = 5
        Me.DaysOfEnd.Text = "00/00/0000"
        '
        'LblData
        '
        Me.LblData.AutoSize = True
        Me.LblData.Location = New System.Drawing.Point(118, 34)
        Me.LblData.Name = "LblData"
        Me.LblData.Size = New System.Drawing.Size(69, 13)
        Me.LblData.TabIndex = 4
        Me.LblData.Text = "00/00/0000"
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.Button2)
        Me.Frame1.Controls.Add(Me.DaysOfEnd)
        Me.Frame1.Controls.Add(Me.LblData)
        Me.Frame1.Controls.Add(Me.label5)
        Me.Frame1.Controls.Add(Me.label1)
        Me.Frame1.Controls.Add(Me.LblUser)
        Me.Frame1.Location = New System.Drawing.Point(6, 132)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(575, 83)
        Me.Frame1.TabIndex = 27
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Информация о лицензии"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(414, 36)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(155, 40)
        Me.Button2.TabIndex = 7
        Me.Button2.Text = "Проверка обновления лицензии"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'label5
        '
        Me.label5.AutoSize = True
        Me.label5.Location = New System.Drawing.Point(9, 59)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(175, 13)
        Me.label5.TabIndex = 2
        Me.label5.Text = "Серийный номер программы :"
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(9, 34)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(103, 13)
        Me.label1.TabIndex = 1
        Me.label1.Text = "Окончание срока :"
        '
        'LblUser
        '
        Me.LblUser.Location = New System.Drawing.Point(12, 18)
        Me.LblUser.Name = "LblUser"
        Me.LblUser.Size = New System.Drawing.Size(529, 16)
        Me.LblUser.TabIndex = 0
        Me.LblUser.Text = "Программа зарегистрирована на :"
        Me.LblUser.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'linkLabel2
        '
        Me.linkLabel2.AutoSize = True
        Me.linkLabel2.Location = New System.Drawing.Point(120, 107)
        Me.linkLabel2.Name = "linkLabel2"
        Me.linkLabel2.Size = New System.Drawing.Size(68, 13)
        Me.linkLabel2.TabIndex = 26
        Me.linkLabel2.TabStop = True
        Me.linkLabel2.Text = "Подробней"
        '
        'label12
        '
        Me.label12.AutoSize = True
        Me.label12.Location = New System.Drawing.Point(9, 107)
        Me.label12.Name = "label12"
        Me.label12.Size = New System.Drawing.Size(90, 13)
        Me.label12.TabIndex = 25
        Me.label12.Text = "Ключ обновления"
        '
        'RegistetionKey
        '
        Me.RegistetionKey.Location = New System.Drawing.Point(9, 147)
        Me.RegistetionKey.Multiline = True
        Me.RegistetionKey.Name = "RegistetionKey"
        Me.RegistetionKey.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.RegistetionKey.Size = New System.Drawing.Size(560, 85)
        Me.RegistetionKey.TabIndex = 3
        '
        'RegistrGr
        '
        Me.RegistrGr.Controls.Add(Me.RegistetionKey)
        Me.RegistrGr.Controls.Add(Me.AutorizeKey)
        Me.RegistrGr.Controls.Add(Me.label15)
        Me.RegistrGr.Controls.Add(Me.label14)
        Me.RegistrGr.Enabled = False
        Me.RegistrGr.Location = New System.Drawing.Point(603, 166)
        Me.RegistrGr.Name = "RegistrGr"
        Me.RegistrGr.Size = New System.Drawing.Size(575, 242)
        Me.RegistrGr.TabIndex = 28
        Me.RegistrGr.TabStop = False
        Me.RegistrGr.Text = "Регистрационные данные"
        '
        'AutorizeKey
        '
        Me.AutorizeKey.Location = New System.Drawing.Point(9, 32)
        Me.AutorizeKey.Multiline = True
        Me.AutorizeKey.Name = "AutorizeKey"
        Me.AutorizeKey.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.AutorizeKey.Size = New System.Drawing.Size(560, 96)
        Me.AutorizeKey.TabIndex = 2
        '
        'label15
        '
        Me.label15.AutoSize = True
        Me.label15.Location = New System.Drawing.Point(6, 131)
        Me.label15.Name = "label15"
        Me.label15.Size = New System.Drawing.Size(129, 13)
        Me.label15.TabIndex = 1
        Me.label15.Text = "Запрос регистрации :"
        '
        'label14
        '
        Me.label14.AutoSize = True
        Me.label14.Location = New System.Drawing.Point(6, 16)
        Me.label14.Name = "label14"
        Me.label14.Size = New System.Drawing.Size(104, 13)
        Me.label14.TabIndex = 0
        Me.label14.Text = "Ключи доступа :"
        '
        'linkLabel1
        '
        Me.linkLabel1.AutoSize = True
        Me.linkLabel1.Location = New System.Drawing.Point(54, 82)
        Me.linkLabel1.Name = "linkLabel1"
        Me.linkLabel1.Size = New System.Drawing.Size(87, 13)
        Me.linkLabel1.TabIndex = 24
        Me.linkLabel1.TabStop = True
        Me.linkLabel1.Text = "www.vendor.example"
        '
        'label11
        '
        Me.label11.AutoSize = True
        Me.label11.Location = New System.Drawing.Point(8, 82)
        Me.label11.Name = "label11"
        Me.label11.Size = New System.Drawing.Size(40, 13)
        Me.label11.TabIndex = 23
        Me.label11.Text = "Сайт :"
        '
        'textBox6
        '
        Me.textBox6.Enabled = False
        Me.textBox6.Location = New System.Drawing.Point(147, 123)
        Me.textBox6.Name = "textBox6"
        Me.textBox6.Size = New System.Drawing.Size(422, 20)
        Me.textBox6.TabIndex = 11
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(9, 22)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(132, 13)
        Me.label2.TabIndex = 0
        Me.label2.Text = "Код рег. пользователя :"
        '
        'label10
        '
        Me.label10.AutoSize = True
        Me.label10.Location = New System.Drawing.Point(9, 60)
        Me.label10.Name = "label10"
        Me.label10.Size = New System.Drawing.Size(114, 13)
        Me.label10.TabIndex = 22
        Me.label10.Text = "Код рег. организации :"
        '
        'Info
        '
        Me.Info.Controls.Add(Me.textBox6)
        Me.Info.Controls.Add(Me.label2)
        Me.Info.Controls.Add(Me.textBox1)
        Me.Info.Controls.Add(Me.label7)
        Me.Info.Controls.Add(Me.label3)
        Me.Info.Controls.Add(Me.textBox2)
        Me.Info.Controls.Add(Me.textBox5)
        Me.Info.Controls.Add(Me.label4)
        Me.Info.Controls.Add(Me.textBox3)
        Me.Info.Controls.Add(Me.label6)
        Me.Info.Location = New System.Drawing.Point(6, 221)
        Me.Info.Name = "Info"
        Me.Info.Size = New System.Drawing.Size(575, 153)
        Me.Info.TabIndex = 19
        Me.Info.TabStop = False
        Me.Info.Text = "Информация о пользователе"
        '
        'textBox1
        '
        Me.textBox1.Enabled = False
        Me.textBox1.Location = New System.Drawing.Point(147, 19)
        Me.textBox1.Name = "textBox1"
        Me.textBox1.Size = New System.Drawing.Size(422, 20)
        Me.textBox1.TabIndex = 1
        '
        'label7
        '
        Me.label7.AutoSize = True
        Me.label7.Location = New System.Drawing.Point(9, 126)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(125, 13)
        Me.label7.TabIndex = 10
        Me.label7.Text = "Название программы:"
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Location = New System.Drawing.Point(9, 48)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(35, 13)
        Me.label3.TabIndex = 2
        Me.label3.Text = "Имя :"
        '
        'textBox2
        '
        Me.textBox2.Enabled = False
        Me.textBox2.Location = New System.Drawing.Point(147, 45)
        Me.textBox2.Name = "textBox2"
        Me.textBox2.Size = New System.Drawing.Size(422, 20)
        Me.textBox2.TabIndex = 3
        '
        'textBox5
        '
        Me.textBox5.Enabled = False
        Me.textBox5.Location = New System.Drawing.Point(147, 97)
        Me.textBox5.Name = "textBox5"
        Me.textBox5.Size = New System.Drawing.Size(422, 20)
        Me.textBox5.TabIndex = 9
        '
        'label4
        '
        Me.label4.AutoSize = True
        Me.label4.Location = New System.Drawing.Point(9, 74)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(52, 13)
        Me.label4.TabIndex = 4
        Me.label4.Text = "Фамилия"
        '
        'textBox3
        '
        Me.textBox3.Enabled = False
        Me.textBox3.Location = New System.Drawing.Point(147, 71)
        Me.textBox3.Name = "textBox3"
        Me.textBox3.Size = New System.Drawing.Size(422, 20)
        Me.textBox3.TabIndex = 5
        '
        'label6
        '
        Me.label6.AutoSize = True
        Me.label6.Location = New System.Drawing.Point(9, 100)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(38, 13)
        Me.label6.TabIndex = 8
        Me.label6.Text = "Емейл"
        '
        'button3
        '
        Me.button3.Location = New System.Drawing.Point(513, 381)
        Me.button3.Name = "button3"
        Me.button3.Size = New System.Drawing.Size(68, 54)
        Me.button3.TabIndex = 18
        Me.button3.Text = "Закрыть"
        Me.button3.UseVisualStyleBackColor = True
        '
        'Command3
        '
        Me.Command3.Enabled = False
        Me.Command3.Location = New System.Drawing.Point(278, 381)
        Me.Command3.Name = "Command3"
        Me.Command3.Size = New System.Drawing.Size(148, 54)
        Me.Command3.TabIndex = 17
        Me.Command3.Text = "Зарегистрировать"
        Me.Command3.UseVisualStyleBackColor = True
        '
        'Command1
        '
        Me.Command1.Enabled = False
        Me.Command1.Location = New System.Drawing.Point(110, 381)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(162, 54)
        Me.Command1.TabIndex = 16
        Me.Command1.Text = "Запрос по Email"
        Me.Command1.UseVisualStyleBackColor = True
        '
        'label9
        '
        Me.label9.AutoSize = True
        Me.label9.Location = New System.Drawing.Point(8, 38)
        Me.label9.Name = "label9"
        Me.label9.Size = New System.Drawing.Size(218, 13)
        Me.label9.TabIndex = 21
        Me.label9.Text = "Инструкция по упрощённой регистрации"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(432, 381)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 54)
        Me.Button1.TabIndex = 30
        Me.Button1.Text = "Помощь"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Enabled = False
        Me.Button4.Location = New System.Drawing.Point(6, 381)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(99, 54)
        Me.Button4.TabIndex = 32
        Me.Button4.Text = "Полуавтом."
        Me.Button4.UseVisualStyleBackColor = True
        '
        'pictureBox1
        '
        Me.pictureBox1.Image = CyroLia.c.DriveLoader.Безымянный1
        Me.pictureBox1.InitialImage = CyroLia.c.DriveLoader.Безымянный1
        Me.pictureBox1.Location = New System.Drawing.Point(306, 12)
        Me.pictureBox1.Name = "pictureBox1"
        Me.pictureBox1.Size = New System.Drawing.Size(269, 124)
        Me.pictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pictureBox1.TabIndex = 29
        Me.pictureBox1.TabStop = False
        '
        'label8
        '
        Me.label8.AutoSize = True
        Me.label8.Location = New System.Drawing.Point(8, 16)
        Me.label8.Name = "label8"
        Me.label8.Size = New System.Drawing.Size(131, 13)
        Me.label8.TabIndex = 20
        Me.label8.Text = "Подготовка к печати :"
        '
        'frmRegistration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(588, 441)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.pictureBox1)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.linkLabel2)
        Me.Controls.Add(Me.label12)
        Me.Controls.Add(Me.RegistrGr)
        Me.Controls.Add(Me.linkLabel1)
        Me.Controls.Add(Me.label11)
        Me.Controls.Add(Me.label10)
        Me.Controls.Add(Me.Info)
        Me.Controls.Add(Me.button3)
        Me.Controls.Add(Me.Command3)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.label9)
        Me.Controls.Add(Me.label8)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "frmRegistration"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Регистрация программы QuaberiaFunctionCS"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.RegistrGr.ResumeLayout(False)
        Me.RegistrGr.PerformLayout()
        Me.Info.ResumeLayout(False)
        Me.Info.PerformLayout()
        CType(Me.pictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents DaysOfEnd As System.Windows.Forms.Label
    Private WithEvents LblData As System.Windows.Forms.Label
    Private WithEvents pictureBox1 As System.Windows.Forms.PictureBox
    Private WithEvents Frame1 As System.Windows.Forms.GroupBox
    Private WithEvents label5 As System.Windows.Forms.Label
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents LblUser As System.Windows.Forms.Label
    Private WithEvents linkLabel2 As System.Windows.Forms.LinkLabel
    Private WithEvents label12 As System.Windows.Forms.Label
    Private WithEvents RegistetionKey As System.Windows.Forms.TextBox
    Private WithEvents RegistrGr As System.Windows.Forms.GroupBox
    Private WithEvents AutorizeKey As System.Windows.Forms.TextBox
    Private WithEvents label15 As System.Windows.Forms.Label
    Private WithEvents label14 As System.Windows.Forms.Label
    Private WithEvents linkLabel1 As System.Windows.Forms.LinkLabel
    Private WithEvents label11 As System.Windows.Forms.Label
    Public WithEvents textBox6 As System.Windows.Forms.TextBox
    Private WithEvents label2 As System.Windows.Forms.Label
    Private WithEvents label10 As System.Windows.Forms.Label
    Private WithEvents Info As System.Windows.Forms.GroupBox
    Public WithEvents textBox1 As System.Windows.Forms.TextBox
    Private WithEvents label7 As System.Windows.Forms.Label
    Private WithEvents label3 As System.Windows.Forms.Label
    Public WithEvents textBox2 As System.Windows.Forms.TextBox
    Public WithEvents textBox5 As System.Windows.Forms.TextBox
    Private WithEvents label4 As System.Windows.Forms.Label
    Public WithEvents textBox3 As System.Windows.Forms.TextBox
    Private WithEvents label6 As System.Windows.Forms.Label
    Private WithEvents button3 As System.Windows.Forms.Button
    Private WithEvents Command3 As System.Windows.Forms.Button
    Private WithEvents Command1 As System.Windows.Forms.Button
    Private WithEvents label9 As System.Windows.Forms.Label
    Private WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Private WithEvents Button4 As System.Windows.Forms.Button
    Private WithEvents label8 As System.Windows.Forms.Label
End Class
End Namespace
