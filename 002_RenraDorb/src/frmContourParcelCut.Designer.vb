<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmContourParcelCut
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim componentResourceManager As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmContourParcelCut))
        Me.rbtCurArea2 = New System.Windows.Forms.RadioButton()
        Me.rbtCurArea1 = New System.Windows.Forms.RadioButton()
        Me.txtCurArea2 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCurArea1 = New System.Windows.Forms.TextBox()
        Me.CommandButton2 = New System.Windows.Forms.Button()
        Me.CommandButton4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtAngleParall = New System.Windows.Forms.TextBox()
        Me.CommandButton5 = New System.Windows.Forms.Button()
        Me.txtXmlArea = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtDistance = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtAngle2 = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'rbtCurArea2
        '
        Me.rbtCurArea2.AutoSize = True
        Me.rbtCurArea2.Checked = True
        Me.rbtCurArea2.Location = New System.Drawing.Point(23, 20)
        Me.rbtCurArea2.Name = "rbtCurArea2"
        Me.rbtCurArea2.Size = New System.Drawing.Size(61, 17)
        Me.rbtCurArea2.TabIndex = 0
        Me.rbtCurArea2.TabStop = True
        Me.rbtCurArea2.Text = "string A"
        Me.rbtCurArea2.UseVisualStyleBackColor = True
        '
        'rbtCurArea1
        '
        Me.rbtCurArea1.AutoSize = True
        Me.rbtCurArea1.Location = New System.Drawing.Point(23, 40)
        Me.rbtCurArea1.Name = "rbtCurArea1"
        Me.rbtCurArea1.Size = New System.Drawing.Size(61, 17)
        Me.rbtCurArea1.TabIndex = 1
        Me.rbtCurArea1.TabStop = True
        Me.rbtCurArea1.Text = "string B"
        Me.rbtCurArea1.UseVisualStyleBackColor = True
        '
        'txtCurArea2
        '
        Me.txtCurArea2.Location = New System.Drawing.Point(87, 17)
        Me.txtCurArea2.MaxLength = 10
        Me.txtCurArea2.Name = "txtCurArea2"
        Me.txtCurArea2.ReadOnly = True
        Me.txtCurArea2.Size = New System.Drawing.Size(60, 20)
        Me.txtCurArea2.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(153, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "handle A"
        '
        'txtCurArea1
        '
        Me.txtCurArea1.Location = New System.Drawing.Point(87, 38)
        Me.txtCurArea1.MaxLength = 10
        Me.txtCurArea1.Name = "txtCurArea1"
        Me.txtCurArea1.ReadOnly = True
        Me.txtCurArea1.Size = New System.Drawing.Size(60, 20)
        Me.txtCurArea1.TabIndex = 4
        '
        'CommandButton2
        '
        Me.CommandButton2.Location = New System.Drawing.Point(87, 62)
        Me.CommandButton2.Name = "CommandButton2"
        Me.CommandButton2.Size = New System.Drawing.Size(60, 23)
        Me.CommandButton2.TabIndex = 5
        Me.CommandButton2.Text = "LINE A"
        Me.CommandButton2.UseVisualStyleBackColor = True
        '
        'CommandButton4
        '
        Me.CommandButton4.Location = New System.Drawing.Point(87, 86)
        Me.CommandButton4.Name = "CommandButton4"
        Me.CommandButton4.Size = New System.Drawing.Size(60, 23)
        Me.CommandButton4.TabIndex = 6
        Me.CommandButton4.Text = "LINE B"
        Me.CommandButton4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Enabled = False
        Me.Button3.Location = New System.Drawing.Point(24, 62)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(58, 23)
        Me.Button3.TabIndex = 7
        Me.Button3.Text = "Point A"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label6.Location = New System.Drawing.Point(361, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(26, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "dA/ds"
        '
        'txtAngleParall
        '
        Me.txtAngleParall.Location = New System.Drawing.Point(385, 17)
        Me.txtAngleParall.Name = "txtAngleParall"
        Me.txtAngleParall.Size = New System.Drawing.Size(60, 20)
        Me.txtAngleParall.TabIndex = 9
        Me.txtAngleParall.Text = "0"
        '
        'CommandButton5
        '
        Me.CommandButton5.Enabled = False
        Me.CommandButton5.Location = New System.Drawing.Point(361, 38)
        Me.CommandButton5.Name = "CommandButton5"
        Me.CommandButton5.Size = New System.Drawing.Size(84, 23)
        Me.CommandButton5.TabIndex = 10
        Me.CommandButton5.Text = "View in Start"
        Me.CommandButton5.UseVisualStyleBackColor = True
        '
        'txtXmlArea
        '
        Me.txtXmlArea.Location = New System.Drawing.Point(385, 39)
        Me.txtXmlArea.MaxLength = 10
        Me.txtXmlArea.Name = "txtXmlArea"
        Me.txtXmlArea.Size = New System.Drawing.Size(60, 20)
        Me.txtXmlArea.TabIndex = 11
        Me.txtXmlArea.Text = "0"
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.Location = New System.Drawing.Point(361, 62)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(85, 23)
        Me.Button1.TabIndex = 12
        Me.Button1.Text = "View Point"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Location = New System.Drawing.Point(521, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(23, 13)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "dA/b"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(547, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(27, 13)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "dead"
        Me.ToolTip1.SetToolTip(Me.Label4, componentResourceManager.GetString("Label4.ToolTip"))
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(521, 38)
        Me.TextBox1.MaxLength = 10
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(53, 20)
        Me.TextBox1.TabIndex = 15
        Me.TextBox1.Text = "0"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(517, 67)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 13)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "offset"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(582, 66)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox1.TabIndex = 17
        Me.CheckBox1.Text = ""
        Me.ToolTip1.SetToolTip(Me.CheckBox1, componentResourceManager.GetString("CheckBox1.ToolTip"))
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 0
        Me.ToolTip1.InitialDelay = 0
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 0
        '
        'Button2
        '
        Me.Button2.Enabled = False
        Me.Button2.Location = New System.Drawing.Point(521, 86)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(57, 23)
        Me.Button2.TabIndex = 18
        Me.Button2.Text = "LINE A"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(611, 67)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(19, 13)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "ds"
        '
        'txtDistance
        '
        Me.txtDistance.Location = New System.Drawing.Point(632, 64)
        Me.txtDistance.Name = "txtDistance"
        Me.txtDistance.Size = New System.Drawing.Size(60, 20)
        Me.txtDistance.TabIndex = 20
        Me.txtDistance.Text = "0"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(708, 66)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 13)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "d<ds+z"
        '
        'Button4
        '
        Me.Button4.Enabled = False
        Me.Button4.Location = New System.Drawing.Point(758, 62)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(50, 23)
        Me.Button4.TabIndex = 22
        Me.Button4.Text = "Point A"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label7.Location = New System.Drawing.Point(808, 67)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 13)
        Me.Label7.TabIndex = 23
        Me.Label7.Text = "dA/ds"
        '
        'txtAngle2
        '
        Me.txtAngle2.Location = New System.Drawing.Point(840, 64)
        Me.txtAngle2.Name = "txtAngle2"
        Me.txtAngle2.Size = New System.Drawing.Size(60, 20)
        Me.txtAngle2.TabIndex = 24
        Me.txtAngle2.Text = "0"
        '
        'FormInvoker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(939, 111)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtDistance)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtAngle2)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.CommandButton5)
        Me.Controls.Add(Me.txtXmlArea)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtAngleParall)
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
        Me.Name = "FormInvoker"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Slope"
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
    Friend WithEvents txtAngleParall As System.Windows.Forms.TextBox
    Friend WithEvents CommandButton5 As System.Windows.Forms.Button
    Friend WithEvents txtXmlArea As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtDistance As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtAngle2 As System.Windows.Forms.TextBox

End Class
