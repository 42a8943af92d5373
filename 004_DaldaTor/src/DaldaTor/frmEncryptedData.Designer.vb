Imports CyroLia.c

Namespace DaldaTor
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEncryptedData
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
        Me.button2.Location = New System.Drawing.Point(347, 299)
        Me.button2.Name = SolutionStream.BatchBuildCommand(36647)
        Me.button2.Size = New System.Drawing.Size(220, 31)
        Me.button2.TabIndex = 20
        Me.button2.Text = SolutionStream.BatchBuildCommand(23573)
        Me.button2.UseVisualStyleBackColor = True
        '
        'ButNext
        '
        Me.ButNext.Enabled = False
        Me.ButNext.Location = New System.Drawing.Point(16, 299)
        Me.ButNext.Name = SolutionStream.BatchBuildCommand(36662)
        Me.ButNext.Size = New System.Drawing.Size(220, 31)
        Me.ButNext.TabIndex = 19
        Me.ButNext.Text = SolutionStream.BatchBuildCommand(36677)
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
        Me.groupBox1.Location = New System.Drawing.Point(7, 108)
        Me.groupBox1.Name = SolutionStream.BatchBuildCommand(36696)
        Me.groupBox1.Size = New System.Drawing.Size(571, 185)
        Me.groupBox1.TabIndex = 18
        Me.groupBox1.TabStop = False
        Me.groupBox1.Text = SolutionStream.BatchBuildCommand(36715)
        '
        'progressBar1
        '
        Me.progressBar1.Location = New System.Drawing.Point(12, 168)
        Me.progressBar1.Name = SolutionStream.BatchBuildCommand(36756)
        Me.progressBar1.Size = New System.Drawing.Size(548, 12)
        Me.progressBar1.TabIndex = 17
        Me.progressBar1.Visible = False
        '
        'ButDeleteAll
        '
        Me.ButDeleteAll.Enabled = False
        Me.ButDeleteAll.Location = New System.Drawing.Point(435, 138)
        Me.ButDeleteAll.Name = SolutionStream.BatchBuildCommand(36781)
        Me.ButDeleteAll.Size = New System.Drawing.Size(125, 23)
        Me.ButDeleteAll.TabIndex = 4
        Me.ButDeleteAll.Text = SolutionStream.BatchBuildCommand(36806)
        Me.ButDeleteAll.UseVisualStyleBackColor = True
        '
        'ButDelete
        '
        Me.ButDelete.Enabled = False
        Me.ButDelete.Location = New System.Drawing.Point(304, 138)
        Me.ButDelete.Name = SolutionStream.BatchBuildCommand(36829)
        Me.ButDelete.Size = New System.Drawing.Size(125, 23)
        Me.ButDelete.TabIndex = 3
        Me.ButDelete.Text = SolutionStream.BatchBuildCommand(36848)
        Me.ButDelete.UseVisualStyleBackColor = True
        '
        'ButAddDirectory
        '
        Me.ButAddDirectory.Location = New System.Drawing.Point(155, 138)
        Me.ButAddDirectory.Name = SolutionStream.BatchBuildCommand(36863)
        Me.ButAddDirectory.Size = New System.Drawing.Size(143, 23)
        Me.ButAddDirectory.TabIndex = 2
        Me.ButAddDirectory.Text = SolutionStream.BatchBuildCommand(36894)
        Me.ButAddDirectory.UseVisualStyleBackColor = True
        '
        'ButAddFiles
        '
        Me.ButAddFiles.Location = New System.Drawing.Point(9, 138)
        Me.ButAddFiles.Name = SolutionStream.BatchBuildCommand(36923)
        Me.ButAddFiles.Size = New System.Drawing.Size(140, 23)
        Me.ButAddFiles.TabIndex = 1
        Me.ButAddFiles.Text = SolutionStream.BatchBuildCommand(36946)
        Me.ButAddFiles.UseVisualStyleBackColor = True
        '
        'ListFiles
        '
        Me.ListFiles.FormattingEnabled = True
        Me.ListFiles.Location = New System.Drawing.Point(9, 19)
        Me.ListFiles.Name = SolutionStream.BatchBuildCommand(36975)
        Me.ListFiles.Size = New System.Drawing.Size(551, 108)
        Me.ListFiles.TabIndex = 0
        '
        'ListSertificates
        '
        Me.ListSertificates.FormattingEnabled = True
        Me.ListSertificates.Location = New System.Drawing.Point(7, 33)
        Me.ListSertificates.Name = SolutionStream.BatchBuildCommand(36994)
        Me.ListSertificates.Size = New System.Drawing.Size(569, 69)
        Me.ListSertificates.TabIndex = 17
        '
        'button1
        '
        Me.button1.Location = New System.Drawing.Point(174, 4)
        Me.button1.Name = SolutionStream.BatchBuildCommand(37027)
        Me.button1.Size = New System.Drawing.Size(402, 23)
        Me.button1.TabIndex = 16
        Me.button1.Text = SolutionStream.BatchBuildCommand(37042)
        Me.button1.UseVisualStyleBackColor = True
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(4, 9)
        Me.label1.Name = SolutionStream.BatchBuildCommand(22669)
        Me.label1.Size = New System.Drawing.Size(152, 13)
        Me.label1.TabIndex = 15
        Me.label1.Text = SolutionStream.BatchBuildCommand(37163)
        '
        'openFileDialog1
        '
        Me.openFileDialog1.FileName = SolutionStream.BatchBuildCommand(37214)
        Me.openFileDialog1.Multiselect = True
        Me.openFileDialog1.RestoreDirectory = True
        Me.openFileDialog1.ShowReadOnly = True
        '
        'frmEncryptedData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(589, 338)
        Me.Controls.Add(Me.button2)
        Me.Controls.Add(Me.ButNext)
        Me.Controls.Add(Me.groupBox1)
        Me.Controls.Add(Me.ListSertificates)
        Me.Controls.Add(Me.button1)
        Me.Controls.Add(Me.label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = SolutionStream.BatchBuildCommand(37245)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = SolutionStream.BatchBuildCommand(37278)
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
End Namespace
