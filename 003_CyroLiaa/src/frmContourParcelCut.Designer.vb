<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmContourParcelCut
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
        Me.rbtCurArea2.Location = New System.Drawing.Point(13, 130)
        Me.rbtCurArea2.Name = "rbtCurArea2"
        Me.rbtCurArea2.Size = New System.Drawing.Size(14, 13)
        Me.rbtCurArea2.TabIndex = 40
        Me.rbtCurArea2.TabStop = True
        Me.rbtCurArea2.Text = ""
        Me.rbtCurArea2.UseVisualStyleBackColor = True
        '
        'rbtCurArea1
        '
        Me.rbtCurArea1.AutoSize = True
        Me.rbtCurArea1.Location = New System.Drawing.Point(13, 34)
        Me.rbtCurArea1.Name = "rbtCurArea1"
        Me.rbtCurArea1.Size = New System.Drawing.Size(14, 13)
        Me.rbtCurArea1.TabIndex = 39
        Me.rbtCurArea1.TabStop = True
        Me.rbtCurArea1.Text = ""
        Me.rbtCurArea1.UseVisualStyleBackColor = True
        '
        'txtCurArea2
        '
        Me.txtCurArea2.Location = New System.Drawing.Point(33, 124)
        Me.txtCurArea2.MaxLength = 12
        Me.txtCurArea2.Name = "txtCurArea2"
        Me.txtCurArea2.ReadOnly = True
        Me.txtCurArea2.Size = New System.Drawing.Size(94, 20)
        Me.txtCurArea2.TabIndex = 38
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(27, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 13)
        Me.Label3.TabIndex = 37
        Me.Label3.Text = ""
        '
        'txtCurArea1
        '
        Me.txtCurArea1.Location = New System.Drawing.Point(33, 28)
        Me.txtCurArea1.MaxLength = 12
        Me.txtCurArea1.Name = "txtCurArea1"
        Me.txtCurArea1.ReadOnly = True
        Me.txtCurArea1.Size = New System.Drawing.Size(94, 20)
        Me.txtCurArea1.TabIndex = 36
        '
        'CommandButton2
        '
        Me.CommandButton2.Location = New System.Drawing.Point(127, 11)
        Me.CommandButton2.Name = "CommandButton2"
        Me.CommandButton2.Size = New System.Drawing.Size(27, 27)
        Me.CommandButton2.TabIndex = 35
        Me.CommandButton2.Text = ""
        Me.CommandButton2.UseVisualStyleBackColor = True
        '
        'CommandButton4
        '
        Me.CommandButton4.Location = New System.Drawing.Point(127, 120)
        Me.CommandButton4.Name = "CommandButton4"
        Me.CommandButton4.Size = New System.Drawing.Size(27, 27)
        Me.CommandButton4.TabIndex = 34
        Me.CommandButton4.Text = ""
        Me.CommandButton4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Enabled = False
        Me.Button3.Location = New System.Drawing.Point(6, 268)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(23, 22)
        Me.Button3.TabIndex = 33
        Me.Button3.Text = ""
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(33, 276)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(37, 13)
        Me.Label6.TabIndex = 31
        Me.Label6.Text = ""
        '
        'txtAngleParall
        '
        Me.txtAngleParall.Location = New System.Drawing.Point(6, 214)
        Me.txtAngleParall.Name = "txtAngleParall"
        Me.txtAngleParall.Size = New System.Drawing.Size(118, 20)
        Me.txtAngleParall.TabIndex = 30
        Me.txtAngleParall.Text = ""
        '
        'CommandButton5
        '
        Me.CommandButton5.Enabled = False
        Me.CommandButton5.Location = New System.Drawing.Point(100, 134)
        Me.CommandButton5.Name = "CommandButton5"
        Me.CommandButton5.Size = New System.Drawing.Size(23, 22)
        Me.CommandButton5.TabIndex = 29
        Me.CommandButton5.Text = ""
        Me.CommandButton5.UseVisualStyleBackColor = True
        '
        'txtXmlArea
        '
        Me.txtXmlArea.Location = New System.Drawing.Point(6, 164)
        Me.txtXmlArea.MaxLength = 12
        Me.txtXmlArea.Name = "txtXmlArea"
        Me.txtXmlArea.Size = New System.Drawing.Size(118, 20)
        Me.txtXmlArea.TabIndex = 28
        Me.txtXmlArea.Text = ""
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.Location = New System.Drawing.Point(127, 198)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(27, 27)
        Me.Button1.TabIndex = 27
        Me.Button1.Text = ""
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Location = New System.Drawing.Point(26, 147)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 13)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = ""
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 201)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(140, 13)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = ""
        Me.ToolTip1.SetToolTip(Me.Label4, resources.GetString("Label4.ToolTip"))
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(6, 85)
        Me.TextBox1.MaxLength = 12
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(118, 20)
        Me.TextBox1.TabIndex = 21
        Me.TextBox1.Text = ""
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(4, 109)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(140, 13)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = ""
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(6, 304)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(129, 17)
        Me.CheckBox1.TabIndex = 18
        Me.CheckBox1.Text = ""
        Me.ToolTip1.SetToolTip(Me.CheckBox1, resources.GetString("CheckBox1.ToolTip"))
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 10000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'Button2
        '
        Me.Button2.Enabled = False
        Me.Button2.Location = New System.Drawing.Point(161, 4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(31, 34)
        Me.Button2.TabIndex = 41
        Me.Button2.Text = ""
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(45, 81)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(140, 13)
        Me.Label8.TabIndex = 47
        Me.Label8.Text = ""
        '
        'txtDistance
        '
        Me.txtDistance.Location = New System.Drawing.Point(31, 55)
        Me.txtDistance.Name = "txtDistance"
        Me.txtDistance.Size = New System.Drawing.Size(94, 20)
        Me.txtDistance.TabIndex = 46
        Me.txtDistance.Text = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(45, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(140, 13)
        Me.Label1.TabIndex = 45
        Me.Label1.Text = ""
        '
        'Button4
        '
        Me.Button4.Enabled = False
        Me.Button4.Location = New System.Drawing.Point(127, 46)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(27, 27)
        Me.Button4.TabIndex = 44
        Me.Button4.Text = ""
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(33, 97)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(140, 13)
        Me.Label7.TabIndex = 43
        Me.Label7.Text = ""
        '
        'txtAngle2
        '
        Me.txtAngle2.Location = New System.Drawing.Point(19, 70)
        Me.txtAngle2.Name = "txtAngle2"
        Me.txtAngle2.Size = New System.Drawing.Size(94, 20)
        Me.txtAngle2.TabIndex = 42
        Me.txtAngle2.Text = "0"
        '
        'ConnectionContext
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(196, 331)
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
        Me.Controls.Add(Me.txtXmlArea)
        Me.Controls.Add(Me.CommandButton5)
        Me.Controls.Add(Me.txtAngleParall)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.CommandButton4)
        Me.Controls.Add(Me.CommandButton2)
        Me.Controls.Add(Me.txtCurArea1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtCurArea2)
        Me.Controls.Add(Me.rbtCurArea1)
        Me.Controls.Add(Me.rbtCurArea2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ConnectionContext"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ""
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
