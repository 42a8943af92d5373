<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectContourAreaUpdate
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
        Me.txtXmlArea = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CommandButton2 = New System.Windows.Forms.Button()
        Me.CommandButton4 = New System.Windows.Forms.Button()
        Me.CommandButton5 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCurArea1 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtSearchedArea = New System.Windows.Forms.TextBox()
        Me.txtCurArea2 = New System.Windows.Forms.TextBox()
        Me.rbtCurArea1 = New System.Windows.Forms.RadioButton()
        Me.rbtCurArea2 = New System.Windows.Forms.RadioButton()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtAngle = New System.Windows.Forms.TextBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtXmlArea
        '
        Me.txtXmlArea.Location = New System.Drawing.Point(69, 35)
        Me.txtXmlArea.MaxLength = 10
        Me.txtXmlArea.Name = "txtXmlArea"
        Me.txtXmlArea.Size = New System.Drawing.Size(43, 26)
        Me.txtXmlArea.TabIndex = 0
        Me.txtXmlArea.Text = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(31, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Xml"
        '
        'CommandButton2
        '
        Me.CommandButton2.Location = New System.Drawing.Point(133, 10)
        Me.CommandButton2.Name = "CommandButton2"
        Me.CommandButton2.Size = New System.Drawing.Size(62, 31)
        Me.CommandButton2.TabIndex = 2
        Me.CommandButton2.Text = "Cancel"
        Me.CommandButton2.UseVisualStyleBackColor = True
        '
        'CommandButton4
        '
        Me.CommandButton4.Location = New System.Drawing.Point(202, 116)
        Me.CommandButton4.Name = "CommandButton4"
        Me.CommandButton4.Size = New System.Drawing.Size(82, 26)
        Me.CommandButton4.TabIndex = 2
        Me.CommandButton4.Text = "Expand"
        Me.CommandButton4.UseVisualStyleBackColor = True
        '
        'CommandButton5
        '
        Me.CommandButton5.Enabled = False
        Me.CommandButton5.Location = New System.Drawing.Point(118, 137)
        Me.CommandButton5.Name = "CommandButton5"
        Me.CommandButton5.Size = New System.Drawing.Size(41, 33)
        Me.CommandButton5.TabIndex = 2
        Me.CommandButton5.Text = "To.."
        Me.CommandButton5.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.Location = New System.Drawing.Point(162, 64)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(25, 26)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "+"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Location = New System.Drawing.Point(9, 39)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 18)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "XMLID"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(23, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 18)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Para"
        '
        'txtCurArea1
        '
        Me.txtCurArea1.Location = New System.Drawing.Point(69, 66)
        Me.txtCurArea1.MaxLength = 10
        Me.txtCurArea1.Name = "txtCurArea1"
        Me.txtCurArea1.Size = New System.Drawing.Size(88, 26)
        Me.txtCurArea1.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(21, 101)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 18)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "POSID"
        '
        'txtSearchedArea
        '
        Me.txtSearchedArea.Location = New System.Drawing.Point(24, 186)
        Me.txtSearchedArea.MaxLength = 10
        Me.txtSearchedArea.Name = "txtSearchedArea"
        Me.txtSearchedArea.Size = New System.Drawing.Size(133, 26)
        Me.txtSearchedArea.TabIndex = 0
        '
        'txtCurArea2
        '
        Me.txtCurArea2.Location = New System.Drawing.Point(23, 133)
        Me.txtCurArea2.MaxLength = 10
        Me.txtCurArea2.Name = "txtCurArea2"
        Me.txtCurArea2.Size = New System.Drawing.Size(88, 26)
        Me.txtCurArea2.TabIndex = 0
        '
        'rbtCurArea1
        '
        Me.rbtCurArea1.AutoSize = True
        Me.rbtCurArea1.Location = New System.Drawing.Point(24, 165)
        Me.rbtCurArea1.Name = "rbtCurArea1"
        Me.rbtCurArea1.Size = New System.Drawing.Size(17, 16)
        Me.rbtCurArea1.TabIndex = 3
        Me.rbtCurArea1.TabStop = True
        Me.rbtCurArea1.Text = ""
        Me.rbtCurArea1.UseVisualStyleBackColor = True
        '
        'rbtCurArea2
        '
        Me.rbtCurArea2.AutoSize = True
        Me.rbtCurArea2.Checked = True
        Me.rbtCurArea2.Location = New System.Drawing.Point(24, 117)
        Me.rbtCurArea2.Name = "rbtCurArea2"
        Me.rbtCurArea2.Size = New System.Drawing.Size(17, 16)
        Me.rbtCurArea2.TabIndex = 3
        Me.rbtCurArea2.TabStop = True
        Me.rbtCurArea2.Text = ""
        Me.rbtCurArea2.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Enabled = False
        Me.Button2.Location = New System.Drawing.Point(202, 151)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(82, 26)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "SyncObjs"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Location = New System.Drawing.Point(179, 37)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(108, 50)
        Me.Label5.TabIndex = 1
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.txtAngle)
        Me.Panel1.Controls.Add(Me.CheckBox1)
        Me.Panel1.Enabled = False
        Me.Panel1.Location = New System.Drawing.Point(50, 10)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(21, 20)
        Me.Panel1.TabIndex = 4
        '
        'Button3
        '
        Me.Button3.Enabled = False
        Me.Button3.Location = New System.Drawing.Point(158, 177)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(34, 38)
        Me.Button3.TabIndex = 8
        Me.Button3.Text = "=>"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(0, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(44, 33)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = ""
        '
        'txtAngle
        '
        Me.txtAngle.Enabled = False
        Me.txtAngle.Location = New System.Drawing.Point(86, 236)
        Me.txtAngle.Name = "txtAngle"
        Me.txtAngle.Size = New System.Drawing.Size(199, 26)
        Me.txtAngle.TabIndex = 6
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(86, 284)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(83, 22)
        Me.CheckBox1.TabIndex = 7
        Me.CheckBox1.Text = "=>"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Enabled = False
        Me.Button4.Location = New System.Drawing.Point(177, 268)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(108, 38)
        Me.Button4.TabIndex = 9
        Me.Button4.Text = "Reset"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'BuilderTable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(293, 313)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.rbtCurArea2)
        Me.Controls.Add(Me.rbtCurArea1)
        Me.Controls.Add(Me.txtCurArea2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtSearchedArea)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtCurArea1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.CommandButton2)
        Me.Controls.Add(Me.CommandButton5)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtXmlArea)
        Me.Controls.Add(Me.CommandButton4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "BuilderTable"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = ""
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtXmlArea As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CommandButton2 As System.Windows.Forms.Button
    Friend WithEvents CommandButton4 As System.Windows.Forms.Button
    Friend WithEvents CommandButton5 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCurArea1 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtSearchedArea As System.Windows.Forms.TextBox
    Friend WithEvents txtCurArea2 As System.Windows.Forms.TextBox
    Friend WithEvents rbtCurArea1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtCurArea2 As System.Windows.Forms.RadioButton
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtAngle As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
End Class
