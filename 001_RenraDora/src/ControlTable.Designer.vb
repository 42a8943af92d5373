<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ControlTable
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clean up any resources being used.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Overloads Sub Dispose(disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

#Region "Windows Form Designer generated code"

    ''' <summary>
    ''' Required method for Designer support - do not modify
    ''' the contents of this method in the code editor.
    ''' </summary>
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
        Me.button2.Location = New System.Drawing.Point(1238, 178)
        Me.button2.Name = "button2"
        Me.button2.Size = New System.Drawing.Size(290, 84)
        Me.button2.TabIndex = 14
        Me.button2.Text = "验证签名(&R)"
        Me.button2.UseVisualStyleBackColor = True
        '
        'ButNext
        '
        Me.ButNext.Enabled = False
        Me.ButNext.Location = New System.Drawing.Point(1238, 62)
        Me.ButNext.Name = "ButNext"
        Me.ButNext.Size = New System.Drawing.Size(290, 84)
        Me.ButNext.TabIndex = 13
        Me.ButNext.Text = "签名文件(&N)"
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
        Me.groupBox1.Location = New System.Drawing.Point(920, 683)
        Me.groupBox1.Name = "groupBox1"
        Me.groupBox1.Size = New System.Drawing.Size(596, 208)
        Me.groupBox1.TabIndex = 31
        Me.groupBox1.TabStop = False
        Me.groupBox1.Text = "文件"
        '
        'progressBar1
        '
        Me.progressBar1.Location = New System.Drawing.Point(920, 915)
        Me.progressBar1.Name = "progressBar1"
        Me.progressBar1.Size = New System.Drawing.Size(596, 21)
        Me.progressBar1.TabIndex = 30
        Me.progressBar1.Visible = False
        '
        'ButDeleteAll
        '
        Me.ButDeleteAll.Enabled = False
        Me.ButDeleteAll.Location = New System.Drawing.Point(924, 3)
        Me.ButDeleteAll.Name = "ButDeleteAll"
        Me.ButDeleteAll.Size = New System.Drawing.Size(172, 48)
        Me.ButDeleteAll.TabIndex = 39
        Me.ButDeleteAll.Text = "删除全部(&A)"
        Me.ButDeleteAll.UseVisualStyleBackColor = True
        '
        'ButDelete
        '
        Me.ButDelete.Enabled = False
        Me.ButDelete.Location = New System.Drawing.Point(924, 104)
        Me.ButDelete.Name = "ButDelete"
        Me.ButDelete.Size = New System.Drawing.Size(172, 42)
        Me.ButDelete.TabIndex = 40
        Me.ButDelete.Text = "删除文档(&D)"
        Me.ButDelete.UseVisualStyleBackColor = True
        '
        'ButAddDirectory
        '
        Me.ButAddDirectory.Location = New System.Drawing.Point(658, 3)
        Me.ButAddDirectory.Name = "ButAddDirectory"
        Me.ButAddDirectory.Size = New System.Drawing.Size(250, 143)
        Me.ButAddDirectory.TabIndex = 37
        Me.ButAddDirectory.Text = "导入文件夹(&F)"
        Me.ButAddDirectory.UseVisualStyleBackColor = True
        '
        'ButAddFiles
        '
        Me.ButAddFiles.Location = New System.Drawing.Point(920, 3)
        Me.ButAddFiles.Name = "ButAddFiles"
        Me.ButAddFiles.Size = New System.Drawing.Size(291, 143)
        Me.ButAddFiles.TabIndex = 38
        Me.ButAddFiles.Text = "导入文件(&F)"
        Me.ButAddFiles.UseVisualStyleBackColor = True
        '
        'ListFiles
        '
        Me.ListFiles.HorizontalScrollbar = True
        Me.ListFiles.Location = New System.Drawing.Point(0, 3)
        Me.ListFiles.Name = "ListFiles"
        Me.ListFiles.Size = New System.Drawing.Size(659, 933)
        Me.ListFiles.TabIndex = 36
        '
        'ListSertificates
        '
        Me.ListSertificates.HorizontalScrollbar = True
        Me.ListSertificates.Location = New System.Drawing.Point(1238, 268)
        Me.ListSertificates.Name = "ListSertificates"
        Me.ListSertificates.Size = New System.Drawing.Size(278, 668)
        Me.ListSertificates.TabIndex = 35
        '
        'button1
        '
        Me.button1.Location = New System.Drawing.Point(1102, 147)
        Me.button1.Name = "button1"
        Me.button1.Size = New System.Drawing.Size(114, 79)
        Me.button1.TabIndex = 34
        Me.button1.Text = "取消"
        Me.button1.UseVisualStyleBackColor = True
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(1233, 19)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(107, 24)
        Me.label1.TabIndex = 33
        Me.label1.Text = "数字证书"
        '
        'openFileDialog1
        '
        Me.openFileDialog1.Filter = "所有文件(*.*)|*.*"
        Me.openFileDialog1.Multiselect = True
        Me.openFileDialog1.RestoreDirectory = True
        Me.openFileDialog1.SupportMultiDottedExtensions = True
        '
        'ControlTable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(40.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1534, 935)
        Me.Controls.Add(Me.button2)
        Me.Controls.Add(Me.ButNext)
        Me.Controls.Add(Me.groupBox1)
        Me.Controls.Add(Me.ListSertificates)
        Me.Controls.Add(Me.button1)
        Me.Controls.Add(Me.label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ControlTable"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "QuaberiaCAD"
        Me.groupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region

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
