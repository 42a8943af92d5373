<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEncryptedData
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If (Not (components) Is Nothing) Then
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
        Me.components = New System.ComponentModel.Container()
        Me.button2 = New System.Windows.Forms.Button()
        Me.ButNext = New System.Windows.Forms.Button()
        Me.groupBox1 = New System.Windows.Forms.GroupBox()
        Me.progressBar1 = New System.Windows.Forms.ProgressBar()
        Me.ButDeleteAll = New System.Windows.Forms.Button()
        Me.ButDelete = New System.Windows.Forms.Button()
        Me.ButAddDirectory = New System.Windows.Forms.Button()
        Me.ButAddFiles = New System.Windows.Forms.Button()
        Me.ListFiles = New System.Windows.Forms.ListBox()
        Me.ListSertificates = New System.Windows.Forms.ListBox()
        Me.button1 = New System.Windows.Forms.Button()
        Me.label1 = New System.Windows.Forms.Label()
        Me.folderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.openFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.groupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'button2
        '
        Me.button2.Location = New System.Drawing.Point(188, 220)
        Me.button2.Name = "button2"
        Me.button2.Size = New System.Drawing.Size(73, 23)
        Me.button2.TabIndex = 6
        Me.button2.Text = "Закрыть"
        Me.button2.UseVisualStyleBackColor = True
        '
        'ButNext
        '
        Me.ButNext.Enabled = False
        Me.ButNext.Location = New System.Drawing.Point(17, 220)
        Me.ButNext.Name = "ButNext"
        Me.ButNext.Size = New System.Drawing.Size(73, 23)
        Me.ButNext.TabIndex = 5
        Me.ButNext.Text = "Продолжить"
        Me.ButNext.UseVisualStyleBackColor = True
        '
        'groupBox1
        '
        Me.groupBox1.Controls.Add(Me.progressBar1)
        Me.groupBox1.Controls.Add(Me.ButDeleteAll)
        Me.groupBox1.Controls.Add(Me.ButDelete)
        Me.groupBox1.Controls.Add(Me.ButAddDirectory)
        Me.groupBox1.Controls.Add(Me.ButAddFiles)
        Me.groupBox1.Controls.Add(Me.ListFiles)
        Me.groupBox1.Location = New System.Drawing.Point(0, -2)
        Me.groupBox1.Name = "groupBox1"
        Me.groupBox1.Size = New System.Drawing.Size(675, 249)
        Me.groupBox1.TabIndex = 7
        Me.groupBox1.TabStop = False
        Me.groupBox1.Text = "Добавление файлов для снятия ЭП"
        '
        'progressBar1
        '
        Me.progressBar1.Location = New System.Drawing.Point(0, 185)
        Me.progressBar1.Name = "progressBar1"
        Me.progressBar1.Size = New System.Drawing.Size(673, 23)
        Me.progressBar1.TabIndex = 8
        Me.progressBar1.Visible = False
        '
        'ButDeleteAll
        '
        Me.ButDeleteAll.Enabled = False
        Me.ButDeleteAll.Location = New System.Drawing.Point(597, 61)
        Me.ButDeleteAll.Name = "ButDeleteAll"
        Me.ButDeleteAll.Size = New System.Drawing.Size(73, 23)
        Me.ButDeleteAll.TabIndex = 4
        Me.ButDeleteAll.Text = "Очистить"
        Me.ButDeleteAll.UseVisualStyleBackColor = True
        '
        'ButDelete
        '
        Me.ButDelete.Enabled = False
        Me.ButDelete.Location = New System.Drawing.Point(597, 32)
        Me.ButDelete.Name = "ButDelete"
        Me.ButDelete.Size = New System.Drawing.Size(73, 23)
        Me.ButDelete.TabIndex = 3
        Me.ButDelete.Text = "Удалить"
        Me.ButDelete.UseVisualStyleBackColor = True
        '
        'ButAddDirectory
        '
        Me.ButAddDirectory.Location = New System.Drawing.Point(597, 129)
        Me.ButAddDirectory.Name = "ButAddDirectory"
        Me.ButAddDirectory.Size = New System.Drawing.Size(73, 23)
        Me.ButAddDirectory.TabIndex = 2
        Me.ButAddDirectory.Text = "Добавить папку"
        Me.ButAddDirectory.UseVisualStyleBackColor = True
        '
        'ButAddFiles
        '
        Me.ButAddFiles.Location = New System.Drawing.Point(597, 100)
        Me.ButAddFiles.Name = "ButAddFiles"
        Me.ButAddFiles.Size = New System.Drawing.Size(73, 23)
        Me.ButAddFiles.TabIndex = 1
        Me.ButAddFiles.Text = "Добавить "
        Me.ButAddFiles.UseVisualStyleBackColor = True
        '
        'ListFiles
        '
        Me.ListFiles.FormattingEnabled = True
        Me.ListFiles.Location = New System.Drawing.Point(0, 19)
        Me.ListFiles.Name = "ListFiles"
        Me.ListFiles.Size = New System.Drawing.Size(591, 160)
        Me.ListFiles.TabIndex = 0
        '
        'ListSertificates
        '
        Me.ListSertificates.FormattingEnabled = True
        Me.ListSertificates.Location = New System.Drawing.Point(0, 0)
        Me.ListSertificates.Name = "ListSertificates"
        Me.ListSertificates.Size = New System.Drawing.Size(1, 1)
        Me.ListSertificates.TabIndex = 0
        Me.ListSertificates.TabStop = False
        '
        'button1
        '
        Me.button1.Location = New System.Drawing.Point(-2, 2)
        Me.button1.Name = "button1"
        Me.button1.Size = New System.Drawing.Size(75, 23)
        Me.button1.TabIndex = 0
        Me.button1.Text = "button1"
        Me.button1.UseVisualStyleBackColor = True
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(-2, 4)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(0, 13)
        Me.label1.TabIndex = 1
        Me.label1.Text = "label1"
        '
        'openFileDialog1
        '
        Me.openFileDialog1.FileName = "openFileDialog1"
        Me.openFileDialog1.Multiselect = True
        Me.openFileDialog1.RestoreDirectory = True
        Me.openFileDialog1.SupportMultiDottedExtensions = True
        '
        'WindowToken
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(673, 246)
        Me.Controls.Add(Me.button2)
        Me.Controls.Add(Me.ButNext)
        Me.Controls.Add(Me.groupBox1)
        Me.Controls.Add(Me.ListSertificates)
        Me.Controls.Add(Me.button1)
        Me.Controls.Add(Me.label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "WindowToken"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Подписание файлов"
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
