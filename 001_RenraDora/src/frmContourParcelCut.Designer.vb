<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmContourParcelCut
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmContourParcelCut))
        Me.rbtCurArea2 = New System.Windows.Forms.RadioButton()
        Me.rbtCurArea1 = New System.Windows.Forms.RadioButton()
        Me.txtCurArea2 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCurArea1 = New System.Windows.Forms.TextBox()
        Me.CommandButton2 = New System.Windows.Forms.Button()
        Me.CommandButton4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtAngle = New System.Windows.Forms.TextBox()
        Me.CommandButton5 = New System.Windows.Forms.Button()
        Me.txtXmlArea = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button2 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'rbtCurArea2
        '
        Me.rbtCurArea2.AutoSize = True
        Me.rbtCurArea2.Checked = True
        Me.rbtCurArea2.Location = New System.Drawing.Point(176, 30)
        Me.rbtCurArea2.Name = "rbtCurArea2"
        Me.rbtCurArea2.Size = New System.Drawing.Size(17, 25)
        Me.rbtCurArea2.TabIndex = 0
        Me.rbtCurArea2.TabStop = True
        Me.rbtCurArea2.Text = OutlineProvider.ReduceProject(27011)
        Me.rbtCurArea2.UseVisualStyleBackColor = False
        '
        'rbtCurArea1
        '
        Me.rbtCurArea1.AutoSize = True
        Me.rbtCurArea1.Location = New System.Drawing.Point(176, 4)
        Me.rbtCurArea1.Name = "rbtCurArea1"
        Me.rbtCurArea1.Size = New System.Drawing.Size(17, 25)
        Me.rbtCurArea1.TabIndex = 1
        Me.rbtCurArea1.TabStop = True
        Me.rbtCurArea1.Text = OutlineProvider.ReduceProject(27055)
        Me.rbtCurArea1.UseVisualStyleBackColor = False
        '
        'txtCurArea2
        '
        Me.txtCurArea2.Location = New System.Drawing.Point(0, 32)
        Me.txtCurArea2.MaxLength = 0
        Me.txtCurArea2.Name = "txtCurArea2"
        Me.txtCurArea2.ReadOnly = True
        Me.txtCurArea2.Size = New System.Drawing.Size(76, 21)
        Me.txtCurArea2.TabIndex = 60
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(80, 37)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 17)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "横向长度"
        '
        'txtCurArea1
        '
        Me.txtCurArea1.Location = New System.Drawing.Point(0, 4)
        Me.txtCurArea1.MaxLength = 0
        Me.txtCurArea1.Name = "txtCurArea1"
        Me.txtCurArea1.ReadOnly = True
        Me.txtCurArea1.Size = New System.Drawing.Size(76, 21)
        Me.txtCurArea1.TabIndex = 59
        '
        'CommandButton2
        '
        Me.CommandButton2.Location = New System.Drawing.Point(135, 63)
        Me.CommandButton2.Name = "CommandButton2"
        Me.CommandButton2.Size = New System.Drawing.Size(76, 61)
        Me.CommandButton2.TabIndex = 40
        Me.CommandButton2.Text = "输出"
        Me.CommandButton2.UseVisualStyleBackColor = False
        '
        'CommandButton4
        '
        Me.CommandButton4.Location = New System.Drawing.Point(0, 333)
        Me.CommandButton4.Name = "CommandButton4"
        Me.CommandButton4.Size = New System.Drawing.Size(74, 61)
        Me.CommandButton4.TabIndex = 39
        Me.CommandButton4.Text = "删一个动态块"
        Me.CommandButton4.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.Enabled = False
        Me.Button3.Location = New System.Drawing.Point(2, 403)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(74, 61)
        Me.Button3.TabIndex = 37
        Me.Button3.Text = "删界窗元素"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font(OutlineProvider.ReduceProject(27233), DriveQueue.zz(105624), CType(DriveQueue.ReduceProject(105628), System.Drawing.FontStyle), CType(DriveQueue.ReduceProject(105632), System.Drawing.GraphicsUnit), CType(DriveQueue.ReduceProject(105636), Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 89)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(78, 17)
        Me.Label6.TabIndex = 35
        Me.Label6.Text = "角度"
        '
        'txtAngle
        '
        Me.txtAngle.Location = New System.Drawing.Point(41, 112)
        Me.txtAngle.Name = "txtAngle"
        Me.txtAngle.Size = New System.Drawing.Size(34, 21)
        Me.txtAngle.TabIndex = 34
        Me.txtAngle.Text = OutlineProvider.ReduceProject(226)
        '
        'CommandButton5
        '
        Me.CommandButton5.Enabled = False
        Me.CommandButton5.Location = New System.Drawing.Point(0, 134)
        Me.CommandButton5.Name = "CommandButton5"
        Me.CommandButton5.Size = New System.Drawing.Size(74, 61)
        Me.CommandButton5.TabIndex = 33
        Me.CommandButton5.Text = "添动态块"
        Me.CommandButton5.UseVisualStyleBackColor = False
        '
        'txtXmlArea
        '
        Me.txtXmlArea.Location = New System.Drawing.Point(102, 243)
        Me.txtXmlArea.MaxLength = 0
        Me.txtXmlArea.Name = "txtXmlArea"
        Me.txtXmlArea.Size = New System.Drawing.Size(74, 21)
        Me.txtXmlArea.TabIndex = 15
        Me.txtXmlArea.Text = "1.2"
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.Location = New System.Drawing.Point(2, 471)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(72, 61)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "加功能函数"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BorderStyle = CType(DriveQueue.ReduceProject(105760), System.Windows.Forms.BorderStyle)
        Me.Label2.Location = New System.Drawing.Point(55, 467)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 21)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "深化版本号"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = CType(DriveQueue.ReduceProject(105784), System.Windows.Forms.ComboBoxStyle)
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"专业图元素", "ORACLE存储函数", "专业安全日志函数"})
        Me.ComboBox1.Location = New System.Drawing.Point(102, 264)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(74, 20)
        Me.ComboBox1.TabIndex = 13
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(57, 503)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(84, 18)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "功能深化号"
        Me.ToolTip1.SetToolTip(Me.Label4, resources.GetString("Label4.ToolTip"))
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(102, 507)
        Me.TextBox1.MaxLength = 0
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(74, 21)
        Me.TextBox1.TabIndex = 9
        Me.TextBox1.Text = "1.2.6"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 445)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(126, 21)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "深化编码 -- 50_001"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(95, 334)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(68, 21)
        Me.CheckBox1.TabIndex = 2
        Me.CheckBox1.Text = "镜像"
        Me.ToolTip1.SetToolTip(Me.CheckBox1, resources.GetString("CheckBox1.ToolTip"))
        Me.CheckBox1.UseVisualStyleBackColor = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = DriveQueue.ReduceProject(105928)
        Me.ToolTip1.InitialDelay = DriveQueue.ReduceProject(105932)
        Me.ToolTip1.IsBalloon = DriveQueue.ReduceProject(105936) <> 0
        Me.ToolTip1.ReshowDelay = DriveQueue.ReduceProject(105940)
        '
        'Button2
        '
        Me.Button2.Enabled = False
        Me.Button2.Location = New System.Drawing.Point(77, 471)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(70, 61)
        Me.Button2.TabIndex = 46
        Me.Button2.Text = "加选项"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'frmContourParcelCut
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(178, 72)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.txtXmlArea)
        Me.Controls.Add(Me.CommandButton5)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtAngle)
        Me.Controls.Add(Me.CommandButton4)
        Me.Controls.Add(Me.rbtCurArea2)
        Me.Controls.Add(Me.rbtCurArea1)
        Me.Controls.Add(Me.txtCurArea2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtCurArea1)
        Me.Controls.Add(Me.CommandButton2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ConfigContext"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "生成和输出目"
        Me.TopMost = True
        Me.ResumeLayout()

    End Sub
    Friend WithEvents rbtCurArea2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtCurArea1 As System.Windows.Forms.RadioButton
    Friend WithEvents txtCurArea2 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCurArea1 As System.Windows.Forms.TextBox
    Friend WithEvents CommandButton2 As System.Windows.Forms.Button
    Friend WithEvents CommandButton4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtAngle As System.Windows.Forms.TextBox
    Friend WithEvents CommandButton5 As System.Windows.Forms.Button
    Friend WithEvents txtXmlArea As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
