<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RegistryCollection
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
        Me.components = New System.ComponentModel.Container()
        Me.dataGridView1 = New System.Windows.Forms.DataGridView()
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.contextMenuStripFiles = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.получитьToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ListSertificates = New System.Windows.Forms.ListBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.progressBar1 = New System.Windows.Forms.ProgressBar()
        Me.lblProgress = New System.Windows.Forms.Label()
        Me.chkSelect = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.txtNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtArea = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewButtonColumn()
        CType(Me.dataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.contextMenuStripFiles.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dataGridView1
        '
        Me.dataGridView1.AllowUserToAddRows = False
        Me.dataGridView1.AllowUserToDeleteRows = False
        Me.dataGridView1.AllowUserToOrderColumns = True
        Me.dataGridView1.AllowUserToResizeRows = False
        Me.dataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dataGridView1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.chkSelect, Me.txtNumber, Me.Column1, Me.txtArea, Me.Column2})
        Me.dataGridView1.Location = New System.Drawing.Point(1, 25)
        Me.dataGridView1.Name = "dataGridView1"
        Me.dataGridView1.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dataGridView1.RowHeadersVisible = False
        Me.dataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.dataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dataGridView1.Size = New System.Drawing.Size(362, 203)
        Me.dataGridView1.TabIndex = 0
        '
        'btnSelect
        '
        Me.btnSelect.Location = New System.Drawing.Point(3, 3)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(118, 22)
        Me.btnSelect.TabIndex = 1
        Me.btnSelect.Text = "Поиск сертификатов"
        Me.btnSelect.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(3, 28)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(118, 22)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "Закрыть"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'contextMenuStripFiles
        '
        Me.contextMenuStripFiles.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.получитьToolStripMenuItem})
        Me.contextMenuStripFiles.Name = "contextMenuStripFiles"
        Me.contextMenuStripFiles.Size = New System.Drawing.Size(245, 25)
        '
        'получитьToolStripMenuItem
        '
        Me.получитьToolStripMenuItem.Name = "получитьToolStripMenuItem"
        Me.получитьToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.получитьToolStripMenuItem.Text = "Получить из файла проекта"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(3, 53)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(118, 22)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "Выгрузка в ZIP"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.Filter = "|*.zip"
        Me.SaveFileDialog1.RestoreDirectory = True
        '
        'ListSertificates
        '
        Me.ListSertificates.FormattingEnabled = True
        Me.ListSertificates.Location = New System.Drawing.Point(127, 3)
        Me.ListSertificates.Name = "ListSertificates"
        Me.ListSertificates.Size = New System.Drawing.Size(232, 95)
        Me.ListSertificates.TabIndex = 4
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(3, 78)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(118, 22)
        Me.Button2.TabIndex = 5
        Me.Button2.Text = "Очистить список"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(1, 9)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(0, 13)
        Me.label1.TabIndex = 7
        Me.label1.Text = ""
        '
        'GroupBox1
        '
        Me.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.Location = New System.Drawing.Point(151, 27)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(265, 49)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Тип проверки:"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.ListSertificates)
        Me.Panel1.Controls.Add(Me.label1)
        Me.Panel1.Location = New System.Drawing.Point(1, 235)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(362, 102)
        Me.Panel1.TabIndex = 9
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Location = New System.Drawing.Point(6, 20)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(119, 17)
        Me.CheckBox1.TabIndex = 0
        Me.CheckBox1.Text = "Проверять подпись"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'progressBar1
        '
        Me.progressBar1.Location = New System.Drawing.Point(127, 97)
        Me.progressBar1.Name = "progressBar1"
        Me.progressBar1.Size = New System.Drawing.Size(232, 18)
        Me.progressBar1.TabIndex = 9
        Me.progressBar1.Visible = False
        '
        'lblProgress
        '
        Me.lblProgress.Location = New System.Drawing.Point(124, 81)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(0, 13)
        Me.lblProgress.TabIndex = 8
        Me.lblProgress.Text = ""
        Me.lblProgress.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkSelect
        '
        Me.chkSelect.Frozen = True
        Me.chkSelect.HeaderText = "Вкл."
        Me.chkSelect.Name = "chkSelect"
        Me.chkSelect.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.chkSelect.Width = 34
        '
        'txtNumber
        '
        Me.txtNumber.Frozen = True
        Me.txtNumber.HeaderText = "Имя"
        Me.txtNumber.Name = "txtNumber"
        Me.txtNumber.ReadOnly = True
        Me.txtNumber.Width = 51
        '
        'Column1
        '
        Me.Column1.Frozen = True
        Me.Column1.HeaderText = "Серийный номер"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 103
        '
        'txtArea
        '
        Me.txtArea.Frozen = True
        Me.txtArea.HeaderText = "Издатель"
        Me.txtArea.Name = "txtArea"
        Me.txtArea.ReadOnly = True
        Me.txtArea.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.txtArea.Width = 71
        '
        'Column2
        '
        Me.Column2.Frozen = True
        Me.Column2.HeaderText = "Действителен до"
        Me.Column2.Name = "Column2"
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column2.Width = 81
        '
        'RegistryCollection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(364, 339)
        Me.Controls.Add(Me.lblProgress)
        Me.Controls.Add(Me.progressBar1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.dataGridView1)
        Me.Controls.Add(Me.btnSelect)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RegistryCollection"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Управление сертификатами"
        CType(Me.dataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.contextMenuStripFiles.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents dataGridView1 As System.Windows.Forms.DataGridView
    Private WithEvents btnSelect As System.Windows.Forms.Button
    Private WithEvents btnClose As System.Windows.Forms.Button
    Private WithEvents contextMenuStripFiles As System.Windows.Forms.ContextMenuStrip
    Private WithEvents получитьToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Private WithEvents ListSertificates As System.Windows.Forms.ListBox
    Private WithEvents Button2 As System.Windows.Forms.Button
    Private WithEvents label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents progressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents lblProgress As System.Windows.Forms.Label
    Friend WithEvents chkSelect As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents txtNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtArea As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewButtonColumn
End Class
