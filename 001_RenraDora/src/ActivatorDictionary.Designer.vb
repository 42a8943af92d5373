<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ActivatorDictionary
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ActivatorDictionary))
        Me.rbtCurArea2 = New System.Windows.Forms.RadioButton
        Me.rbtCurArea1 = New System.Windows.Forms.RadioButton
        Me.txtCurArea2 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtCurArea1 = New System.Windows.Forms.TextBox
        Me.CommandButton2 = New System.Windows.Forms.Button
        Me.CommandButton4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtAngle = New System.Windows.Forms.TextBox
        Me.CommandButton5 = New System.Windows.Forms.Button
        Me.txtXmlArea = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button2 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'rbtCurArea2
        '
        Me.rbtCurArea2.AutoSize = True
        Me.rbtCurArea2.Checked = True
        Me.rbtCurArea2.Location = New System.Drawing.Point(8, 19)
        Me.rbtCurArea2.Name = "rbtCurArea2"
        Me.rbtCurArea2.Size = New System.Drawing.Size(14, 13)
        Me.rbtCurArea2.TabIndex = 48
        Me.rbtCurArea2.TabStop = True
        Me.rbtCurArea2.Text = ""
        Me.rbtCurArea2.UseVisualStyleBackColor = True
        '
        'rbtCurArea1
        '
        Me.rbtCurArea1.AutoSize = True
        Me.rbtCurArea1.Location = New System.Drawing.Point(8, 7)
        Me.rbtCurArea1.Name = "rbtCurArea1"
        Me.rbtCurArea1.Size = New System.Drawing.Size(14, 13)
        Me.rbtCurArea1.TabIndex = 47
        Me.rbtCurArea1.TabStop = True
        Me.rbtCurArea1.Text = ""
        Me.rbtCurArea1.UseVisualStyleBackColor = True
        '
        'txtCurArea2
        '
        Me.txtCurArea2.Location = New System.Drawing.Point(23, 17)
        Me.txtCurArea2.MaxLength = 10
        Me.txtCurArea2.Name = "txtCurArea2"
        Me.txtCurArea2.ReadOnly = True
        Me.txtCurArea2.Size = New System.Drawing.Size(96, 21)
        Me.txtCurArea2.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 12)
        Me.Label3.TabIndex = 49
        Me.Label3.Text = "高"
        '
        'txtCurArea1
        '
        Me.txtCurArea1.Location = New System.Drawing.Point(23, 3)
        Me.txtCurArea1.MaxLength = 10
        Me.txtCurArea1.Name = "txtCurArea1"
        Me.txtCurArea1.ReadOnly = True
        Me.txtCurArea1.Size = New System.Drawing.Size(96, 21)
        Me.txtCurArea1.TabIndex = 0
        '
        'CommandButton2
        '
        Me.CommandButton2.Location = New System.Drawing.Point(39, 3)
        Me.CommandButton2.Name = "CommandButton2"
        Me.CommandButton2.Size = New System.Drawing.Size(90, 192)
        Me.CommandButton2.TabIndex = 50
        Me.CommandButton2.Text = ""
        Me.CommandButton2.UseVisualStyleBackColor = False
        '
        'CommandButton4
        '
        Me.CommandButton4.Location = New System.Drawing.Point(47, 85)
        Me.CommandButton4.Name = "CommandButton4"
        Me.CommandButton4.Size = New System.Drawing.Size(47, 21)
        Me.CommandButton4.TabIndex = 51
        Me.CommandButton4.Text = "< 选择 >"
        Me.CommandButton4.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.Enabled = False
        Me.Button3.Location = New System.Drawing.Point(100, 85)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(23, 21)
        Me.Button3.TabIndex = 52
        Me.Button3.Text = "+"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(4, 41)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 64
        Me.Label6.Text = "角度"
        '
        'txtAngle
        '
        Me.txtAngle.Location = New System.Drawing.Point(33, 37)
        Me.txtAngle.Name = "txtAngle"
        Me.txtAngle.Size = New System.Drawing.Size(86, 21)
        Me.txtAngle.TabIndex = 2
        Me.txtAngle.Text = "0"
        '
        'CommandButton5
        '
        Me.CommandButton5.Enabled = False
        Me.CommandButton5.Location = New System.Drawing.Point(6, 63)
        Me.CommandButton5.Name = "CommandButton5"
        Me.CommandButton5.Size = New System.Drawing.Size(123, 21)
        Me.CommandButton5.TabIndex = 66
        Me.CommandButton5.Text = "默认组件标记分隔符"
        Me.CommandButton5.UseVisualStyleBackColor = False
        '
        'txtXmlArea
        '
        Me.txtXmlArea.Location = New System.Drawing.Point(6, 105)
        Me.txtXmlArea.MaxLength = 10
        Me.txtXmlArea.Name = "txtXmlArea"
        Me.txtXmlArea.Size = New System.Drawing.Size(123, 50)
        Me.txtXmlArea.TabIndex = 3
        Me.txtXmlArea.Text = "-"
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.Location = New System.Drawing.Point(23, 161)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(92, 23)
        Me.Button1.TabIndex = 67
        Me.Button1.Text = "块名列"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Location = New System.Drawing.Point(4, 183)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 68
        Me.Label2.Text = "叠层"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"0", "1", "2"})
        Me.ComboBox1.Location = New System.Drawing.Point(32, 180)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(87, 20)
        Me.ComboBox1.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(4, 27)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(17, 12)
        Me.Label4.TabIndex = 70
        Me.Label4.Text = "轴"
        Me.ToolTip1.SetToolTip(Me.Label4, resources.GetString("Label4.ToolTip"))
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(23, 27)
        Me.TextBox1.MaxLength = 10
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(96, 21)
        Me.TextBox1.TabIndex = 69
        Me.TextBox1.Text = "216"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(4, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(17, 12)
        Me.Label5.TabIndex = 72
        Me.Label5.Text = "宽"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(6, 161)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox1.TabIndex = 56
        Me.CheckBox1.Text = "登记XML"
        Me.ToolTip1.SetToolTip(Me.CheckBox1, resources.GetString("CheckBox1.ToolTip"))
        Me.CheckBox1.UseVisualStyleBackColor = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 10000
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 20
        '
        'Button2
        '
        Me.Button2.Enabled = False
        Me.Button2.Location = New System.Drawing.Point(114, 161)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(15, 23)
        Me.Button2.TabIndex = 73
        Me.Button2.Text = "?"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'ActivatorDictionary
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(135, 199)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.CommandButton5)
        Me.Controls.Add(Me.txtXmlArea)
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
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ActivatorDictionary"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "设计器"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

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
