<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEncryptedData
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
        Me.components = New System.ComponentModel.Container
        Me.button2 = New System.Windows.Forms.Button
        Me.ButNext = New System.Windows.Forms.Button
        Me.groupBox1 = New System.Windows.Forms.GroupBox
        Me.progressBar1 = New System.Windows.Forms.ProgressBar
        Me.ButDeleteAll = New System.Windows.Forms.Button
        Me.ButDelete = New System.Windows.Forms.Button
        Me.ButAddDirectory = New System.Windows.Forms.Button
        Me.ButAddFiles = New System.Windows.Forms.Button
        Me.ListFiles = New System.Windows.Forms.ListBox
        Me.ListSertificates = New System.Windows.Forms.ListBox
        Me.button1 = New System.Windows.Forms.Button
        Me.label1 = New System.Windows.Forms.Label
        Me.folderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.openFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.groupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'button2
        '
        Me.button2.Location = New System.Drawing.Point(392, 16)
        Me.button2.Name = "button2"
        Me.button2.Size = New System.Drawing.Size(116, 23)
        Me.button2.TabIndex = 1
        Me.button2.Text = "Сохранить сертификат"
        Me.button2.UseVisualStyleBackColor = False
        '
        'ButNext
        '
        Me.ButNext.Enabled = False
        Me.ButNext.Location = New System.Drawing.Point(392, 152)
        Me.ButNext.Name = "ButNext"
        Me.ButNext.Size = New System.Drawing.Size(116, 23)
        Me.ButNext.TabIndex = 2
        Me.ButNext.Text = "Подписать файл"
        Me.ButNext.UseVisualStyleBackColor = False
        '
        'groupBox1
        '
        Me.groupBox1.Controls.Add(Me.progressBar1)
        Me.groupBox1.Controls.Add(Me.ButDeleteAll)
        Me.groupBox1.Controls.Add(Me.ButDelete)
        Me.groupBox1.Controls.Add(Me.ButAddDirectory)
        Me.groupBox1.Controls.Add(Me.ButAddFiles)
        Me.groupBox1.Controls.Add(Me.ListFiles)
        Me.groupBox1.Location = New System.Drawing.Point(8, 240)
        Me.groupBox1.Name = "groupBox1"
        Me.groupBox1.Size = New System.Drawing.Size(380, 361)
        Me.groupBox1.TabIndex = 4
        Me.groupBox1.TabStop = False
        Me.groupBox1.Text = "Файлы для подписи"
        '
        'progressBar1
        '
        Me.progressBar1.Location = New System.Drawing.Point(96, 269)
        Me.progressBar1.Name = "progressBar1"
        Me.progressBar1.Size = New System.Drawing.Size(416, 25)
        Me.progressBar1.TabIndex = 5
        Me.progressBar1.Visible = False
        '
        'ButDeleteAll
        '
        Me.ButDeleteAll.Enabled = False
        Me.ButDeleteAll.Location = New System.Drawing.Point(8, 270)
        Me.ButDeleteAll.Name = "ButDeleteAll"
        Me.ButDeleteAll.Size = New System.Drawing.Size(82, 23)
        Me.ButDeleteAll.TabIndex = 6
        Me.ButDeleteAll.Text = "Очистить"
        Me.ButDeleteAll.UseVisualStyleBackColor = False
        '
        'ButDelete
        '
        Me.ButDelete.Enabled = False
        Me.ButDelete.Location = New System.Drawing.Point(8, 210)
        Me.ButDelete.Name = "ButDelete"
        Me.ButDelete.Size = New System.Drawing.Size(82, 23)
        Me.ButDelete.TabIndex = 8
        Me.ButDelete.Text = "Удалить"
        Me.ButDelete.UseVisualStyleBackColor = False
        '
        'ButAddDirectory
        '
        Me.ButAddDirectory.Location = New System.Drawing.Point(8, 330)
        Me.ButAddDirectory.Name = "ButAddDirectory"
        Me.ButAddDirectory.Size = New System.Drawing.Size(82, 23)
        Me.ButAddDirectory.TabIndex = 10
        Me.ButAddDirectory.Text = "Просмотр"
        Me.ButAddDirectory.UseVisualStyleBackColor = False
        '
        'ButAddFiles
        '
        Me.ButAddFiles.Location = New System.Drawing.Point(8, 300)
        Me.ButAddFiles.Name = "ButAddFiles"
        Me.ButAddFiles.Size = New System.Drawing.Size(82, 23)
        Me.ButAddFiles.TabIndex = 11
        Me.ButAddFiles.Text = "Выбрать файл"
        Me.ButAddFiles.UseVisualStyleBackColor = False
        '
        'ListFiles
        '
        Me.ListFiles.FormattingEnabled = True
        Me.ListFiles.Location = New System.Drawing.Point(96, 16)
        Me.ListFiles.Name = "ListFiles"
        Me.ListFiles.Size = New System.Drawing.Size(290, 88)
        Me.ListFiles.TabIndex = 12
        '
        'ListSertificates
        '
        Me.ListSertificates.FormattingEnabled = True
        Me.ListSertificates.Location = New System.Drawing.Point(96, 152)
        Me.ListSertificates.Name = "ListSertificates"
        Me.ListSertificates.Size = New System.Drawing.Size(290, 88)
        Me.ListSertificates.TabIndex = 13
        '
        'button1
        '
        Me.button1.Location = New System.Drawing.Point(392, 246)
        Me.button1.Name = "button1"
        Me.button1.Size = New System.Drawing.Size(116, 23)
        Me.button1.TabIndex = 14
        Me.button1.Text = "Очистка емулятора"
        Me.button1.UseVisualStyleBackColor = False
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(94, 117)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(291, 23)
        Me.label1.TabIndex = 15
        Me.label1.Text = "Выберите сертификат подписи"
        '
        'openFileDialog1
        '
        Me.openFileDialog1.Filter = "Файл подписи РФ 2013 года|*.sgn"
        Me.openFileDialog1.Multiselect = True
        Me.openFileDialog1.RestoreDirectory = True
        Me.openFileDialog1.SupportMultiDottedExtensions = True
        '
        'ClientSite
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(5.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(514, 609)
        Me.Controls.Add(Me.button2)
        Me.Controls.Add(Me.ButNext)
        Me.Controls.Add(Me.groupBox1)
        Me.Controls.Add(Me.ListSertificates)
        Me.Controls.Add(Me.button1)
        Me.Controls.Add(Me.label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ClientSite"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Рутокен ЭЦП для Рум-Ф 2013 года"
        Me.groupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents button2 As System.Windows.Forms.Button
    Private WithEvents ButNext As System.Windows.Forms.Button
    Private WithEvents groupBox1 As System.Windows.Forms.GroupBox
    Private WithEvents progressBar1 As System.Windows.Forms.ProgressBar
    Private WithEvents ButDeleteAll As System.Windows.Forms.Button
    Private WithEvents ButDelete As System.Windows.Forms.Button
    Private WithEvents ButAddDirectory As System.Windows.Forms.Button
    Private WithEvents ButAddFiles As System.Windows.Forms.Button
    Private WithEvents ListFiles As System.Windows.Forms.ListBox
    Private WithEvents ListSertificates As System.Windows.Forms.ListBox
    Private WithEvents button1 As System.Windows.Forms.Button
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents folderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Private WithEvents openFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
