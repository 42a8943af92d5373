Imports CyroLia.c

Namespace DaldaTor
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectContourAreaUpdate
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
        Me.txtXmlArea.Location = New System.Drawing.Point(10, 151)
        Me.txtXmlArea.MaxLength = 20
        Me.txtXmlArea.Name = SolutionStream.BatchBuildCommand(27471)
        Me.txtXmlArea.Size = New System.Drawing.Size(123, 20)
        Me.txtXmlArea.TabIndex = 42
        Me.txtXmlArea.Text = SolutionStream.BatchBuildCommand(29249)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 132)
        Me.Label1.Name = SolutionStream.BatchBuildCommand(27921)
        Me.Label1.Size = New System.Drawing.Size(126, 13)
        Me.Label1.TabIndex = 43
        Me.Label1.Text = SolutionStream.BatchBuildCommand(29262)
        '
        'CommandButton2
        '
        Me.CommandButton2.Location = New System.Drawing.Point(265, 5)
        Me.CommandButton2.Name = SolutionStream.BatchBuildCommand(367)
        Me.CommandButton2.Size = New System.Drawing.Size(130, 26)
        Me.CommandButton2.TabIndex = 46
        Me.CommandButton2.Text = SolutionStream.BatchBuildCommand(27252)
        Me.CommandButton2.UseVisualStyleBackColor = True
        '
        'CommandButton4
        '
        Me.CommandButton4.Location = New System.Drawing.Point(265, 179)
        Me.CommandButton4.Name = SolutionStream.BatchBuildCommand(27281)
        Me.CommandButton4.Size = New System.Drawing.Size(130, 26)
        Me.CommandButton4.TabIndex = 45
        Me.CommandButton4.Text = SolutionStream.BatchBuildCommand(27310)
        Me.CommandButton4.UseVisualStyleBackColor = True
        '
        'CommandButton5
        '
        Me.CommandButton5.Enabled = False
        Me.CommandButton5.Location = New System.Drawing.Point(10, 179)
        Me.CommandButton5.Name = SolutionStream.BatchBuildCommand(27437)
        Me.CommandButton5.Size = New System.Drawing.Size(123, 26)
        Me.CommandButton5.TabIndex = 44
        Me.CommandButton5.Text = SolutionStream.BatchBuildCommand(27466)
        Me.CommandButton5.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.Location = New System.Drawing.Point(265, 139)
        Me.Button1.Name = SolutionStream.BatchBuildCommand(700)
        Me.Button1.Size = New System.Drawing.Size(130, 35)
        Me.Button1.TabIndex = 47
        Me.Button1.Text = SolutionStream.BatchBuildCommand(29301)
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Location = New System.Drawing.Point(140, 153)
        Me.Label2.Name = SolutionStream.BatchBuildCommand(27532)
        Me.Label2.Size = New System.Drawing.Size(118, 15)
        Me.Label2.TabIndex = 48
        Me.Label2.Text = SolutionStream.BatchBuildCommand(27545)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(5, 5)
        Me.Label3.Name = SolutionStream.BatchBuildCommand(27216)
        Me.Label3.Size = New System.Drawing.Size(54, 13)
        Me.Label3.TabIndex = 50
        Me.Label3.Text = SolutionStream.BatchBuildCommand(3980)
        '
        'txtCurArea1
        '
        Me.txtCurArea1.Location = New System.Drawing.Point(107, 21)
        Me.txtCurArea1.MaxLength = 20
        Me.txtCurArea1.Name = SolutionStream.BatchBuildCommand(27229)
        Me.txtCurArea1.Size = New System.Drawing.Size(151, 20)
        Me.txtCurArea1.TabIndex = 49
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(5, 92)
        Me.Label4.Name = SolutionStream.BatchBuildCommand(27576)
        Me.Label4.Size = New System.Drawing.Size(124, 13)
        Me.Label4.TabIndex = 52
        Me.Label4.Text = SolutionStream.BatchBuildCommand(29374)
        '
        'txtSearchedArea
        '
        Me.txtSearchedArea.Location = New System.Drawing.Point(8, 109)
        Me.txtSearchedArea.MaxLength = 20
        Me.txtSearchedArea.Name = SolutionStream.BatchBuildCommand(29413)
        Me.txtSearchedArea.Size = New System.Drawing.Size(250, 20)
        Me.txtSearchedArea.TabIndex = 51
        '
        'txtCurArea2
        '
        Me.txtCurArea2.Location = New System.Drawing.Point(107, 44)
        Me.txtCurArea2.MaxLength = 20
        Me.txtCurArea2.Name = SolutionStream.BatchBuildCommand(27193)
        Me.txtCurArea2.Size = New System.Drawing.Size(151, 20)
        Me.txtCurArea2.TabIndex = 53
        '
        'rbtCurArea1
        '
        Me.rbtCurArea1.AutoSize = True
        Me.rbtCurArea1.Location = New System.Drawing.Point(8, 22)
        Me.rbtCurArea1.Name = SolutionStream.BatchBuildCommand(27145)
        Me.rbtCurArea1.Size = New System.Drawing.Size(98, 17)
        Me.rbtCurArea1.TabIndex = 54
        Me.rbtCurArea1.TabStop = True
        Me.rbtCurArea1.Text = SolutionStream.BatchBuildCommand(27168)
        Me.rbtCurArea1.UseVisualStyleBackColor = True
        '
        'rbtCurArea2
        '
        Me.rbtCurArea2.AutoSize = True
        Me.rbtCurArea2.Checked = True
        Me.rbtCurArea2.Location = New System.Drawing.Point(8, 45)
        Me.rbtCurArea2.Name = SolutionStream.BatchBuildCommand(27101)
        Me.rbtCurArea2.Size = New System.Drawing.Size(81, 17)
        Me.rbtCurArea2.TabIndex = 55
        Me.rbtCurArea2.TabStop = True
        Me.rbtCurArea2.Text = SolutionStream.BatchBuildCommand(27124)
        Me.rbtCurArea2.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Enabled = False
        Me.Button2.Location = New System.Drawing.Point(265, 100)
        Me.Button2.Name = SolutionStream.BatchBuildCommand(728)
        Me.Button2.Size = New System.Drawing.Size(130, 35)
        Me.Button2.TabIndex = 56
        Me.Button2.Text = SolutionStream.BatchBuildCommand(29444)
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Location = New System.Drawing.Point(265, 34)
        Me.Label5.Name = SolutionStream.BatchBuildCommand(27679)
        Me.Label5.Size = New System.Drawing.Size(130, 30)
        Me.Label5.TabIndex = 57
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.txtAngle)
        Me.Panel1.Controls.Add(Me.CheckBox1)
        Me.Panel1.Enabled = False
        Me.Panel1.Location = New System.Drawing.Point(0, 65)
        Me.Panel1.Name = SolutionStream.BatchBuildCommand(29517)
        Me.Panel1.Size = New System.Drawing.Size(395, 25)
        Me.Panel1.TabIndex = 58
        '
        'Button3
        '
        Me.Button3.Enabled = False
        Me.Button3.Location = New System.Drawing.Point(281, 1)
        Me.Button3.Name = SolutionStream.BatchBuildCommand(752)
        Me.Button3.Size = New System.Drawing.Size(114, 24)
        Me.Button3.TabIndex = 3
        Me.Button3.Text = SolutionStream.BatchBuildCommand(27323)
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font(SolutionStream.BatchBuildCommand(27346), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label6.Location = New System.Drawing.Point(260, 1)
        Me.Label6.Name = SolutionStream.BatchBuildCommand(27387)
        Me.Label6.Size = New System.Drawing.Size(15, 20)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = SolutionStream.BatchBuildCommand(27400)
        '
        'txtAngle
        '
        Me.txtAngle.Enabled = False
        Me.txtAngle.Location = New System.Drawing.Point(107, 3)
        Me.txtAngle.Name = SolutionStream.BatchBuildCommand(28895)
        Me.txtAngle.Size = New System.Drawing.Size(151, 20)
        Me.txtAngle.TabIndex = 1
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(8, 5)
        Me.CheckBox1.Name = SolutionStream.BatchBuildCommand(27739)
        Me.CheckBox1.Size = New System.Drawing.Size(87, 17)
        Me.CheckBox1.TabIndex = 0
        Me.CheckBox1.Text = SolutionStream.BatchBuildCommand(27323)
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Enabled = False
        Me.Button4.Location = New System.Drawing.Point(139, 179)
        Me.Button4.Name = SolutionStream.BatchBuildCommand(780)
        Me.Button4.Size = New System.Drawing.Size(119, 26)
        Me.Button4.TabIndex = 59
        Me.Button4.Text = SolutionStream.BatchBuildCommand(27824)
        Me.Button4.UseVisualStyleBackColor = True
        '
        'frmSelectContourAreaUpdate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(402, 212)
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
        Me.Name = SolutionStream.BatchBuildCommand(29530)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = SolutionStream.BatchBuildCommand(29583)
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
End Namespace
