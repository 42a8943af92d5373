<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSaveXml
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
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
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
        Me.dataGridView1.AllowUserToResizeColumns = False
        Me.dataGridView1.AllowUserToResizeRows = False
        Me.dataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dataGridView1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.chkSelect, Me.txtNumber, Me.Column1, Me.txtArea, Me.Column2})
        Me.dataGridView1.Location = New System.Drawing.Point(15, 23)
        Me.dataGridView1.Name = "dataGridView1"
        Me.dataGridView1.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dataGridView1.RowHeadersVisible = False
        Me.dataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.dataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dataGridView1.Size = New System.Drawing.Size(528, 265)
        Me.dataGridView1.TabIndex = 5
        '
        'btnSelect
        '
        Me.btnSelect.Location = New System.Drawing.Point(528, 523)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(199, 68)
        Me.btnSelect.TabIndex = 2
        Me.btnSelect.Text = "Прочитать файл"
        Me.btnSelect.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(736, 523)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(199, 68)
        Me.btnClose.TabIndex = 1
        Me.btnClose.Text = "Закрыть"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'contextMenuStripFiles
        '
        Me.contextMenuStripFiles.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.получитьToolStripMenuItem})
        Me.contextMenuStripFiles.Name = "contextMenuStripFiles"
        Me.contextMenuStripFiles.Size = New System.Drawing.Size(175, 32)
        '
        'получитьToolStripMenuItem
        '
        Me.получитьToolStripMenuItem.Name = "получитьToolStripMenuItem"
        Me.получитьToolStripMenuItem.Size = New System.Drawing.Size(174, 28)
        Me.получитьToolStripMenuItem.Text = "Посмотреть"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(551, 11)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(25, 28)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "..."
        Me.Button1.UseVisualStyleBackColor = True
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = VectorDesigner.ReduceProject(55763)
        Me.SaveFileDialog1.RestoreDirectory = True
        '
        'ListSertificates
        '
        Me.ListSertificates.FormattingEnabled = True
        Me.ListSertificates.Location = New System.Drawing.Point(12, 42)
        Me.ListSertificates.Name = "ListSertificates"
        Me.ListSertificates.Size = New System.Drawing.Size(333, 170)
        Me.ListSertificates.TabIndex = 9
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(1, 215)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(345, 43)
        Me.Button2.TabIndex = 10
        Me.Button2.Text = "Сохранить в XML"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(180, 17)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(0, 17)
        Me.label1.TabIndex = 11
        Me.label1.Text = ""
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.Location = New System.Drawing.Point(351, 42)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(582, 310)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Загружать файлы XML"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.ListSertificates)
        Me.Panel1.Controls.Add(Me.label1)
        Me.Panel1.Location = New System.Drawing.Point(6, 42)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(570, 262)
        Me.Panel1.TabIndex = 16
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Location = New System.Drawing.Point(351, 16)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(180, 21)
        Me.CheckBox1.TabIndex = 15
        Me.CheckBox1.Text = "Загружать файлы XML"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'progressBar1
        '
        Me.progressBar1.Location = New System.Drawing.Point(7, 6)
        Me.progressBar1.Name = "progressBar1"
        Me.progressBar1.Size = New System.Drawing.Size(149, 20)
        Me.progressBar1.TabIndex = 6
        Me.progressBar1.Visible = False
        '
        'lblProgress
        '
        Me.lblProgress.Location = New System.Drawing.Point(4, 38)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(152, 23)
        Me.lblProgress.TabIndex = 3
        Me.lblProgress.Text = "0%"
        Me.lblProgress.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkSelect
        '
        Me.chkSelect.Frozen = True
        Me.chkSelect.HeaderText = "Выбрать"
        Me.chkSelect.Name = "chkSelect"
        Me.chkSelect.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.chkSelect.Width = 60
        '
        'txtNumber
        '
        Me.txtNumber.Frozen = True
        Me.txtNumber.HeaderText = "№ ЗЕ"
        Me.txtNumber.Name = "txtNumber"
        Me.txtNumber.ReadOnly = True
        Me.txtNumber.Width = 60
        '
        'Column1
        '
        Me.Column1.Frozen = True
        Me.Column1.HeaderText = "Номер кадастровый предыдущий"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 300
        '
        'txtArea
        '
        Me.txtArea.Frozen = True
        Me.txtArea.HeaderText = "Площадь"
        Me.txtArea.Name = "txtArea"
        Me.txtArea.ReadOnly = True
        Me.txtArea.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.txtArea.Width = 80
        '
        'Column2
        '
        Me.Column2.Frozen = True
        Me.Column2.HeaderText = "Стиль объекта"
        Me.Column2.Name = "Column2"
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column2.Width = 50
        '
        'FormAttribute
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(947, 610)
        Me.Controls.Add(Me.lblProgress)
        Me.Controls.Add(Me.progressBar1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.dataGridView1)
        Me.Controls.Add(Me.btnSelect)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormAttribute"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Чтение EgRn"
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
